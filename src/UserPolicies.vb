''' <summary>
''' Edits which functions each of three roles may use. The data is kept in UserArrays as rows of a
''' function name and a numeric bitmask string, where bit 1 is admin, 2 is manager and 4 is user.
''' Choosing a role radio button loads that role's bit into the Active column, and ticking or
''' clearing a cell writes every row's bits back for the checked role. StartUpFlag must be True
''' while code fills the grid, or the cell handler would rewrite the masks from half-loaded cells.
''' Closing only hides the form, then saves the table, runs CheckPolicy and refreshes LargeConsole
''' if it is shown.
''' </summary>
Public Class UserPolicies

    Private Sub PolicyGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PolicyGrid.CellValueChanged
        Dim Mode, x As Integer
        If StartUpFlag = True Then Exit Sub
        Mode = 0
        If RadioAdmin.Checked = True Then Mode = 1
        If RadioManager.Checked = True Then Mode = 2
        If RadioUser.Checked = True Then Mode = 4
        'First switch to the policy...
        For x = 0 To PolicyGrid.RowCount - 1
            UserArrays(x, 0) = PolicyGrid("Functie", x).Value
            If PolicyGrid("Active", x).Value = True Then
                ' Example: mask "5" (admin and user) with Manager checked gives 5 Or 2 = 7, and
                ' clearing the cell under User gives 5 And Not 4 = 1. With no radio checked, Mode
                ' stays 0 and the mask is unchanged.
                UserArrays(x, 1) = CLng(Val(UserArrays(x, 1))) Or Mode
            Else
                UserArrays(x, 1) = CLng(Val(UserArrays(x, 1))) And Not Mode
            End If
        Next

    End Sub

    Public Sub SaveTabel()
        If DemoMode = True Then Exit Sub
        Dim FN, x, y As Integer
        Dim LineStr As String = ""
        FN = FreeFile()
        FileOpen(FN, DataDir & "CL_UPol.dat", OpenMode.Output)
        ' The first value written is the upper bound of the first dimension, so a table of 10 rows
        ' stores 9, followed by two encrypted strings per row.
        Write(FN, UBound(UserArrays))
        For x = 0 To UBound(UserArrays)
            For y = 0 To 1
                ' Write wraps each string in double quotes, so embedded quotes are swapped for
                ' Chr(129) first.
                LineStr = Replace(UserArrays(x, y), Chr(34), Chr(129))
                If LineStr = vbNullString Then LineStr = ""
                LineStr = Config.Encrypt(LineStr)
                Write(FN, LineStr)
            Next y
        Next x
        FileClose(FN)
    End Sub

    Private Sub Radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioAdmin.CheckedChanged, RadioManager.CheckedChanged, RadioUser.CheckedChanged
        Dim RoleBit, c As Integer, x As Integer
        RoleBit = 0
        StartUpFlag = True
        If RadioAdmin.Checked = True Then
            For x = 0 To PolicyGrid.RowCount - 1
                RoleBit = CLng(Val(UserArrays(x, 1))) And 1
                If RoleBit = 1 Then
                    PolicyGrid("Active", x).Value = True
                Else
                    PolicyGrid("Active", x).Value = False
                End If
            Next
        End If
        If RadioManager.Checked = True Then
            For x = 0 To PolicyGrid.RowCount - 1
                RoleBit = CLng(Val(UserArrays(x, 1))) And 2
                If RoleBit = 2 Then
                    PolicyGrid("Active", x).Value = True
                Else
                    PolicyGrid("Active", x).Value = False
                End If
            Next
        End If
        If RadioUser.Checked = True Then
            For x = 0 To PolicyGrid.RowCount - 1
                c = Val(UserArrays(x, 1))
                RoleBit = CLng(Val(UserArrays(x, 1))) And 4
                If RoleBit = 4 Then
                    PolicyGrid("Active", x).Value = True
                Else
                    PolicyGrid("Active", x).Value = False
                End If
            Next
        End If
        StartUpFlag = False
    End Sub

    Public Sub UserPolicies_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Dim sTemp As Boolean, x As Integer
        sTemp = StartUpFlag
        StartUpFlag = True
        For x = 0 To PolicyGrid.RowCount - 1
            PolicyGrid("Functie", x).Value = UserArrays(x, 0)
        Next
        Radio_CheckedChanged(sender, Nothing)
        StartUpFlag = sTemp
    End Sub

    Private Sub UserPolicies_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the form instance alive, so it can be shown again with its
        ' grid state.
        e.Cancel = True
        Visible = False
        SaveTabel()
        CheckPolicy()
        If LargeConsole.Visible Then
            LargeConsole.LargeConsole_Activated(Sender, Nothing)
        End If
    End Sub

    Private Sub UserPolicies_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class

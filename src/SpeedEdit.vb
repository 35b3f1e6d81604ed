''' <summary>
''' Lets the user edit one speed button's text and link it to a location row and a numbered intercom
''' post, both read from Config.DataGrid. Load takes the button index from the form's Tag into
''' Pointer, fills the location list, then calls SetCombo to show the saved link. The two selection
''' handlers write the link straight into Variabelen.SPintercom as the user picks: column 0 holds
''' the grid row, or -1, and column 1 holds the post number. StartupFlag makes the location handler
''' return early while code, not the user, is setting the lists.
''' </summary>
Public Class SpeedEdit
    Private Pointer As Integer
    Private StartupFlag As Boolean = False

    Private Sub SetCombo()
        Dim LocId As Integer
        Dim IntId As Integer
        Dim LP() As String
        Dim LocFound As Integer = -1
        Dim TempStart As Boolean

        ' Intercom post n is stored in grid column n + 8, so columns 9 to 24 hold posts 1 to 16.
        LocId = Pointer

        ' StartupFlag is saved and restored rather than reset, so a call made during Load leaves
        ' it raised.
        TempStart = StartupFlag
        StartupFlag = True

        If Variabelen.SPintercom(LocId, 0) <> -1 _
        And Config.DataGrid.RowCount > Variabelen.SPintercom(LocId, 0) Then
            LocatieCombo.Text = Config.DataGrid.Item("LocName", Variabelen.SPintercom(LocId, 0)).Value + " > " + Config.DataGrid.Item("LocSubName", Variabelen.SPintercom(LocId, 0)).Value
            LP = Split(LocatieCombo.Text, " > ")
            LocFound = LargeConsole.FindLocOnName(LP(0), LP(1))

            If LocFound <> -1 Then
                IntercomCombo.Items.Clear()
                For IntId = 9 To 24
                    If Config.DataGrid.Item(IntId, LocFound).Value <> "" Then
                        IntercomCombo.Items.Add(Format(IntId - 8, "00") + " » " + Config.DataGrid.Item(IntId, LocFound).Value)
                    End If
                Next
            End If
            ' Worked example: a saved post 3 on row 5 reads column 11 of row 5 and shows "03 » "
            ' followed by that name.
            IntercomCombo.Text = Format(Variabelen.SPintercom(LocId, 1), "00") + " » " + Config.DataGrid.Item(Variabelen.SPintercom(LocId, 1) + 8, Variabelen.SPintercom(LocId, 0)).Value
        Else
            LocatieCombo.Text = "Geen"
            IntercomCombo.Items.Clear()
            IntercomCombo.Items.Add("Geen")
            IntercomCombo.Text = "Geen"
        End If

        StartupFlag = TempStart

    End Sub

    Private Sub SPButText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SPButText.KeyDown
        Dim LinesText As String()
        LinesText = Split(SPButText.Text, vbNewLine)
        ' When the text already has three or more lines, Enter is swallowed instead of adding
        ' another line.
        If e.KeyCode = Keys.Enter And LinesText.Length > 2 Then
            e.SuppressKeyPress = True
        Else
            If e.KeyCode = Keys.Escape Then
                Variabelen.SpeedButText(Pointer) = SPButText.Text
                LargeConsole.DispPageInt(False)
                Application.DoEvents()
            End If
        End If

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The link was already stored by the selection handlers, so OK only has to commit the
        ' text.
        Dim Button As Integer = Pointer

        Variabelen.SpeedButText(Button) = SPButText.Text
        LargeConsole.MakeButton(Button)
        Me.Close()
    End Sub

    Private Sub SpeedEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SPButText.Focus()
    End Sub

    Private Sub SpeedEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RowId As Integer = 0

        StartupFlag = True
        ' Val parses the index the caller put in Tag, and a non-numeric Tag gives 0.
        Pointer = Val(Me.Tag)

        LocatieCombo.Items.Clear()
        LocatieCombo.Items.Add("Geen")
        ' Rows with an empty column 1 are left out. Each remaining row appears as "LocName >
        ' LocSubName", which the handlers split again to find the row.
        For RowId = 0 To Config.DataGrid.RowCount - 1
            If Config.DataGrid.Item(1, RowId).Value = "" Then
            Else
                LocatieCombo.Items.Add(Config.DataGrid.Item("LocName", RowId).Value + " > " + Config.DataGrid.Item("LocSubName", RowId).Value)
            End If
        Next
        ' StartupFlag is still raised here, so choosing "Geen" does not clear the stored link.
        LocatieCombo.SelectedIndex = 0
        StartupFlag = False
        SetCombo()
    End Sub

    Private Sub AnnuleerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnuleerButton.Click
        Me.Tag = "Cancel"
        Me.Close()
    End Sub

    Private Sub LocatieCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocatieCombo.SelectedIndexChanged
        Dim IntId As Integer
        Dim LocFound As Integer = -1
        Dim LP() As String

        If StartupFlag Then
            Exit Sub
        End If

        LocFound = -1
        ' "Geen" unlinks the button by setting both SPintercom columns to -1.
        If LocatieCombo.Text = "Geen" Then
            IntercomCombo.Items.Clear()
            IntercomCombo.Items.Add("Geen")
            Variabelen.SPintercom(Pointer, 0) = -1
            Variabelen.SPintercom(Pointer, 1) = -1
        Else
            LP = Split(LocatieCombo.Text, " > ")
            LocFound = LargeConsole.FindLocOnName(LP(0), LP(1))

            If LocFound <> -1 Then
                IntercomCombo.Items.Clear()
                For IntId = 9 To 24
                    If Config.DataGrid.Item(IntId, LocFound).Value <> "" Then
                        IntercomCombo.Items.Add(Format(IntId - 8, "00") + " » " + Config.DataGrid.Item(IntId, LocFound).Value)
                    End If
                Next
            End If
        End If
        ' A location without named posts leaves the list empty.
        If IntercomCombo.Items.Count > 0 Then IntercomCombo.SelectedIndex = 0
    End Sub

    Private Sub IntercomCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntercomCombo.SelectedIndexChanged
        Dim LocFound As Integer = -1
        Dim LP() As String

        LocFound = -1
        LP = Split(LocatieCombo.Text, " > ")
        ' Text without " > " (such as "Geen") splits into one part and is skipped here.
        If LP.Length > 1 Then
            LocFound = LargeConsole.FindLocOnName(LP(0), LP(1))
            If LocFound = -1 Then
                Exit Sub
            End If

            Variabelen.SPintercom(Pointer, 0) = LocFound
            ' The first two characters are the post number, so "05 » Gate" stores 5.
            Variabelen.SPintercom(Pointer, 1) = Val(Microsoft.VisualBasic.Left(IntercomCombo.Text, 2))
        End If

    End Sub
End Class

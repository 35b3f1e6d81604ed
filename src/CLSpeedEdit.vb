' SpeedEdit's twin for the client buttons: the button text and the PC (a PCConfig row) the
' button calls.
Public Class CLSpeedEdit
    Private Pointer As Integer

    Private Sub CLSpeedEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RowId As Integer
        Dim StoredLoc As Integer

        ' Tag carries the index of the button being edited.
        Pointer = Val(Me.Tag)
        ' Read before the combo is filled: selecting "Geen" below stores -1.
        StoredLoc = Variabelen.SPClientLoc(Pointer)

        PCCombo.Items.Clear()
        PCCombo.Items.Add("Geen")
        For RowId = 0 To Config.PCConfig.RowCount - 1
            If Config.PCConfig.Item("PCDescription", RowId).Value <> "" Then
                PCCombo.Items.Add(Config.PCConfig.Item("PCDescription", RowId).Value)
            End If
        Next
        PCCombo.SelectedIndex = 0

        If StoredLoc <> -1 And Config.PCConfig.RowCount > StoredLoc Then
            PCCombo.Text = Config.PCConfig.Item("PCDescription", StoredLoc).Value
        End If
    End Sub

    Private Sub CLSpeedEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SPButText.Focus()
    End Sub

    Private Sub SPButText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SPButText.KeyDown
        ' A button shows at most three lines: once there are three, Enter is swallowed.
        If e.KeyCode = Keys.Enter And Split(SPButText.Text, vbNewLine).Length > 2 Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub PCCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCCombo.SelectedIndexChanged
        ' "Geen" matches no PC, so it stores -1 (no client).
        Variabelen.SPClientLoc(Pointer) = Config.FindPCByName(PCCombo.Text)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Variabelen.SpClientButText(Pointer) = SPButText.Text
        LargeConsole.MakeButtonClient(Pointer)
        Me.Close()
    End Sub

    Private Sub AnnuleerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnuleerButton.Click
        Me.Tag = "Cancel"
        Me.Close()
    End Sub
End Class

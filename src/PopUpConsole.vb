''' <summary>
''' Runs a movable alarm window in which a grid lists alarms and four LED flags light the up, down,
''' pause and check buttons. Selecting, adding or removing a row recomputes the flags through
''' AlarmGrid_RowEnter and repaints them through AlarmBlink. Column 2 of each row records whether
''' the alarm is handled, and any row still False keeps the tone timer on the Console form running
''' or ticking, depending on Config's repeat option. Pausing marks the current row handled and
''' checking rewrites its text; both pass the row index to Config.SendInputAlarm and log the text's
''' second line. Closing only hides the form, so it can be shown again.
''' </summary>
Public Class PopUpConsole

    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, taken at mouse-down so that a drag
    ''' keeps the grab point under the cursor.
    ''' </summary>
    Dim Xmove As Integer
    Dim Ymove As Integer
    Dim newPoint As New Point

    ''' <summary>
    ''' AlarmGrid_RowEnter sets these flags from the current row and AlarmBlink paints them, so a
    ''' caller must set them before calling AlarmBlink.
    ''' </summary>
    Public UpLed As Boolean = False
    Public DownLed As Boolean = False
    Public PauseLed As Boolean = False
    Public CheckedLed As Boolean = False


    ''' <summary>
    ''' Lights the off button whenever the form comes forward, replacing the unlit image that
    ''' OffButton_Click leaves behind.
    ''' </summary>
    Private Sub PopUpConsole_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.OffButton.Image = My.Resources.Offbutton_On
    End Sub
    Private Sub PopUpConsole_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling the close and hiding the form keeps it and its grid alive, so Close here, in
        ' OffButton_Click and in AlarmGrid_RowsRemoved only hides the window.
        e.Cancel = True
        Me.Visible = False
    End Sub
    Private Sub AlarmDevice_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmDevice.MouseDown
        ' Both values are in screen coordinates, and MouseMove subtracts this offset from later
        ' cursor positions.
        Xmove = Control.MousePosition.X - Me.Location.X
        Ymove = Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub AlarmDevice_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmDevice.MouseMove
        ' Only a left-button drag moves the form; a cursor at (500,300) with an offset of (40,10)
        ' puts the form at (460,290).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = Control.MousePosition
            newPoint.X -= Xmove
            newPoint.Y -= Ymove
            Me.Location = newPoint
        End If
    End Sub

    Private Sub AlarmDevice_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmDevice.MouseUp
        ' Snaps the form to a side when it is dropped within 50 px of that side, and only
        ' horizontally. With a working area 1920 wide and AlarmDevice 300 wide, any X above 1570
        ' moves the form to 1620, flush right, and an X of 30 moves it to 0.
        If Me.Location.X < 50 Then Me.Left = 0
        If Me.Location.X > My.Computer.Screen.WorkingArea.Width - Me.AlarmDevice.Width - 50 Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.AlarmDevice.Width
        End If
    End Sub

    Private Sub OffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffButton.Click
        Me.OffButton.Image = My.Resources.Offbutton_Off
        Me.Close()
    End Sub

    Private Sub FrontTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontTimer.Tick

        ' An active screen saver on the Console form drops the always-on-top state. Otherwise the
        ' form is forced on top only while it is visible and the Config form is hidden, and in
        ' every other case TopMost keeps its current value.
        If Console.ScreenSaverActive Then
            Me.TopMost = False
        ElseIf Me.Visible And Not Config.Visible Then
            Me.TopMost = True
        Else
        End If
    End Sub
    ''' <summary>
    ''' Repaints the four buttons from the LED flags alone, without reading the grid.
    ''' </summary>
    Public Sub AlarmBlink()
        If Me.DownLed Then
            Me.DownButton.Image = My.Resources.ArrowDownOn
        Else
            Me.DownButton.Image = My.Resources.ArrowDownOff
        End If
        If Me.UpLed Then
            Me.UpButton.Image = My.Resources.ArrowUpOn
        Else
            Me.UpButton.Image = My.Resources.ArrowUpOff
        End If
        If Me.PauseLed Then
            Me.PauseButton.Image = My.Resources.PauseOn
        Else
            Me.PauseButton.Image = My.Resources.PauseOff
        End If
        If Me.CheckedLed Then
            Me.CheckButton.Image = My.Resources.CheckOn
        Else
            Me.CheckButton.Image = My.Resources.CheckOff
        End If

    End Sub
    Public Sub AlarmGrid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AlarmGrid.RowEnter
        Try
            ' Up lights when there is a row above and Down when there is a row below. With 3 rows,
            ' row 0 gives Up off and Down on, row 2 gives Up on and Down off, and a single row
            ' gives both off.
            If Me.AlarmGrid.RowCount > 1 And e.RowIndex > 0 Then
                Me.UpLed = True
            Else
                Me.UpLed = False
            End If
            If Me.AlarmGrid.RowCount > 1 And e.RowIndex < Me.AlarmGrid.RowCount - 1 Then
                Me.DownLed = True
            Else
                Me.DownLed = False
            End If
            ' Column 2 False means the alarm is not yet handled, so pause is offered; once it is
            ' True, only check is offered. With a row index of -1 this read throws, the exception
            ' is swallowed, and the images stay as they were until the caller's AlarmBlink.
            If Me.AlarmGrid.Item(2, e.RowIndex).Value = False Then
                Me.PauseLed = True
                Me.CheckedLed = False
            Else
                Me.PauseLed = False
                Me.CheckedLed = True
            End If

            If Me.DownLed Then
                Me.DownButton.Image = My.Resources.ArrowDownOn
            Else
                Me.DownButton.Image = My.Resources.ArrowDownOff
            End If
            If Me.UpLed Then
                Me.UpButton.Image = My.Resources.ArrowUpOn
            Else
                Me.UpButton.Image = My.Resources.ArrowUpOff
            End If

            If Me.PauseLed Then
                Me.PauseButton.Image = My.Resources.PauseOn
            Else
                Me.PauseButton.Image = My.Resources.PauseOff
            End If
            If Me.CheckedLed Then
                Me.CheckButton.Image = My.Resources.CheckOn
            Else
                Me.CheckButton.Image = My.Resources.CheckOff
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub AlarmGrid_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles AlarmGrid.RowsAdded

        ' The shared AlarmLed flag follows whether the grid holds any row.
        If Me.AlarmGrid.RowCount = 0 Then
            AlarmLed = False
        Else
            AlarmLed = True
        End If
        ' Passes -1 as the row when nothing is selected, so the LED flags are still recomputed
        ' without a current row.
        Me.AlarmGrid_RowEnter(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, If(Me.AlarmGrid.CurrentCell Is Nothing, -1, Me.AlarmGrid.CurrentCell.RowIndex)))
        Me.AlarmBlink()
        ' The tone tick runs once for every unhandled row, so three unhandled rows tick it three
        ' times. The timer stays enabled only when Config's repeat option is checked.
        For i = 0 To Me.AlarmGrid.RowCount - 1
            If Me.AlarmGrid.Item(2, i).Value = False Then
                If Not Config.AlarmToneRepeat.Checked Then
                    Console.AlarmToneTimer.Enabled = False
                Else
                    Console.AlarmToneTimer.Enabled = True
                End If
                Console.AlarmToneTimer_Tick(sender, Nothing)
            End If
        Next

    End Sub
    Private Sub AlarmGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AlarmGrid.CellValueChanged
        ' Mono does not grow a row by AutoSizeRowsMode when code sets its value, and it draws a
        ' text's lines only when the row is 5 px higher than it measures them.
        Me.AlarmGrid.AutoResizeRow(e.RowIndex)
        Me.AlarmGrid.Rows(e.RowIndex).Height += 5
    End Sub
    Private Sub AlarmGrid_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles AlarmGrid.RowsRemoved

        ' Emptying the grid turns the check LED off and hides the form.
        If Me.AlarmGrid.RowCount = 0 Then
            AlarmLed = False
            Me.CheckedLed = False
            Me.Close()
        Else
            AlarmLed = True
        End If

        Me.AlarmGrid_RowEnter(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, If(Me.AlarmGrid.CurrentCell Is Nothing, -1, Me.AlarmGrid.CurrentCell.RowIndex)))
        Me.AlarmBlink()
        ' Set when any row still has column 2 False.
        Dim nonfriendly As Boolean = False
        For i = 0 To Me.AlarmGrid.RowCount - 1
            If Me.AlarmGrid.Item(2, i).Value = False Then
                nonfriendly = True
            End If
        Next
        ' With no unhandled row the tone stops. With repeat on, an idle timer is only started,
        ' while a running one is also ticked at once; with repeat off, the tone ticks once.
        If Not nonfriendly Then
            Console.AlarmToneTimer.Enabled = False
        ElseIf Config.AlarmToneRepeat.Checked Then
            If Not Console.AlarmToneTimer.Enabled Then
                Console.AlarmToneTimer.Enabled = True
            Else
                Console.AlarmToneTimer.Enabled = True
                Console.AlarmToneTimer_Tick(sender, Nothing)
            End If
        Else
            Console.AlarmToneTimer_Tick(sender, Nothing)
        End If

    End Sub
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If UpLed Then
            ' Moving the current cell raises RowEnter, which recomputes the LEDs for the new row.
            ' UpLed keeps the move from going above row 0.
            Me.AlarmGrid.CurrentCell = Me.AlarmGrid.Item(Me.AlarmGrid.CurrentCell.ColumnIndex, Me.AlarmGrid.CurrentCell.RowIndex - 1)
        End If
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If DownLed Then
            ' DownLed keeps the move from going past the last row.
            Me.AlarmGrid.CurrentCell = Me.AlarmGrid.Item(Me.AlarmGrid.CurrentCell.ColumnIndex, Me.AlarmGrid.CurrentCell.RowIndex + 1)
        End If
    End Sub

    Private Sub PauseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseButton.Click

        ' Setting column 2 to True makes the row count as handled in every later scan.
        If PauseLed And Me.AlarmGrid.RowCount > 0 Then

            Me.AlarmGrid.Item(2, Me.AlarmGrid.CurrentRow.Index).Value = True
            Me.AlarmGrid.Item("IconColumn", Me.AlarmGrid.CurrentRow.Index).Value = My.Resources.checkmark
            Me.AlarmGrid_RowEnter(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, Me.AlarmGrid.CurrentCell.RowIndex))
            Config.SendInputAlarm(Me.AlarmGrid.CurrentRow.Index)
            ' The alarm text holds several lines, and its second line, at index 1, is the one
            ' written to the log.
            Dim AlarmLines() As String = Split(Me.AlarmGrid.Item(0, Me.AlarmGrid.CurrentRow.Index).Value, vbNewLine)
            Config.AddLog("Alarm opgevolgd", AlarmLines(1))
            Dim nonfriendly As Boolean = False
            For i = 0 To Me.AlarmGrid.RowCount - 1
                If Me.AlarmGrid.Item(2, i).Value = False Then
                    nonfriendly = True
                End If
            Next
            ' Unlike the removal and check paths, this never ticks the tone at once. It only stops
            ' the timer when no row is unhandled, or makes sure it runs under the repeat option.
            If Not nonfriendly Then
                Console.AlarmToneTimer.Enabled = False
            ElseIf Config.AlarmToneRepeat.Checked Then
                If Not Console.AlarmToneTimer.Enabled Then
                    Console.AlarmToneTimer.Enabled = True
                Else
                    Console.AlarmToneTimer.Enabled = True
                End If
            End If
        End If

    End Sub

    Private Sub CheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckButton.Click

        ' Any exception ends the handler silently, including the tone update.
        Try
            If CheckedLed And Me.AlarmGrid.RowCount > 0 Then

                Dim temp As String = ""
                temp = Me.AlarmGrid.Item(0, Me.AlarmGrid.CurrentRow.Index).Value
                ' Keeps the text from its ninth character on and puts the fixed "00-00-00" prefix
                ' in front, so "12-30-45 X" becomes "00-00-00 X".
                temp = "00-00-00" + Mid(temp, 9)
                Me.AlarmGrid.Item(0, Me.AlarmGrid.CurrentRow.Index).Value = temp
                Me.AlarmGrid_RowEnter(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, Me.AlarmGrid.CurrentCell.RowIndex))
                Dim AlarmLines() As String = Split(Me.AlarmGrid.Item(0, Me.AlarmGrid.CurrentRow.Index).Value, vbNewLine)
                Config.AddLog("Alarm verwijderd", AlarmLines(1))
                ' Logged first: SendInputAlarm takes the removed row out of the grid.
                Config.SendInputAlarm(Me.AlarmGrid.CurrentRow.Index)

                ' Applies the same tone rules as AlarmGrid_RowsRemoved once the row has been
                ' handed to Config.
                Dim nonfriendly As Boolean = False
                For i = 0 To Me.AlarmGrid.RowCount - 1
                    If Me.AlarmGrid.Item(2, i).Value = False Then
                        nonfriendly = True
                    End If
                Next
                If Not nonfriendly Then
                    Console.AlarmToneTimer.Enabled = False
                ElseIf Config.AlarmToneRepeat.Checked Then
                    If Not Console.AlarmToneTimer.Enabled Then
                        Console.AlarmToneTimer.Enabled = True
                    Else
                        Console.AlarmToneTimer.Enabled = True
                        Console.AlarmToneTimer_Tick(sender, Nothing)
                    End If
                Else
                    Console.AlarmToneTimer_Tick(sender, Nothing)
                End If
            End If
        Catch
        End Try
    End Sub
End Class

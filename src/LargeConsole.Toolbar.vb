' Runs the toolbar of the large console. It switches the button grid between intercom and client
' mode, and it adds, edits, deletes and marks speed buttons for a move. It also handles two saved
' toggles, gives press feedback on the bottom buttons and draws label text onto intercom button
' bitmaps. Both modes share the 20-slot grid of SPButPicture controls, the SelectPicture frame,
' PagePointer and SPButPointer, and SPClientChoice picks which set of arrays a handler works on.
' Element 0 of each text array holds the button count as a string, and entries start at 1. Every
' button change is followed by a page redraw and SaveSpButtons, and several handlers finish by
' calling LargeConsole_Activated.
Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form

#Region "to manage the choice between intercom and client"

    ''' <summary>
    ''' Switches the grid back to intercom buttons with page 1 and the first slot selected, and
    ''' hides the frame when the intercom count is zero. The -3 offsets place the frame 3 pixels
    ''' above and left of the slot picture, which the delete handler relies on when it tests whether
    ''' the first slot is selected.
    ''' </summary>
    Private Sub IntercomButton_Click(sender As System.Object, e As System.EventArgs) Handles IntercomButton.Click

        SPClientChoice = False
        ClientButton.Image = My.Resources.ClientOff
        IntercomButton.Image = My.Resources.IntercomOn
        PagePointer.Text = "1"
        If CInt(SpeedButText(0)) = 0 Then SelectPicture.Visible = False
        SelectPicture.Left = (Me.Controls("SPButPicture1").Left) - 3
        SelectPicture.Top = (Me.Controls("SPButPicture1").Top) - 3
        DispPageInt(False)
        LargeConsole_Activated(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Works like the intercom switch but for the client list; it shows a notice and leaves the
    ''' mode unchanged when Config.PCConfig has exactly one row.
    ''' </summary>
    Private Sub ClientButton_Click(sender As System.Object, e As System.EventArgs) Handles ClientButton.Click

        If Config.PCConfig.RowCount = 1 Then
            MessageBox(Me.Handle, "Deze functie kan alleen gebruikt worden, als er meer dan 1 client aanwezig is", "Mededeling", 1)
            Exit Sub
        End If
        SPClientChoice = True
        ClientButton.Image = My.Resources.ClientOn
        IntercomButton.Image = My.Resources.IntercomOff
        PagePointer.Text = "1"
        If CInt(SpClientButText(0)) = 0 Then SelectPicture.Visible = False
        SelectPicture.Left = (Me.Controls("SPButPicture1").Left) - 3
        SelectPicture.Top = (Me.Controls("SPButPicture1").Top) - 3
        DispPageClient(False)
        LargeConsole_Activated(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Ignored while the speed-button editor's text box is visible; otherwise it runs Console's
    ''' mouse-leave handling, waits through Config.WaitDoevents(100), then closes the form.
    ''' </summary>
    Private Sub OffButton_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles OffButton.MouseClick

        If SpeedEdit.SPButText.Visible Then Exit Sub
        Console.Device_MouseLeave(sender, Nothing)
        Config.WaitDoevents(100)
        Me.Close()

    End Sub

#End Region

#Region "to create a new intercom SPBut"

    ''' <summary>
    ''' Adds a button after the last one of the active list. The editor dialog receives the new
    ''' number through its Tag and reports a cancel by setting Tag to "Cancel". The count in element
    ''' 0 is only raised after a confirmed dialog, so a cancel leaves the list unchanged.
    ''' </summary>
    Private Sub NewSPButton_Click(sender As System.Object, e As System.EventArgs) Handles NewSPButton.Click

        Dim ButNr As Integer
        Dim IntBut As Integer

        If Not SPClientChoice Then

            If SpeedEdit.Visible Then Exit Sub
            ButNr = SpeedButText(0)
            Dim Font As System.Drawing.Font
            Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
            ButNr += 1
            SpeedEdit.Tag = Trim(Str(ButNr))
            SpeedEdit.SPButText.Text = ""
            SpeedEdit.ShowDialog()
            If SpeedEdit.Tag = "Cancel" Then Exit Sub
            Dim Pagina As Integer
            ' Twenty slots per page: button 21 gives page 2, slot 1; button 40 gives page
            ' Int(39/20)+1 = 2, and 40 Mod 20 = 0 is mapped to slot 20.
            Pagina = Int((ButNr - 1) / 20) + 1
            IntBut = ButNr Mod 20
            If IntBut = 0 Then IntBut = 20
            PagePointer.Text = Str(Pagina)
            SpeedButText(0) = Trim(Str(ButNr))
            SpeedButtons(ButNr) = New System.Drawing.Bitmap(My.Resources.SPBut)
            Me.Controls("SPButPicture" & Trim(Str(IntBut))).BackgroundImage = SpeedButtons(ButNr)
            SelectPicture.Left = (Me.Controls("SPButPicture" & Trim(Str(IntBut))).Left) - 3
            SelectPicture.Top = (Me.Controls("SPButPicture" & Trim(Str(IntBut))).Top) - 3
            Me.Controls("SPButPicture" & Trim(Str(IntBut))).BringToFront()
            SpeedEdit.SPButText.Text = SpeedButText(ButNr)
            ' Pointing SPButPointer at the new button makes Edit, Delete and Move act on it next.
            SPButPointer = ButNr
            DispPageInt(False)
            SaveSpButtons()
            LargeConsole_Activated(sender, Nothing)

        Else

            ' Client branch mirroring the intercom one, with CLSpeedEdit and the client arrays and
            ' the same page and slot arithmetic.
            If CLSpeedEdit.Visible Then Exit Sub
            ButNr = SpClientButText(0)
            Dim Font As System.Drawing.Font
            Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
            ButNr += 1
            CLSpeedEdit.Tag = Trim(Str(ButNr))
            CLSpeedEdit.SPButText.Text = ""
            CLSpeedEdit.ShowDialog()
            If CLSpeedEdit.Tag = "Cancel" Then Exit Sub
            Dim Pagina As Integer
            Pagina = Int((ButNr - 1) / 20) + 1
            IntBut = ButNr Mod 20
            If IntBut = 0 Then IntBut = 20
            PagePointer.Text = Str(Pagina)
            SpClientButText(0) = Trim(Str(ButNr))
            SPClientButtons(ButNr) = New System.Drawing.Bitmap(My.Resources.SPBut)
            Me.Controls("SPButPicture" & Trim(Str(IntBut))).BackgroundImage = SPClientButtons(ButNr)
            SelectPicture.Left = (Me.Controls("SPButPicture" & Trim(Str(IntBut))).Left) - 3
            SelectPicture.Top = (Me.Controls("SPButPicture" & Trim(Str(IntBut))).Top) - 3
            Me.Controls("SPButPicture" & Trim(Str(IntBut))).BringToFront()
            CLSpeedEdit.SPButText.Text = SpClientButText(ButNr)
            SPButPointer = ButNr
            DispPageClient(False)
            SaveSpButtons()
            LargeConsole_Activated(sender, Nothing)
        End If

    End Sub

#End Region

#Region "to edit an existing SPBut"

    ''' <summary>
    ''' Edits the selected button of the active list. Bitmap, text and location values are copied
    ''' before the dialog and written back when it returns "Cancel", which undoes any change made to
    ''' that entry while the dialog was open. The list is saved whether or not the edit was
    ''' cancelled.
    ''' </summary>
    Private Sub EditSPButton_Click(sender As System.Object, e As System.EventArgs) Handles EditSPButton.Click

        Dim But As Integer
        Dim SpBut As Bitmap
        Dim SpTxt As String
        Dim SpLoc1 As Integer, SpLoc2 As Integer

        If Not SPClientChoice Then

            If SpeedEdit.Visible Then Exit Sub
            But = PagePointer.Text
            SpBut = SpeedButtons(SPButPointer)
            SpTxt = SpeedButText(SPButPointer)
            SpLoc1 = SPintercom(SPButPointer, 0)
            SpLoc2 = SPintercom(SPButPointer, 1)
            SpeedEdit.SPButText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
            SpeedEdit.SPButText.Text = SpeedButText(SPButPointer)
            SpeedEdit.Tag = Trim(Str(SPButPointer))
            SpeedEdit.ShowDialog()
            If SpeedEdit.Tag = "Cancel" Then
                SpeedButtons(SPButPointer) = SpBut
                SpeedButText(SPButPointer) = SpTxt
                SPintercom(SPButPointer, 0) = SpLoc1
                SPintercom(SPButPointer, 1) = SpLoc2
            End If
            DispPageInt(False)

        Else

            If CLSpeedEdit.Visible Then Exit Sub
            Dim SpLoc As Integer
            But = PagePointer.Text
            SpBut = SPClientButtons(SPButPointer)
            SpTxt = SpClientButText(SPButPointer)
            SpLoc = SPClientLoc(SPButPointer)
            CLSpeedEdit.SPButText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
            CLSpeedEdit.SPButText.Text = SpClientButText(SPButPointer)
            CLSpeedEdit.Tag = Trim(Str(SPButPointer))
            CLSpeedEdit.ShowDialog()
            If CLSpeedEdit.Tag = "Cancel" Then
                SPClientButtons(SPButPointer) = SpBut
                SpClientButText(SPButPointer) = SpTxt
                SPClientLoc(SPButPointer) = SpLoc
            End If
            DispPageClient(False)

        End If
        SaveSpButtons()

    End Sub

#End Region

#Region "to delete an existing SPBut"

    ''' <summary>
    ''' Deletes the selected button after a yes/no question, where answering No leaves everything
    ''' unchanged, by shifting each later entry one place down.
    ''' </summary>
    Private Sub DelSPButton_Click(sender As System.Object, e As System.EventArgs) Handles DelSPButton.Click

        Dim MaxSP As Integer
        Dim HighSP As Integer

        If Not SPClientChoice Then

            If SpeedEdit.Visible Then Exit Sub
            MaxSP = SpeedButText(0)
            HighSP = SPButPointer
            If MessageBox(Console.Handle, "Wilt u deze knop verwijderen", "Waarschuwing", 4) = vbNo Then Exit Sub
            ' For example, with 5 buttons and button 3 selected, i runs from 3 to 6 and entries 4
            ' to 7 move to 3 to 6. The loop reads index count + 2, so the arrays need room for
            ' that many entries.
            For i = HighSP To CInt(SpeedButText(0)) + 1
                SpeedButtons(i) = SpeedButtons(i + 1)
                SpeedButText(i) = SpeedButText(i + 1)
                SPintercom(i, 0) = SPintercom(i + 1, 0)
                SPintercom(i, 1) = SPintercom(i + 1, 1)
            Next
            SpeedButText(0) = Trim(Str(MaxSP - 1))
            ' With no buttons left, the frame is hidden, the plus image is set on and the pencil
            ' and minus images off.
            If Val(SpeedButText(0)) = 0 Then
                SelectPicture.Visible = False
                NewSPButton.Image = My.Resources.PlusSignOn
                EditSPButton.Image = My.Resources.PencilOff
                DelSPButton.Image = My.Resources.MinusSignOff
            End If
            ' A pointer beyond the new count means the last button was deleted. If the frame sits
            ' on the first slot, that button was alone on its page: 21 buttons with button 21
            ' deleted leaves 20, which fill page 1, so PageUp_MouseDown moves back one page.
            If SPButPointer > Val(SpeedButText(0)) Then
                DispPageInt(True)
                If SelectPicture.Left = SPButPicture1.Left - 3 Then
                    PageUp_MouseDown(sender, Nothing)
                End If
            Else
                DispPageInt(False)
            End If

        Else

            If CLSpeedEdit.Visible Then Exit Sub
            MaxSP = SpClientButText(0)
            HighSP = SPButPointer
            If MessageBox(Console.Handle, "Wilt u deze knop verwijderen", "Waarschuwing", 4) = vbNo Then Exit Sub
            ' Same shift for the client list, with SPClientLoc moving along with bitmap and text.
            For i = HighSP To CInt(SpClientButText(0)) + 1
                SPClientButtons(i) = SPClientButtons(i + 1)
                SpClientButText(i) = SpClientButText(i + 1)
                SPClientLoc(i) = SPClientLoc(i + 1)
            Next
            SpClientButText(0) = Trim(Str(MaxSP - 1))
            If Val(SpClientButText(0)) = 0 Then
                SelectPicture.Visible = False
                NewSPButton.Image = My.Resources.PlusSignOn
                EditSPButton.Image = My.Resources.PencilOff
                DelSPButton.Image = My.Resources.MinusSignOff
            End If
            If SPButPointer > Val(SpClientButText(0)) Then
                DispPageClient(True)
                If SelectPicture.Left = SPButPicture1.Left - 3 Then
                    PageUp_MouseDown(sender, Nothing)
                End If
            Else
                DispPageClient(False)
            End If

        End If
        SaveSpButtons()
        LargeConsole_Activated(sender, Nothing)

    End Sub

#End Region

#Region "to make it possible to replace an SPBut"

    ''' <summary>
    ''' Two-step move: the first click records the selected button in MovePos, and a second click
    ''' clears MovePos and restores the button image.
    ''' </summary>
    Private Sub MoveSPButton_Click(sender As System.Object, e As System.EventArgs) Handles MoveSPButton.Click

        If SpeedEdit.Visible Then Exit Sub
        If MovePos = 0 Then
            MovePos = SPButPointer
        Else
            MovePos = 0
            MoveSPButton.Image = My.Resources.MoveButtonOn
        End If

    End Sub

#End Region

#Region "to handle toggles"

    ''' <summary>
    ''' Flips ShowCamBig and its image, then saves the configuration at once.
    ''' </summary>
    Private Sub ShowCam_Click(sender As System.Object, e As System.EventArgs) Handles ShowCam.Click

        If ShowCamBig = False Then
            ShowCamBig = True
            ShowCam.Image = My.Resources.CamOn
        Else
            ShowCamBig = False
            ShowCam.Image = My.Resources.CamOff
        End If
        Config.SaveConfiguration()

    End Sub

    ''' <summary>
    ''' Flips PinLock and its image, then saves the configuration at once.
    ''' </summary>
    Private Sub Pin_Click(sender As System.Object, e As System.EventArgs) Handles Pin.Click

        If PinLock Then
            Pin.Image = My.Resources.PinUnlocked
            PinLock = False
        Else
            Pin.Image = My.Resources.PinLocked
            PinLock = True
        End If
        Config.SaveConfiguration()

    End Sub

#End Region

#Region "to handle the OffButton and SPButtons"


    ''' <summary>
    ''' Shared press feedback for the bottom toolbar buttons. Console.NoPLay blocks re-entry while a
    ''' press is running, since the DoEvents calls inside let further mouse events through.
    ''' </summary>
    Private Sub BottomButton_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles OffButton.MouseDown, PageDown.MouseDown, PageUp.MouseDown, NewSPButton.MouseDown, EditSPButton.MouseDown, DelSPButton.MouseDown, MoveSPButton.MouseDown, ShowCam.MouseDown, IntercomButton.MouseDown, ClientButton.MouseDown

        Dim CurSiz As New Drawing.Size
        Dim CurLoc_X As Integer, CurLoc_Y As Integer

        If Console.NoPLay Then Exit Sub
        Console.NoPLay = True
        ' Without a connection, a key beep is played. Audio already playing is stopped and checked
        ' for completion up to 10 times, the play volume is set to the Keybeep value, and any
        ' failure to play is ignored. With a connection, only a short wait is made.
        If ConnFlag = False Then
            If Console.AudioPlayer.IsPlaying() Then
                Console.AudioPlayer.PlayStop()
                For i = 1 To 10
                    If Console.AudioPlayer.DonePlay() Then Exit For
                    Console.WaitDoevents(10)
                Next
                Console.WaitDoevents(10)
            End If
            Config.VolumeControl.SetPlayVolume(CType(0, VCProX.vcPlayDest), Config.Keybeep.Value)
            Try
                Console.AudioPlayer.PlayStart(Application.StartupPath & "\Sounds\KeyBeep.wav", -1, 16000)
            Catch ex As Exception
                'No soundcard
            End Try
        Else
            Console.WaitDoevents(50)
        End If
        ' sender is an Object, so Location, Size, Left, Top, Width, Height and Name are resolved
        ' at run time on whichever control raised the event.
        CurLoc_X = sender.location.x
        CurLoc_Y = sender.location.y
        CurSiz = sender.size

        ' Shrinks the control by 6 pixels and shifts it 3 pixels right and down so it shrinks
        ' about its centre. DoEvents paints this state before the wait, and the original position
        ' and size are then restored.
        sender.Width = CurSiz.Width - 6
        sender.Height = CurSiz.Height - 6
        sender.left = CurLoc_X + 3
        sender.top = CurLoc_Y + 3
        Application.DoEvents()
        Console.WaitNoevents(100)

        sender.left = CurLoc_X
        sender.top = CurLoc_Y
        sender.size = CurSiz

        ' The flag is cleared and the volume reset to DefaultVolume before PageUp and PageDown are
        ' forwarded to their own handlers.
        Console.NoPLay = False
        If ConnFlag = False Then Config.VolumeControl.SetPlayVolume(CType(0, VCProX.vcPlayDest), DefaultVolume)
        If sender.name = "PageUp" Then PageUp_MouseDown(sender, Nothing)
        If sender.name = "PageDown" Then PageDown_MouseDown(sender, Nothing)

    End Sub

#End Region

#Region "to paint the SPintercom buttons"

    ''' <summary>
    ''' Rebuilds the intercom bitmap for ButtonNr from a fresh copy of the blank button. It then
    ''' draws up to three lines of its text, split on CrLf, in black.
    ''' </summary>
    Public Sub MakeButton(ButtonNr As Integer)

        Dim ButFont As System.Drawing.Font
        ButFont = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
        Dim BrushBlack As New SolidBrush(Color.Black)
        Dim BrushWhite As New SolidBrush(Color.White)
        Dim TxtSize As Size
        Dim StartStr As Integer, StartLine As Integer
        Dim BitMpRef As Integer, xStr As Integer
        Dim MySplit() As String

        xStr = 0
        StartStr = 0
        TxtSize = New Drawing.Size(0, 0)
        StartLine = 1
        SpeedButtons(ButtonNr) = New System.Drawing.Bitmap(My.Resources.SPBut)

        MySplit = Split(SpeedButText(ButtonNr), vbCrLf)
        TxtSize = System.Windows.Forms.TextRenderer.MeasureText(MySplit(0), ButFont)
        ' Vertical start of the text block: three lines start at 0, two at half a line height, one
        ' at a full line height. With a 16-pixel line, a single line is drawn at y 16, the middle
        ' row.
        If MySplit.Length = 3 Then StartLine = 0
        If MySplit.Length = 2 Then StartLine = TxtSize.Height / 2
        If MySplit.Length = 1 Then StartLine = TxtSize.Height
        BitMpRef = ButtonNr Mod 20
        If BitMpRef = 0 Then BitMpRef = 20
        Dim g As Graphics = Graphics.FromImage(SpeedButtons(ButtonNr))

        Try
            If MySplit(0) <> "" Then
                If StartLine = 0 Then
                    ' The first line may use only 90 pixels of width when three lines are present;
                    ' otherwise each line gets 110.
                    MySplit(0) = FitGraphicText(MySplit(0), ButFont, 90)
                Else
                    MySplit(0) = FitGraphicText(MySplit(0), ButFont, 110)
                End If
                TxtSize = System.Windows.Forms.TextRenderer.MeasureText(MySplit(0), ButFont)
                ' Horizontal centring uses 94% of the measured width, then moves left by 4 for a
                ' first character A to Z (codes 65 to 90) or by 5 for codes above 90, and drawing
                ' adds 4 back. For example, a picture 120 wide and text 50 wide give (120 - 47) /
                ' 2 = 36.5, stored as 36 because the Integer conversion rounds to even. An
                ' uppercase start makes that 32, drawn at x 36.
                StartStr = (SPButPicture1.Width - TxtSize.Width * 0.94) / 2
                If (Asc(Microsoft.VisualBasic.Left(MySplit(0), 1)) > 64) And (Asc(Microsoft.VisualBasic.Left(MySplit(0), 1)) < 91) Then
                    StartStr = StartStr - 4
                End If
                If (Asc(Microsoft.VisualBasic.Left(MySplit(0), 1)) > 90) Then
                    StartStr = StartStr - 5
                End If
                g.DrawString(MySplit(0), ButFont, BrushBlack, StartStr + 4, StartLine)
            End If
            ' With fewer lines, reading the missing element throws and the empty Catch ends
            ' drawing, so only existing lines appear. Lines two and three go one and two of their
            ' own measured heights below StartLine.
            If MySplit(1) <> "" Then
                MySplit(1) = FitGraphicText(MySplit(1), ButFont, 110)
                TxtSize = System.Windows.Forms.TextRenderer.MeasureText(MySplit(1), ButFont)
                StartStr = (SPButPicture1.Width - TxtSize.Width * 0.94) / 2
                If (Asc(Microsoft.VisualBasic.Left(MySplit(1), 1)) > 64) And (Asc(Microsoft.VisualBasic.Left(MySplit(1), 1)) < 91) Then
                    StartStr = StartStr - 4
                End If
                If (Asc(Microsoft.VisualBasic.Left(MySplit(1), 1)) > 90) Then
                    StartStr = StartStr - 5
                End If
                g.DrawString(MySplit(1), ButFont, BrushBlack, StartStr + 4, StartLine + TxtSize.Height)
            End If
            If MySplit(2) <> "" Then
                MySplit(2) = FitGraphicText(MySplit(2), ButFont, 110)
                TxtSize = System.Windows.Forms.TextRenderer.MeasureText(MySplit(2), ButFont)
                StartStr = (SPButPicture1.Width - TxtSize.Width * 0.94) / 2
                If (Asc(Microsoft.VisualBasic.Left(MySplit(2), 1)) > 64) And (Asc(Microsoft.VisualBasic.Left(MySplit(2), 1)) < 91) Then
                    StartStr = StartStr - 4
                End If
                If (Asc(Microsoft.VisualBasic.Left(MySplit(2), 1)) > 90) Then
                    StartStr = StartStr - 5
                End If
                g.DrawString(MySplit(2), ButFont, BrushBlack, StartStr + 4, StartLine + TxtSize.Height * 2)
            End If
        Catch
        End Try
        ' Releases the graphics object, font and brushes created for this drawing.
        g.Dispose() : ButFont.Dispose() : BrushBlack.Dispose() : BrushWhite.Dispose()

    End Sub

#End Region

End Class

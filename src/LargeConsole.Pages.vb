' Renders pages of up to twenty speed buttons onto the form's picture slots SPButPicture1 to
' SPButPicture20, either from SpeedButText or from SpClientButText. In both text arrays element 0
' holds the entry count, and each later entry holds up to three CRLF-separated text lines. The
' page number in PagePointer selects entries (page - 1) * 20 + 1 onward. For each entry a fresh
' copy of the SPBut resource bitmap gets centred text and a coloured status dot; the bitmap is
' cached in SpeedButtons or SPClientButtons and set as the slot's background image, while
' SelectPicture and the PageUp/PageDown arrows are updated. MakeButtonClient redraws one client
' bitmap into the cache the same way, but draws no dot and leaves the controls alone.
Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the page of SpeedButText entries chosen by PagePointer. With IsLast True,
    ''' SelectPicture stays on the last button drawn; with False it goes back to where it was before
    ''' the call. The method does nothing while SpeedEdit or AxisScreen is visible.
    ''' </summary>
    Public Sub DispPageInt(ByVal IsLast As Boolean)
        Dim Counter As Integer, ButtoNumber As Integer, LastLeft As Integer, LastTop As Integer
        Dim PageNr As Integer
        If SpeedEdit.Visible Or AxisScreen.Visible Then Exit Sub
        ' PagePointer must hold a 1-based page number; text that cannot be converted to Integer
        ' raises a cast error here.
        PageNr = PagePointer.Text
        ' Index offset of the page, e.g. page 3 gives 40, so slots 1 to 20 show entries 41 to 60.
        ButtoNumber = (PageNr - 1) * 20
        ' The selection frame's position is saved because the loop below moves the frame onto
        ' every slot it fills.
        LastLeft = SelectPicture.Left
        LastTop = SelectPicture.Top
        Dim MyFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim TransBrush As New SolidBrush(Color.White)
        Dim TextLeft As Integer = 0
        Dim StringPos As Integer = 0
        Dim MeasureSize As New Size(0, 0)
        Dim TextPosition As Integer = 1 'Text y positie in de factbutton.

        ' Every slot is hidden first, so on a short last page the slots past the final entry stay
        ' hidden.
        SelectPicture.Visible = False
        For Counter = 1 To 20
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Visible = False
        Next
        For Counter = 1 To 20  'Fillup 20 buttons
            ' SpeedButText(0) is the entry count; with 25 entries on page 2, slots 1 to 5 show
            ' entries 21 to 25, and entry 26 ends the loop.
            If ButtoNumber + Counter > CInt(SpeedButText(0)) Then Exit For   'Wanneer let leeg?
            ' Each display draws onto a new copy of the blank button image, replacing the cached
            ' bitmap for this entry.
            SpeedButtons(ButtoNumber + Counter) = New Bitmap(My.Resources.SPBut)
            Dim ButtonNameArray = Split(SpeedButText(ButtoNumber + Counter), vbCrLf)

            MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
            ' The text block is centred vertically by line count; if MeasureText returns height
            ' 16, three lines start at y 2, two at 12 and one at 18.
            If ButtonNameArray.Length = 3 Then TextPosition = 2
            If ButtonNameArray.Length = 2 Then TextPosition = (MeasureSize.Height / 2) + 4
            If ButtonNameArray.Length = 1 Then TextPosition = MeasureSize.Height + 2
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Refresh()
            Dim g = System.Drawing.Graphics.FromImage(SpeedButtons(ButtoNumber + Counter))
            ' For a text with fewer than three lines, indexing the missing element throws, and the
            ' empty Catch swallows it. Lines already drawn stay, and the remaining lines are
            ' skipped.
            Try
                If ButtonNameArray(0) <> "" Then 'Line 1
                    ' Three-line text starts at y 2, the same band as the status dot drawn later
                    ' at x 88 to 98, y 2 to 12, so the first line gets the narrower limit of 90
                    ' instead of 110.
                    If TextPosition = 2 Then
                        ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 90)
                    Else
                        ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 110)
                    End If
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
                    ' The text is centred horizontally on 94% of its measured width; e.g. a slot
                    ' 110 wide and text 60 wide give (110 - 56.4) / 2 = 26.8, stored as 27.
                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                    ' After the later + 4, text starting with A to Z lands on the centred
                    ' position, text starting with a code above 90 lands 1 pixel left of it, and
                    ' text starting with anything else lands 4 pixels right of it.
                    If Asc(Strings.Left(ButtonNameArray(0), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(0), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(0), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(0), MyFont, BlackBrush, TextLeft + 4, TextPosition)
                End If
                If ButtonNameArray(1) <> "" Then 'Line 2
                    ButtonNameArray(1) = FitGraphicText(ButtonNameArray(1), MyFont, 110)
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(1), MyFont)
                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                    If Asc(Strings.Left(ButtonNameArray(1), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(1), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(1), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(1), MyFont, BlackBrush, TextLeft + 4, TextPosition + MeasureSize.Height)
                End If
                If ButtonNameArray(2) <> "" Then 'Line 3
                    ButtonNameArray(2) = FitGraphicText(ButtonNameArray(2), MyFont, 110)
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(2), MyFont)

                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)   ' Berekenen beginpositie
                    If Asc(Strings.Left(ButtonNameArray(2), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(2), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(2), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(2), MyFont, BlackBrush, TextLeft + 4, TextPosition + (MeasureSize.Height * 2))
                End If
            Catch
            End Try
            ' Status dot: blue when either SPintercom value for this entry is -1; otherwise red
            ' when LocatieStatus is False for that pair, with the second index lowered by 1. When
            ' it is True, the dot is lime green if no StatusBusy flag is set and orange if any is.
            If SPintercom(ButtoNumber + Counter, 0) <> -1 And SPintercom(ButtoNumber + Counter, 1) <> -1 Then
                If LocatieStatus(SPintercom(ButtoNumber + Counter, 0), SPintercom(ButtoNumber + Counter, 1) - 1) Then 'Status of button
                    Dim BusyCount As Integer = 0
                    ' The loop checks the 17 StatusBusy entries 0 through 16 for the location.
                    For CounterStatus = 0 To 16  'Let op nulpunt.
                        If StatusBusy(SPintercom(ButtoNumber + Counter, 0), CounterStatus) Then BusyCount = BusyCount + 1
                    Next CounterStatus
                    If BusyCount = 0 Then
                        g.FillEllipse(Brushes.LimeGreen, 88, 2, 10, 10)
                    Else
                        g.FillEllipse(Brushes.Orange, 88, 2, 10, 10)
                    End If
                Else
                    g.FillEllipse(Brushes.Red, 88, 2, 10, 10)
                End If
            Else
                g.FillEllipse(Brushes.Blue, 88, 2, 10, 10)
            End If
            g.Dispose()
            ' The selection frame is put 3 pixels up and left of each filled slot, so after the
            ' loop it outlines the last button drawn.
            SelectPicture.Left = Me.Controls("SPButPicture" & Trim(Str(Counter))).Left - 3
            SelectPicture.Top = Me.Controls("SPButPicture" & Trim(Str(Counter))).Top - 3
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Visible = True
            Me.Controls("SelectPicture").Visible = True
            Me.Controls("SPButPicture" & Trim(Str(Counter))).BringToFront()
            ' The slot shows the cached bitmap, so a later redraw of the cache needs this
            ' assignment again to appear.
            Me.Controls("SPButPicture" & Trim(Str(Counter))).BackgroundImage = SpeedButtons(ButtoNumber + Counter)
        Next Counter

        ' Unless this is the last call, the frame returns to the position saved before drawing.
        If Not IsLast Then
            SelectPicture.Left = LastLeft
            SelectPicture.Top = LastTop
        End If
        ' The down arrow is off when no entry exists beyond this page: 40 entries on page 2 give
        ' 41 > 40, off; on page 1 they give 21, on.
        If Val(PagePointer.Text) * 20 + 1 > CInt(SpeedButText(0)) Then
            PageDown.Image = My.Resources.ArrowDownOff
        Else
            PageDown.Image = My.Resources.ArrowDownOn
        End If
        ' The up arrow is on for any page after the first.
        If Val(PagePointer.Text) > 1 Then
            PageUp.Image = My.Resources.ArrowUpOn
        Else
            PageUp.Image = My.Resources.ArrowUpOff
        End If
        ' These GDI objects were created in this call, so they are released here.
        MyFont.Dispose() : BlackBrush.Dispose() : TransBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Redraws the cached bitmap of one client button, ButtonNr, from SpClientButText without
    ''' drawing a status dot and without touching any control. The text layout rules match
    ''' DispPageClient except for the vertical offsets.
    ''' </summary>
    Public Sub MakeButtonClient(ByVal ButtonNr As Integer)
        Dim MyFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim TransBrush As New SolidBrush(Color.White)
        Dim TextLeft As Integer = 0
        Dim StringPos As Integer = 0
        Dim MeasureSize As New Size(0, 0)
        Dim TextPosition As Integer = 1 'Text y positie in de factbutton.
        Dim ButtoNumber As Integer

        ' The cached bitmap is replaced by a blank copy of the button image.
        SPClientButtons(ButtonNr) = New Bitmap(My.Resources.SPBut) 'Leeg plaatje
        Dim ButtonNameArray = Split(SpClientButText(ButtonNr), vbCrLf)
        MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
        ' These vertical starts carry no extra offset; with height 16 they are 0, 8 and 16 for
        ' three, two and one lines.
        If ButtonNameArray.Length = 3 Then TextPosition = 0
        If ButtonNameArray.Length = 2 Then TextPosition = MeasureSize.Height / 2
        If ButtonNameArray.Length = 1 Then TextPosition = MeasureSize.Height
        ' Slot number on its page, 1 to 20: button 41 gives 1, and button 40 gives 0, which is
        ' mapped to 20.
        ButtoNumber = ButtonNr Mod 20
        If ButtoNumber = 0 Then ButtoNumber = 20

        Dim g = System.Drawing.Graphics.FromImage(SPClientButtons(ButtonNr))
        ' As in the page methods, a missing second or third line throws and is swallowed here, so
        ' only the lines present are drawn.
        Try
            If ButtonNameArray(0) <> "" Then 'Line 1
                If TextPosition = 0 Then
                    ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 90)
                Else
                    ' Two-line text of a location whose StatusNr exceeds 3 gets the narrower
                    ' limit, matching DispPageClient, where statuses 4 and 5 add a second dot at y
                    ' 12 to 22.
                    If ButtonNameArray.Length = 2 And Val(Config.PCConfig("StatusNr", SPClientLoc(ButtonNr)).Value) > 3 Then 'Status text.
                        ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 90)
                    Else
                        ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 110)
                    End If
                End If
                MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
                TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                If Asc(Strings.Left(ButtonNameArray(0), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(0), 1)) < 91 Then TextLeft = TextLeft - 4
                If Asc(Strings.Left(ButtonNameArray(0), 1)) > 90 Then TextLeft = TextLeft - 5
                g.DrawString(ButtonNameArray(0), MyFont, BlackBrush, TextLeft + 4, TextPosition)
            End If
            If ButtonNameArray(1) <> "" Then 'Line 2
                ButtonNameArray(1) = FitGraphicText(ButtonNameArray(1), MyFont, 110)
                MeasureSize = TextRenderer.MeasureText(ButtonNameArray(1), MyFont)
                TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                If Asc(Strings.Left(ButtonNameArray(1), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(1), 1)) < 91 Then TextLeft = TextLeft - 4
                If Asc(Strings.Left(ButtonNameArray(1), 1)) > 90 Then TextLeft = TextLeft - 5
                g.DrawString(ButtonNameArray(1), MyFont, BlackBrush, TextLeft + 4, TextPosition + MeasureSize.Height)
            End If
            If ButtonNameArray(2) <> "" Then 'Line 3
                ButtonNameArray(2) = FitGraphicText(ButtonNameArray(2), MyFont, 110)
                MeasureSize = TextRenderer.MeasureText(ButtonNameArray(2), MyFont)

                TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)   ' Berekenen beginpositie
                If Asc(Strings.Left(ButtonNameArray(2), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(2), 1)) < 91 Then TextLeft = TextLeft - 4
                If Asc(Strings.Left(ButtonNameArray(2), 1)) > 90 Then TextLeft = TextLeft - 5
                g.DrawString(ButtonNameArray(2), MyFont, BlackBrush, TextLeft + 4, TextPosition + (MeasureSize.Height * 2))
            End If

        Catch
        End Try
        ' All four objects are created in this call and released together at the end.
        g.Dispose() : MyFont.Dispose() : BlackBrush.Dispose() : TransBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Same page logic as DispPageInt, but it reads SpClientButText, fills SPClientButtons and
    ''' takes the dot colour from the StatusNr config value of the entry's SPClientLoc.
    ''' </summary>
    Public Sub DispPageClient(ByVal IsLast As Boolean)
        Dim Counter As Integer, ButtoNumber As Integer, LastLeft As Integer, LastTop As Integer
        Dim PageNr As Integer
        If SpeedEdit.Visible Or AxisScreen.Visible Then Exit Sub
        PageNr = PagePointer.Text
        ButtoNumber = (PageNr - 1) * 20
        LastLeft = SelectPicture.Left
        LastTop = SelectPicture.Top
        Dim MyFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim TransBrush As New SolidBrush(Color.White)
        Dim TextLeft As Integer = 0
        Dim StringPos As Integer = 0
        Dim MeasureSize As New Size(0, 0)
        Dim TextPosition As Integer = 1 'Text y positie in de factbutton.

        SelectPicture.Visible = False
        For Counter = 1 To 20
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Visible = False
        Next
        For Counter = 1 To 20  'Fillup 20 buttons
            ' The client count lives in SpClientButText(0), so client pages end independently of
            ' the SpeedButText count.
            If ButtoNumber + Counter > CInt(SpClientButText(0)) Then Exit For   'Wanneer let leeg?
            SPClientButtons(ButtoNumber + Counter) = New Bitmap(My.Resources.SPBut)
            Dim ButtonNameArray = Split(SpClientButText(ButtoNumber + Counter), vbCrLf)
            MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
            If ButtonNameArray.Length = 3 Then TextPosition = 2
            If ButtonNameArray.Length = 2 Then TextPosition = (MeasureSize.Height / 2) + 4
            If ButtonNameArray.Length = 1 Then TextPosition = MeasureSize.Height + 2
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Refresh()
            Dim g = System.Drawing.Graphics.FromImage(SPClientButtons(ButtoNumber + Counter))
            Try
                If ButtonNameArray(0) <> "" Then
                    If TextPosition = 2 Then
                        ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 90)
                    Else
                        If ButtonNameArray.Length = 2 And Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) > 3 Then 'Status text
                            ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 90)
                        Else
                            ButtonNameArray(0) = FitGraphicText(ButtonNameArray(0), MyFont, 110)
                        End If
                    End If
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(0), MyFont)
                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                    If Asc(Strings.Left(ButtonNameArray(0), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(0), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(0), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(0), MyFont, BlackBrush, TextLeft + 4, TextPosition)
                End If
                If ButtonNameArray(1) <> "" Then 'Line 2
                    ButtonNameArray(1) = FitGraphicText(ButtonNameArray(1), MyFont, 110)
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(1), MyFont)
                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)     ' Berekenen beginpositie
                    If Asc(Strings.Left(ButtonNameArray(1), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(1), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(1), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(1), MyFont, BlackBrush, TextLeft + 4, TextPosition + MeasureSize.Height)
                End If
                If ButtonNameArray(2) <> "" Then 'Line 3
                    ButtonNameArray(2) = FitGraphicText(ButtonNameArray(2), MyFont, 110)
                    MeasureSize = TextRenderer.MeasureText(ButtonNameArray(2), MyFont)

                    TextLeft = ((SPButPicture1.Width - (MeasureSize.Width * 0.94)) / 2)   ' Berekenen beginpositie
                    If Asc(Strings.Left(ButtonNameArray(2), 1)) > 64 And Asc(Strings.Left(ButtonNameArray(2), 1)) < 91 Then TextLeft = TextLeft - 4
                    If Asc(Strings.Left(ButtonNameArray(2), 1)) > 90 Then TextLeft = TextLeft - 5
                    g.DrawString(ButtonNameArray(2), MyFont, BlackBrush, TextLeft + 4, TextPosition + (MeasureSize.Height * 2))
                End If
            Catch
            End Try
            ' An entry with SPClientLoc -1 gets no dot at all. Otherwise StatusNr 1 is red, 2
            ' orange and 3 lime green; any other value, including 0 from non-numeric text through
            ' Val, draws nothing.
            If SPClientLoc(ButtoNumber + Counter) <> -1 Then
                If Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) = 1 Then g.FillEllipse(Brushes.Red, 88, 2, 10, 10)
                If Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) = 2 Then g.FillEllipse(Brushes.Orange, 88, 2, 10, 10)
                If Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) = 3 Then g.FillEllipse(Brushes.LimeGreen, 88, 2, 10, 10)
                ' Statuses 4 and 5 repeat the orange or green dot of 2 and 3 and add a blue dot
                ' directly below it.
                If Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) = 4 Then
                    g.FillEllipse(Brushes.Orange, 88, 2, 10, 10)
                    g.FillEllipse(Brushes.Blue, 88, 12, 10, 10)
                End If
                If Val(Config.PCConfig("StatusNr", SPClientLoc(ButtoNumber + Counter)).Value) = 5 Then
                    g.FillEllipse(Brushes.LimeGreen, 88, 2, 10, 10)
                    g.FillEllipse(Brushes.Blue, 88, 12, 10, 10)
                End If
            End If
            g.Dispose()
            SelectPicture.Left = Me.Controls("SPButPicture" & Trim(Str(Counter))).Left - 3
            SelectPicture.Top = Me.Controls("SPButPicture" & Trim(Str(Counter))).Top - 3
            Me.Controls("SPButPicture" & Trim(Str(Counter))).Visible = True
            Me.Controls("SelectPicture").Visible = True
            Me.Controls("SPButPicture" & Trim(Str(Counter))).BringToFront()
            Me.Controls("SPButPicture" & Trim(Str(Counter))).BackgroundImage = SPClientButtons(ButtoNumber + Counter)
        Next Counter

        ' With IsLast False, the frame returns to its saved position; with True, it stays on the
        ' last client button drawn.
        If Not IsLast Then 'Geen progressbar laad sequence
            SelectPicture.Left = LastLeft
            SelectPicture.Top = LastTop
        End If
        ' Arrow state uses the client count, e.g. 15 entries on page 1 give 21 > 15, so the down
        ' arrow is off.
        If Val(PagePointer.Text) * 20 + 1 > CInt(SpClientButText(0)) Then
            PageDown.Image = My.Resources.ArrowDownOff
        Else
            PageDown.Image = My.Resources.ArrowDownOn
        End If
        If Val(PagePointer.Text) > 1 Then
            PageUp.Image = My.Resources.ArrowUpOn
        Else
            PageUp.Image = My.Resources.ArrowUpOff
        End If
        MyFont.Dispose() : BlackBrush.Dispose() : TransBrush.Dispose()
    End Sub

    ''' <summary>
    ''' One handler is wired to the double-click event of all twenty slot pictures, so sender is the
    ''' slot that was clicked.
    ''' </summary>
    Private Sub SPButPicture1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPButPicture1.MouseDoubleClick, SPButPicture2.MouseDoubleClick, SPButPicture3.MouseDoubleClick, SPButPicture4.MouseDoubleClick, SPButPicture5.MouseDoubleClick, SPButPicture6.MouseDoubleClick, SPButPicture7.MouseDoubleClick, SPButPicture8.MouseDoubleClick, SPButPicture9.MouseDoubleClick, SPButPicture10.MouseDoubleClick, SPButPicture11.MouseDoubleClick, SPButPicture12.MouseDoubleClick, SPButPicture13.MouseDoubleClick, SPButPicture14.MouseDoubleClick, SPButPicture15.MouseDoubleClick, SPButPicture16.MouseDoubleClick, SPButPicture17.MouseDoubleClick, SPButPicture18.MouseDoubleClick, SPButPicture19.MouseDoubleClick, SPButPicture20.MouseDoubleClick
    End Sub

End Class

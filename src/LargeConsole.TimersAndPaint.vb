Imports System.Threading

Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repeats one page step while a paging button is held; the PageUp and PageDown MouseDown
    ''' handlers set ScrollUp or ScrollDown and enable this timer after their 500 ms delay.
    ''' </summary>
    Private Sub ScrollTimer_Tick(sender As Object, e As EventArgs) Handles ScrollTimer.Tick
        ' Both mouse buttons up clears both flags, so paging stops even if no MouseUp handler ran.
        If CheckMouseButtonState() = "L_Up^R_Up" Then
            ScrollDown = False
            ScrollUp = False

        Else
            If ScrollDown = True Then

                If Variabelen.SPClientChoice = False Then
                    ' A next page exists only if its first slot is within the button count: page 1
                    ' with 25 buttons gives 21 ≤ 25, so page 2 is shown.
                    If Val(PagePointer.Text) * 20 + 1 > CInt(Variabelen.SpeedButText(0)) Then Exit Sub
                Else
                    If Val(PagePointer.Text) * 20 + 1 > CInt(Variabelen.SpClientButText(0)) Then Exit Sub
                End If

                ' Page 200 is the same upper limit that PageDown_MouseDown keeps.
                If CInt(PagePointer.Text) = 200 Then Exit Sub
                PagePointer.Text = ((Trim(Str(CInt(PagePointer.Text) + 1))))
                If Variabelen.SPClientChoice = False Then
                    DispPageInt(False)
                Else
                    DispPageClient(False)
                End If
                ' The selection moves to the first button of the new page, so page 2 gives 21.
                SPButPointer = (Val(PagePointer.Text) - 1) * 20 + 1
                SelectPicture.Left = SPButPicture1.Left - 3
                SelectPicture.Top = SPButPicture1.Top - 3
            End If
            If ScrollUp = True Then
                ' Page 1 is the lower limit, as in PageUp_MouseDown.
                If CInt(PagePointer.Text) = 1 Then Exit Sub
                PagePointer.Text = ((Trim(Str(CInt(PagePointer.Text) - 1))))
                If Variabelen.SPClientChoice = False Then
                    DispPageInt(False)
                Else
                    DispPageClient(False)
                End If
                SPButPointer = (Val(PagePointer.Text) - 1) * 20 + 1
                SelectPicture.Left = SPButPicture1.Left - 3
                SelectPicture.Top = SPButPicture1.Top - 3
            End If
            ' After one step the timer switches itself off.
            ScrollTimer.Enabled = False
        End If

    End Sub

    Private Sub Blink_Tick(sender As Object, e As EventArgs) Handles Blink.Tick
        ' The move button blinks only while a move is pending; MovePos 0 means none.
        If MovePos = 0 Then Exit Sub
        ' The image follows Console.BlinkOn, so this button blinks in step with that flag.
        If Console.BlinkOn = False Then
            MoveSPButton.Image = My.Resources.MoveButtonOff
        Else
            MoveSPButton.Image = My.Resources.MoveButtonOn
        End If
    End Sub

    Private Sub AxisScreen_OnNewImage(sender As Object, e As EventArgs) Handles AxisScreen.OnNewImage
        ' The flag is set on Console for its own code to read when a new camera image arrives.
        Console.NewPicture = True

    End Sub

    Private Sub PagePointer_GotFocus(sender As Object, e As EventArgs) Handles PagePointer.GotFocus
        ' Focus is passed straight on to Label1, so the page number box never keeps the focus.
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' Draws a four-colour legend at fixed coordinates; only the fourth text differs between client
    ''' and intercom mode.
    ''' </summary>
    Private Sub LargeDevice_Paint(sender As Object, e As PaintEventArgs) Handles LargeDevice.Paint
        Dim fnt As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        If Variabelen.SPClientChoice Then
            e.Graphics.FillEllipse(Brushes.Red, 300, 389, 10, 10)
            e.Graphics.FillEllipse(Brushes.Orange, 300, 404, 10, 10)
            e.Graphics.FillEllipse(Brushes.LimeGreen, 300, 419, 10, 10)
            e.Graphics.FillEllipse(Brushes.Blue, 300, 434, 10, 10)
            e.Graphics.DrawString("Niet aangemeld", fnt, Brushes.White, 315, 387)
            e.Graphics.DrawString("Bezet", fnt, Brushes.White, 315, 402)
            e.Graphics.DrawString("Beschikbaar", fnt, Brushes.White, 315, 417)
            e.Graphics.DrawString("Prive functie actief", fnt, Brushes.White, 315, 432)
        Else
            e.Graphics.FillEllipse(Brushes.Red, 300, 389, 10, 10)
            e.Graphics.FillEllipse(Brushes.Orange, 300, 404, 10, 10)
            e.Graphics.FillEllipse(Brushes.LimeGreen, 300, 419, 10, 10)
            e.Graphics.FillEllipse(Brushes.Blue, 300, 434, 10, 10)
            e.Graphics.DrawString("Niet aangemeld", fnt, Brushes.White, 315, 387)
            e.Graphics.DrawString("Bezet", fnt, Brushes.White, 315, 402)
            e.Graphics.DrawString("Beschikbaar", fnt, Brushes.White, 315, 417)
            e.Graphics.DrawString("Geen intercom toegekend", fnt, Brushes.White, 315, 432)
        End If
        ' The font is created on each paint, so it is disposed here.
        fnt.Dispose()
    End Sub


    Private Sub LargeDevice_MouseHover(sender As Object, e As EventArgs)
        ' Hover is forwarded to Console with no event data.
        Console.Device_MouseHover(sender, Nothing)
    End Sub

    Private Sub LargeDevice_MouseLeave(sender As Object, e As EventArgs) Handles LargeDevice.MouseLeave
        ' Leave is forwarded to Console with no event data.
        Console.Device_MouseLeave(sender, Nothing)
    End Sub

End Class

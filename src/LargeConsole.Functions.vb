' Holds helpers and event handlers for a window that shows pages of 20 speed buttons in a 4-by-5
' grid, using either the intercom set or the client set depending on SPClientChoice. Button state
' lives in the arrays SpeedButText, SPintercom, SpClientButText and SPClientLoc, where element 0
' of each text array holds that set's button count as a string. SaveSpButtons flattens these
' arrays into "^"-separated records with "~"-separated fields under DataDir, and LoadSpButtons
' parses them back, rebuilds the buttons and redraws the page. The Load event hooks the key and
' hover handlers onto the form's controls. Arrow keys then move SelectPicture over the grid
' through SPButPointer, and Enter starts a connection through the Console form.
Imports System
Imports System.Text
Imports System.Runtime.InteropServices


Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form


#Region "functions"


    ''' <summary>
    ''' Turn a string into a byte array with UTF8 encoding
    ''' </summary>
    ''' <param name="str">The string to encode</param>
    ''' <returns>The encoded byte array</returns>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()

        ' The bytes hold just the encoded text, and ByteArrayToStr reverses the conversion.
        Dim encoding As New System.Text.UTF8Encoding()
        Return encoding.GetBytes(str)

    End Function
    Public Shared Function ByteArrayToStr(ByVal dBytes() As Byte) As String
        Dim encoding As New UTF8Encoding()
        Return encoding.GetString(dBytes)
    End Function

    ''' <summary>
    ''' Scans Config.DataGrid rows in order and returns the first row whose LocName and LocSubName
    ''' both match, or -1 when no row matches or the grid is empty.
    ''' </summary>
    Function FindLocOnName(ByVal Name1 As String, ByVal name2 As String) As Integer

        For k As Integer = 0 To Config.DataGrid.RowCount - 1

            If Config.DataGrid.Item("LocName", k).Value = Name1 And Config.DataGrid.Item("LocSubName", k).Value = name2 Then
                Return k
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Same linear scan over Config.PCConfig, matching only the PCDescription column and returning
    ''' -1 when nothing matches.
    ''' </summary>
    Function FindClientOnName(ByVal Name1 As String) As Integer

        For k As Integer = 0 To Config.PCConfig.RowCount - 1

            If Config.PCConfig.Item("PCDescription", k).Value = Name1 Then
                Return k
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Text that already fits in Wdt pixels comes back unchanged. Otherwise characters are added
    ''' one at a time until the prefix measures wider than Wdt-15, and then "..." is appended.
    ''' Because the full string is wider than Wdt, the loop always reaches that point by the last
    ''' character, so the ellipsis is always added. The character that crossed the limit stays in
    ''' the result.
    ''' </summary>
    Function FitGraphicText(ByVal Strg As String, ByVal Fnt As Font, ByVal Wdt As Integer) As String
        Dim Lng As Integer
        Dim Bufr As String
        Dim StrSize As New Size(0, 0)
        Bufr = ""
        StrSize = TextRenderer.MeasureText(Strg, Fnt)   'Usually you need a surface (Graphics) so you can t = g.MeasureString(Text, Fnt)
        If StrSize.Width > Wdt Then
            For Lng = 1 To Len(Strg)
                Bufr = Bufr + Mid(Strg, Lng, 1)
                StrSize = TextRenderer.MeasureText(Bufr, Fnt)
                If StrSize.Width > Wdt - 15 Then   'the 15 add some margin
                    Bufr = Bufr + "..."
                    Exit For
                End If

            Next
        Else
            Bufr = Strg
        End If
        Return Bufr
    End Function

    ''' <summary>
    ''' Returns both button states joined by "^", for example "L_Down^R_Up" while only the left
    ''' button is held.
    ''' </summary>
    Function CheckMouseButtonState() As String
        Dim Buf As String
        ' Only the high bit, set while the button is held, counts as down. The low bit means
        ' pressed since the last call and is ignored.
        If (GetAsyncKeyState(Keys.LButton) And &H8000) = 0 Then
            Buf = "L_Up"
        Else
            Buf = "L_Down"
        End If
        If (GetAsyncKeyState(Keys.RButton) And &H8000) = 0 Then
            Buf = Buf & "^R_Up"
        Else
            Buf = Buf & "^R_Down"
        End If
        Return Buf

    End Function
    ''' <summary>
    ''' Writes the intercom count record, one record per intercom button, the client count record,
    ''' and one record per client button. With 2 intercom buttons and 1 client button the text has 5
    ''' records, and LoadSpButtons depends on exactly this order.
    ''' </summary>
    Sub SaveSpButtons()
        Dim Buf As String = ""
        Dim Data() As Byte = Nothing

        For k As Integer = 0 To SpeedButText(0)
            Buf &= "^"
            Buf &= SpeedButText(k)
            Buf &= "~"
            ' Str puts a leading space before non-negative numbers, so Trim removes it to keep
            ' fields clean for Val on reload.
            Buf &= Trim(Str(SPintercom(k, 0)))
            Buf &= "~"
            Buf &= Trim(Str(SPintercom(k, 1)))
        Next
        For k As Integer = 0 To SpClientButText(0)
            Buf &= "^"
            Buf &= SpClientButText(k)
            Buf &= "~"
            Buf &= Trim(Str(SPClientLoc(k)))

        Next

        Data = StrToByteArray(Buf)
        ' Append is False, so the file is replaced on every save.
        My.Computer.FileSystem.WriteAllText(DataDir & "CL_SpeedButtons.dat", Buf, False)

    End Sub

    ''' <summary>
    ''' Rebuilds both button sets from CL_SpeedButtons.dat and calls MakeButton or MakeButtonClient
    ''' for each record, then redraws the current page.
    ''' </summary>
    Sub LoadSpButtons()
        Dim Data() As Byte = Nothing
        Dim Buffer() As String = Nothing
        Dim fBuf As String = ""
        Dim Fields() As String
        ' Clears slots 0 to 4000, so the intercom arrays must have at least 4001 entries; -1 marks
        ' a slot with no device assigned.
        For k As Integer = 0 To 4000
            SpeedButText(k) = ""
            SPintercom(k, 0) = -1
            SPintercom(k, 1) = -1
        Next

        ' Leaves a count of zero if the file is absent or holds no records.
        SpeedButText(0) = "0"
        If My.Computer.FileSystem.FileExists(DataDir & "CL_SpeedButtons.dat") Then
            Data = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_SpeedButtons.dat")
            fBuf = ByteArrayToStr(Data)
            ' The text starts with "^", so Buffer(0) is the empty part before it and is never
            ' read, and Buffer(1) is the intercom count record.
            Buffer = Split(fBuf, "^")
            If Buffer.Length < 2 Then Exit Sub
            Dim x As Integer
            Fields = Nothing
            Fields = Split(Buffer(1), "~")

            ' The loop bound comes from the count field. At k = 0 the count record is simply
            ' copied back into SpeedButText(0). At k >= 1 the button is built and its device row
            ' and sub index are read, with Val giving 0 for non-numeric text.
            For k As Integer = 0 To Fields(0)
                Fields = Split(Buffer(k + 1), "~")
                SpeedButText(k) = Fields(0)
                If k = 0 Then

                Else

                    MakeButton(k)

                    SPintercom(k, 0) = Val(Fields(1))
                    SPintercom(k, 1) = Val(Fields(2))

                End If
            Next

            Try
                x = 0
                Fields = Split(Buffer(1), "~")
                ' Buffer(count+1) is the last intercom record, so the client section starts at
                ' count+2, the client count record. Taking the 5-record example, split gives 6
                ' parts: k runs 4 to 5, k = 4 is skipped as the count record and k = 5 becomes
                ' client button 1.
                For k As Integer = CInt(Fields(0)) + 2 To Buffer.Length - 1
                    If x = 0 Then
                        x += 1
                    Else
                        Fields = Split(Buffer(k), "~")
                        SpClientButText(x) = Fields(0)
                        MakeButtonClient(x)
                        SPClientLoc(x) = Val(Fields(1))
                        x += 1
                    End If

                Next
                ' x was advanced once for the count record, so x-1 is the number of client records
                ' read. Any parse error jumps to the empty Catch and leaves this count unchanged.
                SpClientButText(0) = Trim(Str(x - 1))
            Catch ex As Exception

            End Try

            ' Redraws whichever set is currently active. An empty file returns early at the length
            ' check, before this point.
            If Not SPClientChoice Then
                DispPageInt(False)
            Else
                DispPageClient(False)
            End If

        End If


    End Sub


#End Region


#Region "Events"
    ''' <summary>
    ''' Clips the form to rounded corners on each activation, then sets the four edit buttons
    ''' according to the lock, the active set's size, AxisScreen and the connection state.
    ''' </summary>
    Public Sub LargeConsole_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Dim Diameter As Integer = 80
        Dim CornerRectangleTotal As New Drawing2D.GraphicsPath
        Dim BottomLeftBounds As New Rectangle(0, Me.Height - Diameter, Diameter, Diameter)
        Dim BottomRightBounds As New Rectangle(Me.Width - Diameter + 1, Me.Height - Diameter, Diameter, Diameter)
        ' top left
        CornerRectangleTotal.AddArc(0, 0, Diameter, Diameter, 180, 90)
        ' top right
        CornerRectangleTotal.AddArc(Me.Width - Diameter, 0, Diameter, Diameter, 270, 90)
        ' Diameter / 2 is a floating division converted to Integer, giving 40 here: the central
        ' band sits between the top and bottom arcs.
        CornerRectangleTotal.AddRectangle(New Rectangle(0, Diameter / 2, Me.Width, Me.Height - Diameter))
        ' bottom left
        CornerRectangleTotal.AddArc(BottomLeftBounds, -269, 90)
        ' bottom right
        CornerRectangleTotal.AddArc(BottomRightBounds, 359, 90)
        Me.BackColor = Color.Gray
        Me.Region = New Region(CornerRectangleTotal)
        CornerRectangleTotal.Dispose()

        ' Parenting the label to LargeDevice makes its transparent background show LargeDevice
        ' instead of the form.
        Label1.Parent = LargeDevice
        Label1.BackColor = Color.Transparent
        Label1.ForeColor = Color.White
        Label1.Focus()

        Dim ImageColor As Color
        If SpeedButtonLocked Then

            EditSPButton.Image = My.Resources.PencilOff
            EditSPButton.Enabled = False
            DelSPButton.Image = My.Resources.MinusSignOff
            DelSPButton.Enabled = False
            MoveSPButton.Image = My.Resources.MoveButtonOff
            MoveSPButton.Enabled = False
            NewSPButton.Image = My.Resources.PlusSignOff
            NewSPButton.Enabled = False
        Else
            If Not SPClientChoice Then

                ' Edit and delete need at least one button and no connection or AxisScreen shown.
                ' Move needs at least two buttons, because a single button has nothing to swap
                ' with.
                If CInt(SpeedButText(0)) > 0 And Not AxisScreen.Visible And Not ConnFlag Then
                    EditSPButton.Image = My.Resources.PencilOn
                    EditSPButton.Enabled = True
                    DelSPButton.Image = My.Resources.MinusSignOn
                    DelSPButton.Enabled = True
                    If CInt(SpeedButText(0)) > 1 Then
                        MoveSPButton.Image = My.Resources.MoveButtonOn
                        MoveSPButton.Enabled = True
                    Else
                        MoveSPButton.Image = My.Resources.MoveButtonOff
                        MoveSPButton.Enabled = False
                    End If
                Else
                    EditSPButton.Image = My.Resources.PencilOff
                    EditSPButton.Enabled = False
                    DelSPButton.Image = My.Resources.MinusSignOff
                    DelSPButton.Enabled = False
                    MoveSPButton.Image = My.Resources.MoveButtonOff
                    MoveSPButton.Enabled = False
                    ' With no button to select, the selection frame is hidden.
                    SelectPicture.Visible = False
                End If
                ' In the unlocked branch, NewSPButton is only ever switched on, never off.
                If Not AxisScreen.Visible And Not ConnFlag Then
                    NewSPButton.Image = My.Resources.PlusSignOn
                    NewSPButton.Enabled = True
                End If
            Else
                If CInt(SpClientButText(0)) > 0 And Not AxisScreen.Visible And Not ConnFlag Then
                    EditSPButton.Image = My.Resources.PencilOn
                    EditSPButton.Enabled = True
                    DelSPButton.Image = My.Resources.MinusSignOn
                    DelSPButton.Enabled = True
                    If CInt(SpClientButText(0)) > 1 Then
                        MoveSPButton.Image = My.Resources.MoveButtonOn
                        MoveSPButton.Enabled = True
                    Else
                        MoveSPButton.Image = My.Resources.MoveButtonOff
                        MoveSPButton.Enabled = False
                    End If
                Else
                    EditSPButton.Image = My.Resources.PencilOff
                    EditSPButton.Enabled = False
                    DelSPButton.Image = My.Resources.MinusSignOff
                    DelSPButton.Enabled = False
                    MoveSPButton.Image = My.Resources.MoveButtonOff
                    MoveSPButton.Enabled = False
                    SelectPicture.Visible = False
                End If
                If Not AxisScreen.Visible And Not ConnFlag Then
                    NewSPButton.Image = My.Resources.PlusSignOn
                    NewSPButton.Enabled = True
                End If
            End If
        End If
        If Not PinLock Then
            Pin.Image = My.Resources.PinUnlocked
        Else
            Pin.Image = My.Resources.PinLocked
        End If

        ' Forces an immediate repaint so the new images and label colours appear.
        LargeDevice.Refresh()
    End Sub
    Private Sub LargeConsole_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Ctrl As Control

        ' Raised for the whole load and cleared at the end.
        SPStartupFlag = True
        ' Me.Controls lists only the form's direct children, so only those controls forward keys
        ' and hover to the shared handlers.
        For Each Ctrl In Me.Controls

            AddHandler Ctrl.KeyDown, AddressOf AllKeysDown
            AddHandler Ctrl.KeyUp, AddressOf AllKeysUp

            AddHandler Ctrl.MouseHover, AddressOf LargeDevice_MouseHover
        Next


        If Not SPClientChoice Then
            ClientButton.Image = My.Resources.ClientOff
            IntercomButton.Image = My.Resources.IntercomOn

            For i As Integer = 1 To SpeedButText(0)
                MakeButton(i)
            Next
            DispPageInt(False)
            ' More than 20 buttons means more than one page, so the page-down arrow is shown as
            ' active.
            If CInt(SpeedButText(0)) > 20 Then
                PageDown.Image = My.Resources.ArrowDownOn
            End If
        Else

            ClientButton.Image = My.Resources.ClientOn
            IntercomButton.Image = My.Resources.IntercomOff
            For i As Integer = 1 To SpClientButText(0)
                MakeButtonClient(i)
            Next
            DispPageClient(False)
            If CInt(SpClientButText(0)) > 20 Then
                PageDown.Image = My.Resources.ArrowDownOn
            End If
        End If

        ' Converts the page number into the absolute index of that page's first button, for
        ' example page 2 gives (2-1)*20+1 = 21.
        SPButPointer = (Val(PagePointer.Text) - 1) * 20 + 1
        SelectPicture.Left = SPButPicture1.Left - 3
        SelectPicture.Top = SPButPicture1.Top - 3

        SPStartupFlag = False
    End Sub
    Private Sub AllKeysDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim SpbutNr As Integer
        Dim SPRnge As Integer
        Dim devnr As Integer

        ' Converts the absolute pointer into a slot from 1 to 20 on the page: pointer 21 gives
        ' slot 1 and pointer 40 gives slot 20. Slots run four per row across five rows.
        SpbutNr = SPButPointer Mod 20
        If SpbutNr = 0 Then SpbutNr = 20
        If Not SPClientChoice Then
            SPRnge = SpeedButText(0)
        Else
            SPRnge = SpClientButText(0)
        End If

        If e.KeyCode = Keys.Right Then
            ' Stops at the right-hand column (slot divisible by 4) or past the last button. Each
            ' move changes only the frame's Left or Top, since it stays in the same row or column.
            If (SpbutNr Mod 4 = 0) Or (SPButPointer + 1 > SPRnge) Then Exit Sub
            SPButPointer += 1
            SpbutNr += 1
            SelectPicture.Left = Me.Controls("SPButPicture" & Trim(Str(SpbutNr))).Left - 3
        End If


        If e.KeyCode = Keys.Left Then
            If SpbutNr = 1 Or SpbutNr = 5 Or SpbutNr = 9 Or SpbutNr = 13 Or SpbutNr = 17 Then Exit Sub
            SPButPointer -= 1
            SpbutNr -= 1
            SelectPicture.Left = Me.Controls("SPButPicture" & Trim(Str(SpbutNr))).Left - 3
        End If

        If e.KeyCode = Keys.Up Then
            If SpbutNr < 5 Then Exit Sub
            SPButPointer -= 4
            SpbutNr -= 4
            SelectPicture.Top = Me.Controls("SPButPicture" & Trim(Str(SpbutNr))).Top - 3
        End If
        If e.KeyCode = Keys.Down Then
            ' Stops at the bottom row or when four ahead passes the count: with 22 buttons and
            ' pointer 21, Down would reach 25 and is ignored.
            If (SpbutNr > 16) Or (SPButPointer + 4 > SPRnge) Then Exit Sub
            SPButPointer += 4
            SpbutNr += 4
            SelectPicture.Top = Me.Controls("SPButPicture" & Trim(Str(SpbutNr))).Top - 3
        End If
        ' Only in intercom mode when not connected and the button has a device row and sub index.
        ' The device row must pass LocatieStatus at sub-1 and must not be StatusBusy at sub.
        If e.KeyCode = Keys.Enter And Not SPClientChoice Then
            If ConnFlag Then Exit Sub
            If SPintercom(SPButPointer, 0) = -1 Or SPintercom(SPButPointer, 1) = -1 Then Exit Sub
            If LocatieStatus(SPintercom(SPButPointer, 0), SPintercom(SPButPointer, 1) - 1) And Not StatusBusy(SPintercom(SPButPointer, 0), SPintercom(SPButPointer, 1)) Then

                devnr = SPButPointer
                If Not SPintercom(devnr, 0) = -1 And Not SPintercom(devnr, 1) = -1 Then
                    Dim devNum As Integer = SPintercom(devnr, 0)
                    ' Collects IP, TCP port, UDP port and sub index for the connection from that
                    ' device's Config.DataGrid row.
                    SPConnBuffer(0) = Config.DataGrid.Item("LocIP", devNum).Value
                    SPConnBuffer(1) = Config.DataGrid.Item("LocTcpPort", devNum).Value
                    SPConnBuffer(2) = Config.DataGrid.Item("LocUdpPort", devNum).Value
                    SPConnBuffer(3) = Trim(Str(SPintercom(devnr, 1)))

                    Console.DisplayGrid.RowCount = 0
                    Console.DisplayGrid.RowCount = 20
                    Console.DisplayGrid.Visible = True
                    Console.DisplayGrid.Item(0, 0).Value = Config.DataGrid.Item("LocName", devNum).Value + vbNewLine + Config.DataGrid.Item("LocSubName", devNum).Value
                    ' The column is the sub index plus 8, so sub index 2 reads column 10 of the
                    ' device row.
                    Console.DisplayGrid.Item(0, 1).Value = (Config.DataGrid.Item(SPintercom(devnr, 1) + 8, devNum).Value)

                    ' Passes the selected picture control as sender to the Console form's button
                    ' click handler.
                    Console.IconButton4_Click(Me.Controls("SPButPicture" & Trim(Str(SpbutNr))), Nothing)
                End If
            End If

        End If

        ' These forwards run after the Enter block above, so they see ConnFlag as that block left
        ' it. Letters and Space pass through only while connected, and Enter passes through only
        ' while not connected.
        If e.KeyCode = Keys.M And ConnFlag Then Console.Console_KeyDown(sender, New KeyEventArgs(Keys.M))
        If e.KeyCode = Keys.Space And ConnFlag Then Console.Console_KeyDown(sender, New KeyEventArgs(Keys.Space))
        If e.KeyCode = Keys.C And ConnFlag Then Console.Console_KeyDown(sender, New KeyEventArgs(Keys.C))
        If e.KeyCode = Keys.D And ConnFlag Then Console.Console_KeyDown(sender, New KeyEventArgs(Keys.D))
        If e.KeyCode = Keys.Enter And Not ConnFlag Then Console.Console_KeyDown(sender, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub AllKeysUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Key releases are forwarded only while connected, mirroring the key-down forwards for M,
        ' Space, C and D.
        If e.KeyCode = Keys.M And ConnFlag Then Console.Console_KeyUp(sender, New KeyEventArgs(Keys.M))
        If e.KeyCode = Keys.Space And ConnFlag Then Console.Console_KeyUp(sender, New KeyEventArgs(Keys.Space))
        If e.KeyCode = Keys.C And ConnFlag Then Console.Console_KeyUp(sender, New KeyEventArgs(Keys.C))
        If e.KeyCode = Keys.D And ConnFlag Then Console.Console_KeyUp(sender, New KeyEventArgs(Keys.D))

    End Sub


    Private Sub LargeDevice_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LargeDevice.MouseDown
        ' Stores the cursor's offset from the form's top-left in screen coordinates, to drag the
        ' borderless window.
        Xmove = MousePosition.X - Me.Location.X
        Ymove = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub LargeDevice_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LargeDevice.MouseMove

        ' Keeps that offset fixed while the left button is held. With the form at (100,100) and a
        ' press at (150,120), the offset is (50,20), so moving the cursor to (300,200) places the
        ' form at (250,180).
        If e.Button = MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X -= Xmove
            newPoint.Y -= Ymove
            Me.Location = newPoint
        End If

    End Sub

#End Region
End Class

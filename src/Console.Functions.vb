Partial Class Console
    Inherits System.Windows.Forms.Form

#Region "DTMFreceive"

    ''' <summary>
    ''' Translates a Binairy number to a decimal. Error is undefined, so can also be generated.
    ''' </summary>
    ''' <param name="bin">The Binairy number (type string)</param>
    ''' <returns>The decimal number (type string)</returns>
    Private Function BinaryToDec(ByRef bin As String) As String
        'Kan foutgeneren bij een foutief ingegeven binairy
        Dim DecNum As Double = 0.0#
        Dim n As Integer
        For n = 0 To bin.Length - 1
            ' Each character is weighted by 2^n counting from the right, so "1011" gives 8+0+2+1 =
            ' 11. A character other than a digit makes CInt throw, and an empty string returns
            ' "0".
            DecNum += CInt(bin.Chars(bin.Length - 1 - n).ToString()) * (2 ^ n)
        Next n
        Return DecNum.ToString()
    End Function

    ''' <summary>
    ''' Translates a decimal number to a Binairy number
    ''' </summary>
    ''' <param name="Number">The decimal number</param>
    ''' <param name="Lengte">The length of the Binairy number</param>
    ''' <returns>Returns a Binairy string of length 'lengte'</returns>
    Private Function DecToBin(ByVal Number As Integer, ByVal Lengte As Short) As String
        Dim Binairy As String = ""
        Dim i As Object = 1
        ' Doubles i until it passes Number. For 5, i goes 1, 2, 4, 8.
        Do While i <= Number
            i *= 2
        Loop
        ' Walks i back down from that power, giving "0101" for 5. i ends at 0.5, which stops the
        ' loop.
        Do While i >= 1
            If Number >= i Then
                Binairy = Binairy + "1"
                Number = Number - i
            Else
                Binairy = Binairy + "0"
            End If
            i /= 2
        Loop
        ' Val drops the leading zeros from the walk, so "0101" becomes "101" and 0 becomes "0".
        Binairy = Val(Binairy)
        ' Pads on the left to Lengte, so 5 with Lengte 8 gives "00000101". StrDup throws on a
        ' negative count, so Lengte must be at least the bit count.
        Binairy = StrDup(Lengte - Len(Binairy), "0") & Binairy
        Return Binairy
    End Function

#End Region

#Region "Mouse functions"

    ''' <summary>
    ''' A function to wait for 'Msec' miliseconds (with doevents)
    ''' </summary>
    ''' <param name="Msec">The time to wait in miliseconds (type Integer)</param>
    ''' <returns>A nullreturn</returns>
    Public Function WaitDoevents(ByVal Msec As Integer) As Integer
        Dim deTijd As Date = Now
        Dim deTijd2 As Date = deTijd.AddMilliseconds(Msec)
        Try
            ' Keeps pumping messages, so other form events can run before this returns. Msec of
            ' zero or less returns at once, and the function returns 0.
            While deTijd2 > Now
                Application.DoEvents()
            End While
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' A function to wait for 'Msec' miliseconds (without doevents)
    ''' </summary>
    ''' <param name="Msec">The time to wait in miliseconds (type Integer)</param>
    ''' <returns>A nullreturn</returns>
    Public Function WaitNoevents(ByVal Msec As Integer) As Integer
        Dim deTijd As Date = Now
        Dim deTijd2 As Date = deTijd.AddMilliseconds(Msec)
        Try
            ' Spins without pumping messages, so the form does not respond until the time is up.
            While deTijd2 > Now
            End While
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region "Link functions"

    Public Function CheckMouseButtonState() As String
        Dim Buttons As String
        ' Virtual key 1 is the left button and 2 is the right one. The high bit, set while the
        ' button is held, counts as down. The result looks like "L_Down^R_Up", with "^" between
        ' the two buttons.
        If (GetAsyncKeyState(1) And &H8000) = 0 Then
            Buttons = "L_Up"
        Else
            Buttons = "L_Down"
        End If
        If (GetAsyncKeyState(2) And &H8000) = 0 Then
            Buttons = Buttons & "^R_Up"
        Else
            Buttons = Buttons & "^R_Down"
        End If
        Return Buttons
    End Function

    ''' <summary>
    ''' Sets a audiostream (wave) link between Provider and consumer
    ''' </summary>
    ''' <param name="provider">The provider</param>
    ''' <param name="consumer">The consumer</param>
    ''' <remarks>Before a link can be made, it must be created which can be done by
    ''' calling the CreateWaveOutLink</remarks>
    Public Sub SetLink(ByRef provider As VCProX.IvcproProvider, ByRef consumer As VCProX.IvcproConsumer)
        provider.AddConsumer(consumer)
    End Sub

#End Region

#Region "Start codec server"


    Private Function CodecTag() As Integer
        ' The indexes follow the order of the AudioCodec entries. Any other index returns 0.
        If (Config.AudioCodec.SelectedIndex = 0) Then
            Return 1 '0x01 PCM
        ElseIf (Config.AudioCodec.SelectedIndex = 1) Then
            Return 2 '0x02 ADPCM
        ElseIf (Config.AudioCodec.SelectedIndex = 2) Then
            Return 6 '0x06 G711-alaw
        ElseIf (Config.AudioCodec.SelectedIndex = 3) Then
            Return 7 '0x07 G711-ulaw
        ElseIf (Config.AudioCodec.SelectedIndex = 4) Then
            Return 49 '0x31 GSM 06.10
        ElseIf (Config.AudioCodec.SelectedIndex = 5) Then
            Return 85 '0x55 MPEG Layer-3
        End If
    End Function

    ''' <summary>
    ''' Start the audio servertype codec
    ''' Also sets the servertype proto
    ''' </summary>
    Public Sub StartAudioServer()
        ' The device, rate and format are set before Active, so the server starts with them. A
        ' rate text that is not a number throws here, and then the server is not started.
        Config.waveOut.DeviceId = Config.cbOutDevice.SelectedIndex
        Config.codec2.PcmSamplesPerSec = Convert.ToInt32(Config.AudioRate.Text)
        Config.codec2.FormatTag = CodecTag()
        Config.codec2.PcmNumChannels = 1

        ' The server protocol is taken from the position of the selected entry in cbServerProto.
        Config.ipServer.Proto = Config.cbServerProto.SelectedIndex
        Config.ipServer.Port = Config.tbServerPort.Text
        Config.ipServer.Active = True
    End Sub


#End Region

End Class

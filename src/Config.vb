Partial Public Class Config
    ' True while code (not the user) changes PCConfig cells, so the grid's change handling
    ' can ignore those changes.
    Public NoPCGridChange As Boolean

    ''' <summary>
    ''' A function to wait for 'Msec' miliseconds (with doevents), the same wait as the console's.
    ''' </summary>
    Public Function WaitDoevents(ByVal Msec As Integer) As Integer
        Return Console.WaitDoevents(Msec)
    End Function

    ''' <summary>
    ''' True for a dotted IPv4 address of four numbers 0 to 255, e.g. "127.0.0.1".
    ''' </summary>
    Public Function IsIpValid(ByVal IpText As String) As Boolean
        Dim Parts() As String = Split(IpText, ".")

        If Parts.Length <> 4 Then Return False
        For Each Part As String In Parts
            If Not System.Text.RegularExpressions.Regex.IsMatch(Part, "^[0-9]{1,3}$") Then Return False
            If CInt(Part) > 255 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' The playing time of a PCM WAV file in milliseconds (the caller arms a timer with it): the
    ''' size of the "data" chunk divided by the byte rate of the "fmt " chunk.
    ''' </summary>
    Public Function ReadWavParameters(ByVal FileName As String) As Double
        Dim Wav() As Byte = My.Computer.FileSystem.ReadAllBytes(FileName)
        Dim ByteRate As Integer = 0
        Dim Pos As Integer = 12 'Na "RIFF", lengte en "WAVE"

        Do While Pos + 8 <= Wav.Length
            Dim ChunkId As String = System.Text.Encoding.ASCII.GetString(Wav, Pos, 4)
            Dim ChunkSize As Integer = BitConverter.ToInt32(Wav, Pos + 4)
            If ChunkId = "fmt " Then ByteRate = BitConverter.ToInt32(Wav, Pos + 16)
            If ChunkId = "data" Then Return ChunkSize / ByteRate * 1000
            ' Chunks are padded to an even length.
            Pos += 8 + ChunkSize + (ChunkSize And 1)
        Loop
        Return 0
    End Function

    Private Sub DataGrid_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGrid.RowsAdded
        ' A new location row starts with web port 80.
        For RowId As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            DataGrid("LocWebPort", RowId).Value = "80"
        Next
    End Sub

    Private Sub Config_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form hidden, so this instance and its grids survive for
        ' the next opening; the settings are saved each time.
        e.Cancel = True
        Visible = False
        SaveConfiguration()
    End Sub
End Class

''' <summary>
''' Configuratie, locaties, gebruikersbeleid en logboek van het configuratiescherm.
''' Bestanden in de data directory (DataDir):
''' CL_Config.dat  de instellingen van deze PC, daarna PCConfig en UserGrid (FileOpen, Write/Input)
''' CL_Data.dat    DataGrid, IOGrid en CamGrid (FileOpen, Write/Input)
''' CL_Log.dat     het logboek, een regel per melding: datum, tijd, gebruiker, tekst en bron,
'''                gescheiden door een Tab
''' Een grid staat in het bestand als een regel "rijen,kolommen" met daarna een regel per rij.
''' </summary>
Partial Public Class Config

    Private PrintRegels() As String
    Private PrintRegel As Integer

#Region "Configuratie"

    ''' <summary>
    ''' Writes CL_Config.dat and CL_Data.dat with WriteLine, which puts commas between fields.
    ''' OpenConfiguration and OpenData_Click read the fields back one at a time with Input, in
    ''' exactly this order. A field added, removed or moved here must be changed at the same place
    ''' in the reader, or every later value and grid header shifts. Demo mode writes nothing.
    ''' </summary>
    Public Sub SaveConfiguration()
        If DemoMode = True Then Exit Sub
        Dim FN As Integer

        FN = FreeFile()
        FileOpen(FN, DataDir & "CL_Config.dat", OpenMode.Output)
        WriteLine(FN, MainServerIP.Text, MainServerPort.Text, DataServerPort.Text, tbServerPort.Text)
        WriteLine(FN, Keybeep.Value, IntercomVolume.Value, Clientvolume.Value, CallToneVolume.Value, AlarmToneVolume.Value, ClientCallToneVolume.Value, MouseDownDelay.Value, MouseUpDelay.Value)
        ' The Checked values are written as the strings "True" or "False". Lees hands them back as
        ' text, and assigning that text to Checked converts it again.
        WriteLine(FN, Oproeptoon.Text, CInt(CallToneInterval.Value), CStr(CallToneRepeat.Checked), Alarmtoon.Text, CInt(AlarmToneInterval.Value), CStr(AlarmToneRepeat.Checked))
        WriteLine(FN, cbServerProto.SelectedIndex, cbClientProto.SelectedIndex, AudioRate.SelectedIndex, AudioCodec.SelectedIndex)
        ' LastUser & "" turns Nothing into an empty string, so this field is always written.
        ' LogDagen stores the log period as 1, 8, 30 or 0.
        WriteLine(FN, PCLinkCombo.Text, CStr(PrivateActive), CStr(ShowCamBig), CStr(PinLock), LastUser & "", LogDagen())
        ' The grids follow the scalar fields in the same file. PCConfig must come before UserGrid,
        ' the order OpenConfiguration reads them in.
        SaveGrid(FN, PCConfig)
        SaveGrid(FN, UserGrid)
        FileClose(FN)

        FN = FreeFile()
        FileOpen(FN, DataDir & "CL_Data.dat", OpenMode.Output)
        ' The order here is DataGrid, IOGrid, then CamGrid, the same order OpenData_Click reads.
        SaveGrid(FN, DataGrid)
        SaveGrid(FN, IOGrid)
        SaveGrid(FN, CamGrid)
        FileClose(FN)
    End Sub

    ''' <summary>
    ''' Leest de instellingen en het gebruikersbeleid (CL_UPol.dat) terug. Zonder bestand blijven de
    ''' velden zoals ze zijn, dus zonder server adres vraagt Console_Load er een.
    ''' </summary>
    Public Sub OpenConfiguration()
        Dim FN, Dagen, Rij, x, y, Aantal As Integer
        Dim Koppeling As String = ""
        Dim Waarde As String = ""

        ' Nooit meer rijen dan de licentie toestaat
        PCConfig.RowCount = MaxPC
        UserGrid.RowCount = MaxUsers

        ' Without the file, every read is skipped and Koppeling stays empty, so the combo below
        ' falls back to "Geen".
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Config.dat") Then
            FN = FreeFile()
            FileOpen(FN, DataDir & "CL_Config.dat", OpenMode.Input)
            ' Each Lees call takes one field, in SaveConfiguration's order. The text is converted
            ' by each control's property type, so a malformed value throws here.
            MainServerIP.Text = Lees(FN)
            MainServerPort.Text = Lees(FN)
            DataServerPort.Text = Lees(FN)
            tbServerPort.Text = Lees(FN)
            Keybeep.Value = Lees(FN)
            IntercomVolume.Value = Lees(FN)
            Clientvolume.Value = Lees(FN)
            CallToneVolume.Value = Lees(FN)
            AlarmToneVolume.Value = Lees(FN)
            ClientCallToneVolume.Value = Lees(FN)
            MouseDownDelay.Value = Lees(FN)
            MouseUpDelay.Value = Lees(FN)
            Oproeptoon.Text = Lees(FN)
            CallToneInterval.Value = Lees(FN)
            CallToneRepeat.Checked = Lees(FN)
            Alarmtoon.Text = Lees(FN)
            AlarmToneInterval.Value = Lees(FN)
            AlarmToneRepeat.Checked = Lees(FN)
            cbServerProto.SelectedIndex = Lees(FN)
            cbClientProto.SelectedIndex = Lees(FN)
            AudioRate.SelectedIndex = Lees(FN)
            AudioCodec.SelectedIndex = Lees(FN)
            Koppeling = Lees(FN)
            PrivateActive = Lees(FN)
            ShowCamBig = Lees(FN)
            PinLock = Lees(FN)
            LastUser = Lees(FN)
            Dagen = Lees(FN)
            OpenGrid(FN, PCConfig)
            OpenGrid(FN, UserGrid)
            FileClose(FN)

            ' At most one box ends up checked. Any other stored value leaves all four unchecked,
            ' and LogDagen then returns 0.
            CheckDays1.Checked = (Dagen = 1)
            CheckDays8.Checked = (Dagen = 8)
            CheckDays30.Checked = (Dagen = 30)
            CheckDaysNolimit.Checked = (Dagen = 0)
        End If

        ' Index 0 is "Geen" and index i + 1 is PCConfig row i. Rows with no description are still
        ' added as empty items, so the positions stay aligned with the rows.
        PCLinkCombo.Items.Clear()
        PCLinkCombo.Items.Add("Geen")
        For Rij = 0 To PCConfig.RowCount - 1
            PCLinkCombo.Items.Add(PCConfig("PCDescription", Rij).Value & "")
        Next
        If Koppeling = "" Then Koppeling = "Geen"
        ' IndexOf gives -1 when the stored link names no PC in the list, and Math.Max turns that
        ' into 0, which is "Geen".
        PCLinkCombo.SelectedIndex = Math.Max(0, PCLinkCombo.Items.IndexOf(Koppeling))

        If My.Computer.FileSystem.FileExists(DataDir & "CL_UPol.dat") Then
            ' Zoals UserPolicies.SaveTabel het schrijft: de bovengrens, dan per rij twee versleutelde velden
            FN = FreeFile()
            FileOpen(FN, DataDir & "CL_UPol.dat", OpenMode.Input)
            ' Aantal is the upper bound, not a count, so Aantal + 1 rows are read. Rows beyond
            ' UBound(UserArrays) are still read, which keeps the file position right, but they are
            ' discarded.
            Input(FN, Aantal)
            For x = 0 To Aantal
                For y = 0 To 1
                    Input(FN, Waarde)
                    If x <= UBound(UserArrays) Then UserArrays(x, y) = Replace(Decrypt(Waarde), Chr(129), Chr(34))
                Next y
            Next x
            FileClose(FN)
        Else
            ' Nog geen beleid opgeslagen: alleen de beheerder (bit 1) mag alles, zodat hij de
            ' rechten van de andere groepen kan toekennen.
            For x = 0 To UserPolicies.PolicyGrid.RowCount - 1
                UserArrays(x, 0) = UserPolicies.PolicyGrid("FunctionID", x).Value
                UserArrays(x, 1) = "1"
            Next x
        End If
    End Sub

    ''' <summary>
    ''' Leest DataGrid, IOGrid en CamGrid (opgeslagen door SaveConfiguration) en zet elke locatie
    ''' in LocatieBuffer.
    ''' </summary>
    Public Sub OpenData_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim FN, Rij As Integer

        ' OpenGrid keeps this row count when DataGrid has no new-row line, so MaxLocaties caps the
        ' number of locations loaded.
        DataGrid.RowCount = MaxLocaties

        If My.Computer.FileSystem.FileExists(DataDir & "CL_Data.dat") Then
            FN = FreeFile()
            FileOpen(FN, DataDir & "CL_Data.dat", OpenMode.Input)
            OpenGrid(FN, DataGrid)
            OpenGrid(FN, IOGrid)
            OpenGrid(FN, CamGrid)
            FileClose(FN)
        End If

        ' Every row goes to LocatieBuffer even when there is no file, so the buffer always mirrors
        ' the grid's current cells.
        For Rij = 0 To DataGrid.RowCount - 1
            DataChange(Rij)
        Next
    End Sub

    ''' <summary>
    ''' Kopieert een rij van DataGrid naar LocatieBuffer: kolom 0 t/m 8 als tekst, en per post p
    ''' (1 t/m 16) op 9 + 10(p - 1) de naam, op +1 "True" als de post een naam heeft en op +8 de
    ''' camera naam (de CamGrid rij met die omschrijving).
    ''' </summary>
    Public Sub DataChange(ByVal Rij As Integer)
        Dim Kolom, Post, Basis As Integer
        Dim Naam As String

        ' CBool of an empty cell gives False, so index 0 always holds "True" or "False".
        LocatieBuffer(Rij, 0) = CStr(CBool(DataGrid(0, Rij).Value))
        For Kolom = 1 To 8
            LocatieBuffer(Rij, Kolom) = CStr(DataGrid(Kolom, Rij).Value)
        Next
        For Post = 1 To 16
            ' For example, post 3 gives Basis 29, its name comes from grid column 11, and its flag
            ' goes to index 30.
            Basis = 9 + 10 * (Post - 1)
            Naam = CStr(DataGrid(8 + Post, Rij).Value)
            LocatieBuffer(Rij, Basis) = Naam
            LocatieBuffer(Rij, Basis + 1) = CStr(Naam <> "")
            LocatieBuffer(Rij, Basis + 8) = Naam
        Next
    End Sub

    Private Sub DataGrid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGrid.CellValueChanged
        ' While StartUpFlag is set, cell edits do not reach LocatieBuffer. Rows loaded at that
        ' time are copied by OpenData_Click's loop.
        If StartUpFlag = True Then Exit Sub
        ' RowIndex is -1 for the header row, which has no location.
        If e.RowIndex >= 0 Then DataChange(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Matches the IP as exact text but the port as a number through Val, so "080" equals "80". The
    ''' first matching row wins. RecieveTimer_Tick depends on -1 meaning no match.
    ''' </summary>
    Public Function FindLocation(ByVal IP As String, ByVal TcpPort As String) As Integer
        For Rij As Integer = 0 To DataGrid.RowCount - 1
            If CStr(DataGrid("LocIP", Rij).Value) = IP And Val(CStr(DataGrid("LocTcpPort", Rij).Value)) = Val(TcpPort) Then Return Rij
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The text compare is exact and case-sensitive. CStr of an empty cell is "", so an empty name
    ''' matches the first row with no description.
    ''' </summary>
    Public Function FindPCByName(ByVal Naam As String) As Integer
        For Rij As Integer = 0 To PCConfig.RowCount - 1
            If CStr(PCConfig("PCDescription", Rij).Value) = Naam Then Return Rij
        Next
        Return -1
    End Function

    Private Sub SaveGrid(ByVal FN As Integer, ByVal Grid As DataGridView)
        Dim Rijen, Rij, Kolom As Integer
        Dim Waarden(Grid.ColumnCount - 1) As Object

        ' EndEdit commits a cell that is still being edited, so its value is saved too.
        Grid.EndEdit()
        Rijen = Grid.RowCount
        If Grid.AllowUserToAddRows Then Rijen = Rijen - 1 'De lege rij voor een nieuwe regel niet
        ' This header line is what OpenGrid reads first to size its loops.
        WriteLine(FN, Rijen, Grid.ColumnCount)
        For Rij = 0 To Rijen - 1
            For Kolom = 0 To Grid.ColumnCount - 1
                ' Image columns are written as empty fields so every row keeps the same field
                ' count. OpenGrid skips them.
                If TypeOf Grid.Columns(Kolom) Is DataGridViewImageColumn Then
                    Waarden(Kolom) = ""
                Else
                    ' & "" writes an empty cell as "", and OpenGrid turns "" back into Nothing.
                    Waarden(Kolom) = Grid(Kolom, Rij).Value & ""
                End If
            Next
            WriteLine(FN, Waarden)
        Next
    End Sub

    Private Sub OpenGrid(ByVal FN As Integer, ByVal Grid As DataGridView)
        Dim Rijen, Kolommen, Rij, Kolom As Integer
        Dim Waarde As String = ""

        Input(FN, Rijen)
        Input(FN, Kolommen)
        ' Only a grid with a new-row line is rebuilt to the stored row count. When the grid is
        ' smaller, the extra stored rows are still consumed field by field, so the next grid
        ' starts at the right place. For example, 5 stored rows loaded into RowCount 3 skip rows 3
        ' and 4.
        If Grid.AllowUserToAddRows Then
            Grid.Rows.Clear()
            If Rijen > 0 Then Grid.Rows.Add(Rijen)
        End If
        For Rij = 0 To Rijen - 1
            For Kolom = 0 To Kolommen - 1
                Input(FN, Waarde)
                ' Rijen boven de licentiegrens (RowCount) vallen weg. PCActive en StatusNr van
                ' PCConfig zijn de status van de PC's; die bepaalt de server opnieuw.
                If Rij >= Grid.RowCount Or Kolom >= Grid.ColumnCount Then Continue For
                If Grid Is PCConfig And (Kolom = 0 Or Kolom = 7) Then Continue For
                If TypeOf Grid.Columns(Kolom) Is DataGridViewImageColumn Then Continue For
                If TypeOf Grid.Columns(Kolom) Is DataGridViewCheckBoxColumn Then
                    ' Checkbox cells were saved as "True" or "False". Any other text becomes
                    ' False.
                    Grid(Kolom, Rij).Value = (Waarde = "True")
                ElseIf Waarde = "" Then
                    Grid(Kolom, Rij).Value = Nothing
                Else
                    Grid(Kolom, Rij).Value = Waarde
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads one field as text. Reading past the end of the file throws to the caller.
    ''' </summary>
    Private Function Lees(ByVal FN As Integer) As String
        Dim Waarde As String = ""
        Input(FN, Waarde)
        Return Waarde
    End Function

    ''' <summary>
    ''' Codeert de waarden van het beleidsbestand: elk teken wordt vier hexadecimale cijfers van
    ''' zijn code Xor &amp;H5A. Decrypt draait dit om.
    ''' </summary>
    Public Function Encrypt(ByVal Tekst As String) As String
        ' For example, "A" has code &H41, and &H41 Xor &H5A = &H1B, which is padded to "001B". The
        ' output is always four times as long as the input.
        Dim Uit As String = ""
        For i As Integer = 1 To Len(Tekst)
            Uit &= Hex(AscW(Mid(Tekst, i, 1)) Xor &H5A).PadLeft(4, "0"c)
        Next
        Return Uit
    End Function

    Public Function Decrypt(ByVal Tekst As String) As String
        Dim Uit As String = ""
        ' Reads the input in groups of four hex digits, so 1 to 3 trailing characters are ignored.
        ' Decoding "001B" gives &H1B Xor &H5A = &H41, which is "A".
        For i As Integer = 1 To Len(Tekst) - 3 Step 4
            Uit &= ChrW(CInt("&H" & Mid(Tekst, i, 4)) Xor &H5A)
        Next
        Return Uit
    End Function

#End Region

#Region "Logboek"

    Private Function LogBestand() As String
        Return DataDir & "CL_Log.dat"
    End Function

    ''' <summary>
    ''' Het aantal dagen dat het logboek toont (CheckDays); 0 is onbeperkt.
    ''' </summary>
    Private Function LogDagen() As Integer
        ' The first checked box wins. With none of these three checked, 0 (no limit) is returned.
        If CheckDays1.Checked Then Return 1
        If CheckDays8.Checked Then Return 8
        If CheckDays30.Checked Then Return 30
        Return 0
    End Function

    ''' <summary>
    ''' The line appears in LogGrid at once and is queued for the background writer. The queue lock
    ''' is shared with BackgroundLogSave_DoWork.
    ''' </summary>
    Public Sub AddLog(ByVal Tekst As String, ByVal Bron As String)
        Dim Nu As Date = Now
        ' The fields are tab-separated in the order Openlog expects. A tab inside Tekst would add
        ' an extra field.
        Dim Regel As String = Format(Nu, "dd-MM-yyyy") & vbTab & Format(Nu, "HH:mm:ss") & vbTab & CurrentUser & vbTab & Tekst & vbTab & Bron

        LogGrid.Rows.Add(Split(Regel, vbTab))
        SyncLock AddLogQueue
            AddLogQueue.Enqueue(Regel)
        End SyncLock
        ' While the writer is busy, the line waits in the queue and RunWorkerCompleted starts
        ' another run.
        If Not BackgroundLogSave.IsBusy Then BackgroundLogSave.RunWorkerAsync()
    End Sub

    Private Sub BackgroundLogSave_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLogSave.DoWork
        Dim Regels As String = ""
        SyncLock AddLogQueue
            ' The queue is drained into one string under the lock, and the file is appended to
            ' outside the lock, so AddLog is not held up by the disk write.
            Do While AddLogQueue.Count > 0
                Regels &= AddLogQueue.Dequeue() & vbCrLf
            Loop
        End SyncLock
        My.Computer.FileSystem.WriteAllText(LogBestand(), Regels, True)
    End Sub

    Private Sub BackgroundLogSave_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLogSave.RunWorkerCompleted
        ' Regels die binnenkwamen terwijl er geschreven werd
        If AddLogQueue.Count > 0 Then BackgroundLogSave.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Laadt het logboek in LogGrid, alleen de regels van de gekozen periode (CheckDays).
    ''' </summary>
    Public Sub Openlog()
        Dim Dagen As Integer = LogDagen()
        Dim Veld() As String
        ' Waits at most 10 seconds for the writer before reading the file anyway.
        Dim Tot As Date = Now.AddMilliseconds(10000)

        ' Eerst wachten tot de regels van AddLog in het bestand staan
        Do While BackgroundLogSave.IsBusy And Tot > Now
            Application.DoEvents()
        Loop

        LogGrid.Rows.Clear()
        If Not My.Computer.FileSystem.FileExists(LogBestand()) Then Exit Sub
        ' The text after the last CRLF is an empty piece, which the field-count check below skips.
        For Each Regel As String In Split(My.Computer.FileSystem.ReadAllText(LogBestand()), vbCrLf)
            Veld = Split(Regel, vbTab)
            If UBound(Veld) < 4 Then Continue For
            ' For example, with Dagen 8 on the 10th, the cutoff is the 3rd, so lines dated from
            ' the 3rd through the 10th are shown.
            If Dagen > 0 AndAlso Date.ParseExact(Veld(0), "dd-MM-yyyy", Nothing) < Today.AddDays(1 - Dagen) Then Continue For
            LogGrid.Rows.Add(Veld)
        Next
    End Sub

    Private Sub CheckDays_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDays1.CheckedChanged, CheckDays8.CheckedChanged, CheckDays30.CheckedChanged, CheckDaysNolimit.CheckedChanged
        If sender.Tag = "Locked" Then Exit Sub
        ' Only the box that becomes checked reloads, so a change of period loads the log once, not
        ' again for the box being unchecked.
        If sender.Checked = True Then Openlog()
    End Sub

    Private Sub DeleteLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteLog.Click
        If DeleteLog.Tag = "Locked" Then Exit Sub
        If MsgBox("Weet u zeker dat u het logboek wilt wissen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Mededeling") = MsgBoxResult.Yes Then
            LogGrid.Rows.Clear()
            ' The file is emptied, not deleted, so later appends go on writing to it.
            My.Computer.FileSystem.WriteAllText(LogBestand(), "", False)
        End If
    End Sub

    ''' <summary>
    ''' De regels van LogGrid, de velden gescheiden door een Tab.
    ''' </summary>
    Private Function LogTekst() As String
        Dim Tekst As String = ""
        For Rij As Integer = 0 To LogGrid.RowCount - 1
            For Kolom As Integer = 0 To LogGrid.ColumnCount - 1
                ' Puts a tab between columns and a CRLF after the last column. With 5 columns,
                ' each line has 4 tabs.
                Tekst &= LogGrid(Kolom, Rij).Value & IIf(Kolom < LogGrid.ColumnCount - 1, vbTab, vbCrLf)
            Next
        Next
        Return Tekst
    End Function

    Private Sub SaveLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveLog.Click
        If SaveLog.Tag = "Locked" Then Exit Sub
        Dim Dialoog As New SaveFileDialog
        Dialoog.Filter = "Tekstbestanden (*.txt)|*.txt|Alle bestanden (*.*)|*.*"
        Dialoog.FileName = "Logboek " & Format(Now, "dd-MM-yyyy") & ".txt"
        If Dialoog.ShowDialog() = DialogResult.OK Then
            My.Computer.FileSystem.WriteAllText(Dialoog.FileName, LogTekst(), False)
        End If
    End Sub

    Private Sub PrintLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintLog.Click
        If PrintLog.Tag = "Locked" Then Exit Sub
        Dim Document As New Printing.PrintDocument
        ' The trailing CRLF of LogTekst leaves an empty last element, which prints as a blank
        ' line.
        PrintRegels = Split(LogTekst(), vbCrLf)
        PrintRegel = 0
        ' PrintRegel was reset above, so each print job starts at the first line.
        AddHandler Document.PrintPage, AddressOf PrintLogPagina
        Try
            Document.Print()
        Catch ex As Exception
            MsgBox("Het logboek kan niet worden afgedrukt." & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Foutmelding")
        End Try
    End Sub

    Private Sub PrintLogPagina(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim Letter As New Font("Arial", 9)
        Dim Hoogte As Single = Letter.GetHeight(e.Graphics)
        Dim y As Single = e.MarginBounds.Top

        ' Draws lines until the next one would pass the bottom margin. For example, with a height
        ' of 15 and a margin from 100 to 1000, a page holds 60 lines.
        Do While PrintRegel < PrintRegels.Length And y + Hoogte <= e.MarginBounds.Bottom
            ' Each tab becomes three spaces.
            e.Graphics.DrawString(Replace(PrintRegels(PrintRegel), vbTab, "   "), Letter, Brushes.Black, e.MarginBounds.Left, y)
            y += Hoogte
            PrintRegel += 1
        Loop
        ' True makes PrintDocument raise PrintPage again, which continues from PrintRegel on a new
        ' page.
        e.HasMorePages = PrintRegel < PrintRegels.Length
    End Sub

#End Region

#Region "Knoppen"

    Private Sub UserGroups_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UserGroups.Click
        ' A control whose Tag is "Locked" ignores the click.
        If UserGroups.Tag = "Locked" Then Exit Sub
        UserPolicies.Show()
        UserPolicies.BringToFront()
    End Sub

    Private Sub Licenses_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InfoStripButton.Click, LicenseStripButton.Click
        If sender.Tag = "Locked" Then Exit Sub
        Licenses.ShowDialog()
    End Sub

    Private Sub MenuStripExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuStripExit.Click
        If MenuStripExit.Tag = "Locked" Then Exit Sub
        Console.Close()
    End Sub

    ''' <summary>
    ''' Kiest de data directory; Console_Load leest hem bij de volgende start.
    ''' </summary>
    Private Sub DestinationDir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DestinationDir.Click
        If DestinationDir.Tag = "Locked" Then Exit Sub
        Dim Map As New FolderBrowserDialog
        Map.Description = "Kies de data directory"
        If Map.ShowDialog() = DialogResult.OK Then
            Try
                ' A failure is shown to the user and leaves the stored directory unchanged.
                My.Computer.Registry.SetValue(Console.RegistratieSleutel, "DATADIR_CLIENT", Map.SelectedPath)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

#End Region

End Class

Imports BradeRio

''' <summary>
''' The configuration, the user policies, the sign-on and the log (Config.SettingsAndLog.vb, Login).
''' </summary>
Public Class ConfigurationTests

    ''' <summary>Signs on through the Login form's OK button.</summary>
    Private Shared Sub SignOn(ByVal Name As String, ByVal Password As String)
        ' Resets the shared CurrentLicense before the form is filled, so each sign-on in a test
        ' begins from the same empty value.
        CurrentLicense = ""
        Dim L = BradeRio.My.MyProject.Forms.Login
        ' The form is shown first because Button.PerformClick raises Click only when the button
        ' can be selected, and a button on a hidden form cannot.
        L.Show()
        L.Username.Text = Name
        L.Password.Text = Password
        L.OK.PerformClick()
    End Sub

    ''' <summary>
    ''' Fills one row of the user grid, which must already exist. Exactly one of Lic1, Lic2 and Lic3
    ''' becomes True, the one named by Lic; any other string leaves all three False.
    ''' </summary>
    Private Shared Sub SetUser(ByVal Row As Integer, ByVal Name As String, ByVal Password As String, ByVal Lic As String)
        With Cfg().UserGrid
            .Item("UserActive", Row).Value = True
            .Item("UserName", Row).Value = Name
            .Item("Password", Row).Value = Password
            .Item("Lic1", Row).Value = (Lic = "Lic1")
            .Item("Lic2", Row).Value = (Lic = "Lic2")
            .Item("Lic3", Row).Value = (Lic = "Lic3")
        End With
    End Sub

    <Fact>
    Sub NoServerIPRefusesBadAddressOrPortAndSavesAGoodOne()
        Ui.Run(Sub()
                   Dim Dir = Ui.NewDataDir()
                   ' DemoSignOnWritesNothing shows that demo mode writes no files, so a test that
                   ' expects CL_Config.dat turns demo mode off first.
                   DemoMode = False
                   Dim D = BradeRio.My.MyProject.Forms.NoServerIP
                   D.Show()
                   ' The dialog replaces the preset "Fault" with "" only when it accepts the
                   ' input. Tag is checked only after both refused clicks, so that one assert
                   ' covers the 999 octet and port 0.
                   D.Tag = "Fault"
                   D.IPTxt.Text = "999.1.1.1"
                   D.PortTxt.Text = "5000"
                   D.ClientPort.Text = "5100"
                   D.OKButton.PerformClick()
                   D.IPTxt.Text = "127.0.0.1"
                   D.PortTxt.Text = "0"
                   D.OKButton.PerformClick()
                   Assert.Equal("Fault", D.Tag)
                   D.PortTxt.Text = "5000"
                   D.OKButton.PerformClick()
                   Assert.Equal("", D.Tag)
                   ' The three values are checked on the configuration form as well as in the
                   ' dialog. Dir is joined to the file name with no separator, so NewDataDir
                   ' returns a path that ends in one.
                   Assert.Equal({"127.0.0.1", "5000", "5100"}, {Cfg().MainServerIP.Text, Cfg().MainServerPort.Text, Cfg().DataServerPort.Text})
                   Assert.True(File.Exists(Dir & "CL_Config.dat"))
               End Sub)
    End Sub

    <Fact>
    Sub LocationTypedIntoTheGridSurvivesSaveAndOpen()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Ui.NewDataDir()
                   DemoMode = False
                   StartUpFlag = False
                   C.DataGrid.Rows.Clear()
                   ' Gives the grid MaxLocaties rows, so row 2 exists to be typed into.
                   C.DataGrid.RowCount = MaxLocaties
                   C.MainServerIP.Text = "127.0.0.1"
                   C.DataGrid("LocActive", 2).Value = True
                   C.DataGrid("LocName", 2).Value = "Hal"
                   C.DataGrid("LocIP", 2).Value = "127.0.0.1"
                   C.DataGrid("LocTcpPort", 2).Value = "5000"
                   C.DataGrid("LocPost1", 2).Value = "Poort"
                   Assert.Equal("Poort", LocatieBuffer(2, 9)) 'the edit itself runs DataChange
                   C.CamGrid.Rows.Clear()
                   C.CamGrid.Rows.Add(True, "Poort", "127.0.0.1", "80", "", "")
                   C.SaveConfiguration()

                   C.MainServerIP.Text = ""
                   C.DataGrid.Rows.Clear()
                   C.CamGrid.Rows.Clear()
                   ' With the buffer and grids emptied, every value asserted below must come back
                   ' from the saved file through OpenConfiguration and OpenData_Click.
                   Array.Clear(LocatieBuffer, 0, LocatieBuffer.Length)
                   C.OpenConfiguration()
                   ' The click handler is called directly with Nothing for sender and arguments.
                   C.OpenData_Click(Nothing, Nothing)

                   Assert.Equal("127.0.0.1", C.MainServerIP.Text)
                   Assert.Equal(2, C.FindLocation("127.0.0.1", "5000"))
                   Assert.Equal("Poort", C.CamGrid("CamDescription", 0).Value)
                   ' The buffer holds strings, so the Boolean True written to the grid comes back
                   ' as "True".
                   Assert.Equal({"True", "Hal", "True", "Poort"}, {LocatieBuffer(2, 0), LocatieBuffer(2, 1), LocatieBuffer(2, 10), LocatieBuffer(2, 17)})
               End Sub)
    End Sub

    <Fact>
    Sub EmptyDataFolderLeavesNoServerAndGivesTheAdministratorEveryRight()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Ui.NewDataDir()
                   C.MainServerIP.Text = ""
                   C.MainServerPort.Text = ""
                   BradeRio.My.MyProject.Forms.UserPolicies.PolicyGrid.RowCount = 1
                   BradeRio.My.MyProject.Forms.UserPolicies.PolicyGrid("FunctionID", 0).Value = "DeleteLog"
                   ' Cleared so the "1" asserted below can only have been set by opening the empty
                   ' folder.
                   UserArrays(0, 1) = ""
                   C.OpenConfiguration()
                   C.OpenData_Click(Nothing, Nothing)
                   Assert.Equal("", C.MainServerIP.Text & C.MainServerPort.Text)
                   Assert.Equal("1", UserArrays(0, 1))
               End Sub)
    End Sub

    <Fact>
    Sub OpenConfigurationKeepsTheUserLimit()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Ui.NewDataDir()
                   DemoMode = False
                   ' Two rows past the limit are saved. After OpenConfiguration the grid holds
                   ' exactly MaxUsers rows.
                   C.UserGrid.RowCount = CInt(MaxUsers) + 2
                   C.SaveConfiguration()
                   C.OpenConfiguration()
                   Assert.Equal(CInt(MaxUsers), C.UserGrid.RowCount)
               End Sub)
    End Sub

    <Fact>
    Sub SavedPolicyIsReadBackByOpenConfiguration()
        Ui.Run(Sub()
                   Ui.NewDataDir()
                   DemoMode = False
                   ' The doubled quotes give a value with real quote characters in it. SaveTabel
                   ' and OpenConfiguration must carry them through unchanged.
                   UserArrays(3, 0) = "Locatie ""naam"""
                   UserArrays(3, 1) = "5"
                   BradeRio.My.MyProject.Forms.UserPolicies.SaveTabel()
                   UserArrays(3, 0) = ""
                   UserArrays(3, 1) = ""
                   Cfg().OpenConfiguration()
                   Assert.Equal("Locatie ""naam""", UserArrays(3, 0))
                   Assert.Equal("5", UserArrays(3, 1))
               End Sub)
    End Sub

    <Fact>
    Sub SignOnAppliesTheRolePolicyAndSavesLastUser()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Ui.NewDataDir()
                   DemoMode = False
                   C.UserGrid.RowCount = MaxUsers
                   SetUser(0, "Admin", "123456", "Lic1")
                   SetUser(1, "Jan", "geheim", "Lic3")
                   ' One policy row for the LocName column, marked "1" in UserArrays row 0. The
                   ' Lic3 user then gets a read-only column and the Lic1 user an editable one.
                   BradeRio.My.MyProject.Forms.UserPolicies.PolicyGrid.RowCount = 1
                   BradeRio.My.MyProject.Forms.UserPolicies.PolicyGrid("FunctionID", 0).Value = "LocName"
                   UserArrays(0, 1) = "1" 'administrator only

                   SignOn("Jan", "geheim")
                   Assert.True(C.DataGrid.Columns("LocName").ReadOnly)
                   SignOn("Admin", "123456")
                   Assert.False(C.DataGrid.Columns("LocName").ReadOnly)

                   ' The service name with the reversed time is no account: it neither signs on
                   ' nor, on the long press of the logo, resets the server.
                   Dim Refused = False
                   ' Answers the "Mededeling" window with OK so its modal call returns. Refused
                   ' records that it appeared.
                   NavigationTests.WhenShown(Function(f) f.Text = "Mededeling",
                                             Sub(f)
                                                 Refused = True
                                                 f.DialogResult = DialogResult.OK
                                             End Sub)
                   ' The password is the current time as HHmm, reversed: at 14:37 Format gives
                   ' "1437" and StrReverse gives "7341".
                   SignOn("TALNODEX", StrReverse(Format(Now, "HHmm")))
                   Assert.True(Refused)
                   ResetServer = False
                   ' Calls Timer's protected OnTick on the Login timer through reflection, as one
                   ' tick of that timer would.
                   GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(BradeRio.My.MyProject.Forms.Login.Timer1, {EventArgs.Empty})
                   Assert.False(ResetServer)

                   ' LastUser is cleared, so the "Admin" read back by OpenConfiguration was saved
                   ' by the last accepted sign-on; the refused service name did not replace it.
                   LastUser = ""
                   C.OpenConfiguration()
                   Assert.Equal("Admin", LastUser)
               End Sub)
    End Sub

    <Fact>
    Sub UserGroupsOpensThePoliciesWithoutHoldingTheOtherWindows()
        Ui.Run(Sub()
                   Dim P = BradeRio.My.MyProject.Forms.UserPolicies
                   Cfg().UserGrid.RowCount = MaxUsers
                   Cfg().UserGroups.Tag = ""
                   ' Only a modal dialog is still open here; it is closed so the click returns.
                   NavigationTests.WhenShown(Function(f) f Is P, Sub(f) f.Close())
                   ' Raises the button's OnClick as a user click would. The click only returns
                   ' once the WhenShown handler has closed the policies window.
                   ConversationTests.Raise(Cfg().UserGroups, "OnClick", EventArgs.Empty)
                   Assert.True(P.Visible)
                   P.Close()
                   Assert.False(P.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub DemoSignOnWritesNothing()
        Ui.Run(Sub()
                   Dim Dir = Ui.NewDataDir()
                   DemoMode = False
                   Cfg().UserGrid.RowCount = MaxUsers
                   ' A full name is set first, so the assert below shows the DEMO sign-on replaced
                   ' it.
                   CurrentUserFullName = "Jan de Vries"
                   Try
                       SignOn("DEMO", "DEMO")
                       Assert.True(DemoMode)
                       Assert.Equal("DEMO", CurrentUserFullName)
                       Assert.Empty(Directory.GetFiles(Dir))
                   Finally
                       ' Finally puts demo mode back even when an assert fails, so later tests do
                       ' not run in demo mode.
                       DemoMode = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Sub LogLineFromAddLogIsFoundAfterOpenlog()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Ui.NewDataDir()
                   ' With no day limit, the line just written is listed whatever its date.
                   C.CheckDaysNolimit.Checked = True
                   C.AddLog("Testregel", "Bron")
                   C.Openlog()
                   ' Collects LogText from every row, because the new line is not assumed to be in
                   ' any particular row.
                   Assert.Contains("Testregel", Enumerable.Range(0, C.LogGrid.RowCount).Select(Function(r) CStr(C.LogGrid("LogText", r).Value)))
               End Sub)
    End Sub

    <Fact>
    Sub OpenlogShowsOnlyTheChosenPeriod()
        Ui.Run(Sub()
                   Dim C = Cfg()
                   Dim Dir = Ui.NewDataDir()
                   ' One log line with five tab-separated fields, ending in CRLF and dated in
                   ' 2000. It falls outside the CheckDays8 period but is listed once there is no
                   ' limit.
                   File.WriteAllText(Dir & "CL_Log.dat", "01-01-2000" & vbTab & "10:00:00" & vbTab & "Admin" & vbTab & "Oud" & vbTab & "N.V.T." & vbCrLf)
                   C.CheckDays8.Checked = True
                   C.Openlog()
                   Assert.Equal(0, C.LogGrid.RowCount)
                   C.CheckDaysNolimit.Checked = True
                   C.Openlog()
                   Assert.Equal(1, C.LogGrid.RowCount)
               End Sub)
    End Sub

End Class

''' <summary>
''' Signs a user in by checking the typed name and password against the rows of Config.UserGrid,
''' then a service account whose password is kept in the registry, then a fixed DEMO account. On
''' success it sets the shared CurrentUser, CurrentUserFullName and CurrentLicense, unlocks Config's
''' tabs and user label, saves the configuration and closes. Success is judged only by
''' CurrentLicense starting with "Lic", so each path must set it before that check. Holding down
''' PictureBox1 until Timer1 ticks checks the same credentials and, for a Lic1 or service user,
''' fills NoServerIP from Config's server fields, sets ResetServer and closes.
''' </summary>
Public Class Login

    Private Attempts As Integer = 0
    ''' <summary>
    ''' Set when the form is activated with Tag "NotFirst"; after that, pressing PictureBox1 no
    ''' longer starts Timer1.
    ''' </summary>
    Private NoTimer As Boolean = False

    ''' <summary>
    ''' True for the service login: its name with the password kept under the program's registry
    ''' key. Without that password the service login is off.
    ''' </summary>
    Private Function ServiceLogin() As Boolean
        ' A missing value gives the default "", which the <> "" test below treats as the service
        ' login being off.
        Dim ServicePassword As String = My.Computer.Registry.GetValue(Console.RegistratieSleutel, "SERVICE_PASSWORD", "")
        ' The name is compared case-insensitively, but the password must match exactly, unlike the
        ' grid passwords, which are upper-cased on both sides.
        Return UCase(Username.Text) = "TALNODEX" AndAlso ServicePassword <> "" AndAlso Password.Text = ServicePassword
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        If Username.Text = "" Then
            MsgBox("gebruikersnaam niet ingevoerd.", MsgBoxStyle.OkOnly, "Mededeling")
            If Username.Text = "" Then Username.Focus()
            Username.Focus()
        Else
            ' Rows are scanned in order, and the first row whose name and password both match
            ' decides the result. A mismatch jumps to Volgende to try the next row.
            For I As Integer = 0 To Config.UserGrid.RowCount - 1
                If UCase(Username.Text) <> UCase(Config.UserGrid.Item("UserName", I).Value) Then
                    GoTo Volgende
                Else
                    If UCase(Password.Text) <> UCase(CStr(Config.UserGrid.Item("Password", I).Value)) Then
                        GoTo Volgende
                    Else
                        ' A matching but deactivated account clears both fields and returns
                        ' without changing CurrentLicense.
                        If Config.UserGrid.Item("UserActive", I).Value = False Then
                            MsgBox("Gebruikersaccount is gedeactiveerd." & vbNewLine & "Neem contact op met systeembeheer om de gebruikersaccount te activeren", MsgBoxStyle.OkOnly, "Mededeling")
                            Username.Text = ""
                            Password.Text = ""
                            Username.Focus()
                            Exit Sub
                        Else
                            CurrentUser = Config.UserGrid.Item("UserName", I).Value

                            ' When several license columns are True, the last one wins: Lic1 and
                            ' Lic3 both True gives "Lic3". When none is True, CurrentLicense keeps
                            ' whatever value it had before.
                            If Config.UserGrid.Item("Lic1", I).Value = True Then CurrentLicense = "Lic1"
                            If Config.UserGrid.Item("Lic2", I).Value = True Then CurrentLicense = "Lic2"
                            If Config.UserGrid.Item("Lic3", I).Value = True Then CurrentLicense = "Lic3"

                            Config.MenuStripLogout.Enabled = True
                            ' With FullName "Jan" and user "JB", the label reads "Jan  (JB)".
                            If Config.UserGrid.Item("FullName", I).Value <> Nothing Then
                                Config.UserTxt.Text = Config.UserGrid.Item("FullName", I).Value + "  (" + CurrentUser + ")"
                                CurrentUserFullName = Config.UserGrid.Item("FullName", I).Value
                            Else
                                Config.UserTxt.Text = CurrentUser
                                CurrentUserFullName = CurrentUser
                            End If
                            ' Right-aligns UserTxt 20 px from the form's right edge and places
                            ' Label1 79 px to its left.
                            Config.UserTxt.Left = Config.Width - Config.UserTxt.Width - 20
                            Config.Label1.Left = Config.UserTxt.Left - 79
                            Config.UserTxt.Visible = True
                            Config.Label1.Visible = True
                            Exit For
                        End If
                    End If
                End If
Volgende:
            Next
            ' The service and DEMO checks run even after a grid row matched, so they can overwrite
            ' CurrentUser and CurrentLicense.
            If ServiceLogin() Then
                CurrentUser = "TALNODEX"
                CurrentLicense = "Lic4"

                Config.MenuStripLogout.Enabled = True
                Config.UserTxt.Text = CurrentUser
                Config.UserTxt.Left = Config.Width - Config.UserTxt.Width - 20
                Config.Label1.Left = Config.UserTxt.Left - 79
                Config.UserTxt.Visible = True
                Config.Label1.Visible = True
            End If

            ' DEMO/DEMO is accepted in any letter case, with no grid row needed, and it also turns
            ' on DemoMode.
            If (UCase(Username.Text) = "DEMO") And (UCase(Password.Text) = "DEMO") Then
                CurrentUser = "DEMO"
                CurrentUserFullName = CurrentUser
                CurrentLicense = "Lic1"

                Config.MenuStripLogout.Enabled = True
                Config.UserTxt.Text = CurrentUser
                Config.UserTxt.Left = Config.Width - Config.UserTxt.Width - 20
                Config.Label1.Left = Config.UserTxt.Left - 79
                Config.UserTxt.Visible = True
                Config.Label1.Visible = True

                DemoMode = True
            End If


            ' This prefix test is the only failure gate. "Cancel" or an unset license fails it,
            ' while any "LicN" passes.
            If Not Strings.Left(CurrentLicense, 3) = "Lic" Then
                MsgBox("Gebruiker kan niet aangemeld worden, controleer de aanmeldgegevens", MsgBoxStyle.OkOnly, "Mededeling")
                Exit Sub
            End If

            Config.Tabbladen.Enabled = True

            ' Audio rate and codec stay editable only for Lic1 and Lic4 users.
            If CurrentLicense = "Lic1" Or CurrentLicense = "Lic4" Then
                Config.AudioRate.Enabled = True
                Config.AudioCodec.Enabled = True
            Else
                Config.AudioRate.Enabled = False
                Config.AudioCodec.Enabled = False
            End If

            UserArray.CheckPolicy()

            ' Stores the name as typed, not as cased in the grid. Login_Load prefills Username
            ' with it next time.
            LastUser = Username.Text
            Config.SaveConfiguration()
            Me.Close()
        End If

    End Sub

    Private Sub Login_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SplashScreen.Visible = True Then
            SplashScreen.Dispose()
        End If
        ' Once NoTimer is set it is never cleared, so clearing Tag below does not turn the hidden
        ' timer back on.
        If Me.Tag = "NotFirst" Then
            NoTimer = True
        End If
        Me.Tag = ""
    End Sub

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Username.Text = LastUser
        Password.Text = ""
    End Sub

    Private Sub Login_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Username.Focus()
    End Sub

    Private Sub Username_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Username.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            Password.Focus()
        End If
    End Sub

    Private Sub Password_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Password.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            ' OK_Click never reads its EventArgs, so passing Nothing is harmless there.
            OK_Click(sender, Nothing)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Tag = ""
        ' "Cancel" fails the "Lic" prefix test, so no login counts as done.
        CurrentLicense = "Cancel"
        Console.Enabled = True
        Console.Close()
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Timer1 only ticks if the mouse stays down for its whole interval, because MouseUp stops
        ' it first.
        If NoTimer = False Then Timer1.Enabled = True
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer at once makes each press fire at most one tick.
        Timer1.Enabled = False
        ' Matches rows the same way as OK_Click. Here a deactivated account returns silently, and
        ' only a Lic1 row acts.
        For I As Integer = 0 To Config.UserGrid.RowCount - 1
            If UCase(Username.Text) <> UCase(Config.UserGrid.Item("UserName", I).Value) Then
                GoTo Volgende
            Else
                If UCase(Password.Text) <> UCase(Config.UserGrid.Item("Password", I).Value) Then
                    GoTo Volgende
                Else
                    If Config.UserGrid.Item("UserActive", I).Value = False Then
                        Exit Sub
                    Else
                        If Config.UserGrid.Item("Lic1", I).Value = True Then
                            NoServerIP.IPTxt.Text = Config.MainServerIP.Text
                            NoServerIP.PortTxt.Text = Config.MainServerPort.Text
                            NoServerIP.ClientPort.Text = Config.DataServerPort.Text

                            ResetServer = True
                            Me.Close()
                        End If
                    End If
                End If
            End If
Volgende:
        Next
        ' The service login is checked even when no grid row matched.
        If ServiceLogin() Then
            NoServerIP.IPTxt.Text = Config.MainServerIP.Text
            NoServerIP.PortTxt.Text = Config.MainServerPort.Text
            NoServerIP.ClientPort.Text = Config.DataServerPort.Text

            ResetServer = True
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' Shows the current user, PC and location limits when the form loads; on upgrade it takes the
''' entered key, unpacks new limits from the integer Result and saves the key to the registry.
''' </summary>
Public Class Licenses
    Dim Result As Integer
    Private Sub Licenses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UpgradeTextBox.Text = ""
        UserLabel2.Text = ": " + MaxUsers.ToString
        PCLabel2.Text = ": " + MaxPC.ToString
        LocLabel2.Text = ": " + MaxLocaties.ToString

    End Sub

    Private Sub InfoOK_Click(sender As System.Object, e As System.EventArgs) Handles InfoOK.Click
        Me.Close()

    End Sub

    Private Sub UpgradeCancel_Click(sender As System.Object, e As System.EventArgs) Handles UpgradeCancel.Click
        UpgradeTextBox.Text = ""
        Me.Close()

    End Sub

    Private Sub UpgradeButton_Click(sender As System.Object, e As System.EventArgs) Handles UpgradeButton.Click
        LicentieSleutel = UpgradeTextBox.Text
        Dim Waarde As Integer = Result
        ' Result packs three limits: bits 0–4 times ten give locations, bits 5–9 give PCs, and the
        ' higher bits give users; for example, 1100 gives 120 locations, 2 PCs and 1 user.
        MaxLocaties = (Waarde And 31) * 10
        Waarde = Result
        Waarde = Waarde >> 5
        MaxPC = Waarde And 31
        Waarde = Waarde >> 5
        MaxUsers = Waarde
        UpgradeTextBox.Text = ""
        ' If this registry write throws, the form stays open, but the limits above have already
        ' changed.
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SOLTANOR\Registration", "LIC", LicentieSleutel)
        Me.Close()
    End Sub


End Class

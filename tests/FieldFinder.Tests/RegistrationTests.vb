''' <summary>
''' The registration window that the program starts with, and the installer's Committed step.
''' </summary>
Public Class RegistrationTests

    Private Shared Function RootKey() As Microsoft.Win32.RegistryKey
        Return RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Root, "")
    End Function

    Private Shared Sub CloseMainWindows()
        For Each main As Form In Application.OpenForms.OfType(Of mdiMain)().ToList()
            main.Close()
        Next
    End Sub

    <Fact>
    Public Sub FirstStartOffersTheTrialAndOkOpensTheMainWindow()
        ClearRegistry()
        Using frm As New frmRegistration
            frm.Show()
            ' The trial starts at one reading of Now and is counted from another, so the first
            ' start shows 31 days, or 30 when the clock ticked between the two.
            Dim days As String = Text.RegularExpressions.Regex.Match(frm.lblDayRemain.Text, "^(30|31) day\(s\) remain\.$").Groups(1).Value
            Assert.NotEmpty(days)
            Assert.True(frm.rbTrial.Checked)

            Control(Of Button)(frm, "btnOK").PerformClick()

            Assert.Contains(Application.OpenForms.OfType(Of mdiMain)(), Function(main) main.Visible)
            Assert.Equal("Trial version " & days & " day(s) remained.", ApplicationSettings.RegistrationState)
        End Using
        CloseMainWindows()
    End Sub

    <Fact>
    Public Sub SerialNotMadeForTheNameWritesNothing()
        ClearRegistry()
        Using frm As New frmRegistration
            frm.Show()
            Dim trialStart As Object = RootKey().GetValue("rej")
            frm.rbFull.Checked = True
            frm.txtName.Text = "Someone"
            frm.txtSerial.Text = "ABCD-EFGH-IJKL-MNOP"

            Assert.ThrowsAny(Of Exception)(Sub() Control(Of Button)(frm, "btnOK").PerformClick())

            Assert.Equal(trialStart, RootKey().GetValue("rej"))
            Assert.Null(RootKey().GetValue("rejName"))
            Assert.Empty(Application.OpenForms.OfType(Of mdiMain)())
        End Using
    End Sub

    <Fact>
    Public Sub ExpiredTrialLeavesOnlySerialEntry()
        ClearRegistry()
        Dim eH As New EncryptionHandler
        RootKey().SetValue("rej", eH.Encrypt(Today.AddDays(-40).ToString("yyyy-MM-dd")))
        Using frm As New frmRegistration
            frm.Show()
            Assert.False(frm.rbTrial.Enabled)
            Assert.True(frm.rbFull.Checked)
            Assert.True(frm.txtSerial.Enabled)
        End Using
        ' The expiry is remembered, so a later start offers no trial either.
        Using frm As New frmRegistration
            frm.Show()
            Assert.False(frm.rbTrial.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InstallerCommitClearsTheRegistrationValue()
        ClearRegistry()
        RootKey().SetValue("rej", "something")
        Using installer As New ProjectInstaller
            ' As installutil.exe runs it after Install and Commit.
            CallPrivate(installer, "OnCommitted", New Hashtable())
        End Using
        Assert.Equal("", RootKey().GetValue("rej"))
    End Sub

End Class

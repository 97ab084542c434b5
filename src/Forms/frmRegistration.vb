Imports Microsoft.Win32
Imports FieldFinder.BusinessLogic

Namespace Forms
''' <summary>
''' Form that decides at startup whether the application runs registered or as a trial, or must be
''' registered first. It keeps that state in values under the root registry key.
''' </summary>
Public Class frmRegistration

    ''' <summary>
    ''' Opened in Load and shared with the button handlers. btnOK closes it after storing a serial.
    ''' </summary>
    Dim regKey As RegistryKey
    ''' <summary>
    ''' Days left in the 31-day trial. Computed in Load and checked again in btnOK before a trial
    ''' start.
    ''' </summary>
    Private iDayCount As Integer

    Private Sub frmRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        regKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Root, "")

        Dim eH As New EncryptionHandler
        ' The "rej" value holds either the text "Serial Entered." once registered, or the
        ' encrypted trial start date in yyyy-MM-dd form.
        Dim sKey As String = eH.Decrypt(CType(regKey.GetValue("rej"), String))

        Dim dtFrom As Object = Nothing
        If sKey <> "Serial Entered." Then
            ' When "vld" exists the trial has been marked expired, so only full registration is
            ' offered.
            If regKey.GetValue("vld") IsNot Nothing Then
                rbTrial.Enabled = False
                rbFull.Enabled = True
                rbFull.Checked = True
            Else
                ' A stored start date is parsed by fixed positions: year from characters 0–3,
                ' month from 5–6 and day from 8–9.
                If sKey.Length = 10 AndAlso sKey.Contains("-") Then
                    dtFrom = New Date(CInt(sKey.Substring(0, 4)), CInt(sKey.Substring(5, 2)), CInt(sKey.Substring(8, 2)), 0, 0, 0)
                Else
                    ' On first run, today is saved as the trial start, encrypted, in the same
                    ' yyyy-MM-dd layout that is parsed above.
                    regKey.SetValue("rej", eH.Encrypt(Now.Year.ToString("00") & "-" & Now.Month.ToString("00") & "-" & Now.Day.ToString("00")))
                    dtFrom = Now
                End If
            End If
            ' The trial ends 31 days after the start. For example, a start 10 days ago leaves 21
            ' days.
            Dim dtTo As Date = DateAdd(DateInterval.Day, 31, CDate(dtFrom))
            iDayCount = CInt(DateDiff(DateInterval.Day, Now, dtTo))

            lblDayRemain.Text = iDayCount.ToString & " day(s) remain."
            ' At zero or fewer days, "vld" is written, so later starts go straight to full
            ' registration.
            If iDayCount <= 0 Then
                InvalidAction()
                rbTrial.Enabled = False
                rbFull.Enabled = True
                rbFull.Checked = True
            End If
        Else
            ApplicationSettings.RegistrationState = "Registered."
            mdiMain.Show()
            Me.Close()
        End If
    End Sub

    Private Sub InvalidAction()
        regKey.SetValue("vld", "A12D")
    End Sub

    Private Sub llSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSite.LinkClicked
        Process.Start(llSite.Text)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Application.Exit()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The count of empty submissions persists across clicks because it is Static. The third
        ' empty submission exits the application.
        Static iCounter As Integer = 0
        If rbFull.Checked Then
            If String.IsNullOrEmpty(txtName.Text.Trim) OrElse String.IsNullOrEmpty(txtSerial.Text) Then
                MsgBox("Please enter the serial number.", MsgBoxStyle.Critical, "Error")
                iCounter += 1
                If iCounter = 3 Then
                    Application.Exit()
                Else

                End If
            Else
                Dim eH As New EncryptionHandler
                ' The serial is decrypted with a key built from the entered name. The result is
                ' re-encrypted into "rej", which only Load reads, so a restart is needed.
                Dim sDecryptedKey As String = eH.DecryptByKey(txtName.Text & "123", eH.ParseKey(txtSerial.Text))
                Dim sEncryptedKey As String = eH.Encrypt(sDecryptedKey)
                regKey.SetValue("rej", sEncryptedKey)
                regKey.SetValue("rejName", txtName.Text)
                MsgBox("In order to validate your serial you need to restart the application", MsgBoxStyle.Information, "Information")
                eH.Close()
                regKey.Close()
            End If
        ElseIf rbTrial.Checked Then
            ' A trial cannot start once no days remain.
            If iDayCount > 0 Then
                ApplicationSettings.RegistrationState = "Trial version " & iDayCount.ToString & " day(s) remained."
                mdiMain.Show()
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name and serial fields can only be edited while full registration is selected.
    ''' </summary>
    Private Sub rbFull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFull.CheckedChanged
        txtName.Enabled = rbFull.Checked
        txtSerial.Enabled = rbFull.Checked
    End Sub
End Class
End Namespace

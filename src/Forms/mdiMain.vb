Imports System.Windows.Forms
Imports System.Deployment.Application
Imports FieldFinder.BusinessLogic

Namespace Forms

    Partial Public Class mdiMain

        Private DefaultConnectionString As String = String.Empty

#Region "Members"

        Private m_ChildFormNumber As Integer
        Private WithEvents m_MdiClient As MdiClient

#End Region

#Region "Menu Handlers"

        Private Sub mnuFileNewConnection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileNewConnection.Click, tsbFileNewConnection.Click
            Dim oForm As New frmNavigator

            oForm.MdiParent = Me
            oForm.ConnectionString = DefaultConnectionString
            m_ChildFormNumber += 1

            oForm.Show()
        End Sub

        Private Sub mnuFileNewEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileNewEditor.Click, tsbFileNewEditor.Click
            Dim oForm As New frmEditor

            oForm.MdiParent = Me
            m_ChildFormNumber += 1

            oForm.Show()

        End Sub

        Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click
            Me.Close()
        End Sub

        Private Sub mnuViewToolbar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewToolbar.Click
            ' CheckOnClick flips Checked before Click is raised, so the toolbar follows the new
            ' check state.
            ToolStrip.Visible = mnuViewToolbar.Checked
        End Sub

        Private Sub mnuViewStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewStatusBar.Click
            StatusStrip.Visible = mnuViewStatusBar.Checked
        End Sub

        Private Sub mnuToolsClearHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolsClearHistory.Click, tsbToolsClearHistory.Click

            ' DefaultButton2 makes No the default answer.
            If MsgBox("This process will clear all the connection strings and user settings from the system." & vbNewLine & "Are you sure you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning!") = MsgBoxResult.Yes Then
                ClearHistory()
            Else

            End If

        End Sub

        Private Sub mnuToolsOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolsOptions.Click, tsbToolsOptions.Click
            Dim oForm As New frmOptions

            With oForm
                .txtCompany.Text = SettingManager.CurrentOptions.Company
                .txtUsername.Text = SettingManager.CurrentOptions.Username
                ' The stored options are replaced only when the dialog returns OK.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim oNewOptions As New SettingManager.Options
                    oNewOptions.Username = .txtUsername.Text
                    oNewOptions.Company = .txtCompany.Text
                    SettingManager.CurrentOptions = oNewOptions
                End If
            End With
            oForm.Dispose()

        End Sub

        Private Sub mnuToolsConnectionStrings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolsConnectionStrings.Click
            Dim oForm As New frmConnectionStringMaintenance

            oForm.SelectMode = False
            If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If

        End Sub

        Private Sub mnuWindowsCascade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWindowsCascade.Click
            LayoutMdi(MdiLayout.Cascade)
        End Sub

        Private Sub mnuWindowsVertical_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWindowsVertical.Click
            LayoutMdi(MdiLayout.TileVertical)
        End Sub

        Private Sub mnuWindowsHorizontal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWindowsHorizontal.Click
            LayoutMdi(MdiLayout.TileHorizontal)
        End Sub

        Private Sub mnuWindowsArrangeIcons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWindowsArrangeIcons.Click
            LayoutMdi(MdiLayout.ArrangeIcons)
        End Sub

        Private Sub mnuWindowsCloseAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWindowsCloseAll.Click
            ' Close all child forms of the parent.
            Dim ChildForm As Form
            For Each ChildForm In Me.MdiChildren
                ChildForm.Close()
            Next

        End Sub

        Private Sub mnuHelpAboutUs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAboutUs.Click
            frmAbout.ShowDialog()
        End Sub

        Private Sub mnuHelpIndex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpIndex.Click, tsbHelpIndex.Click
            Dim oFrmNewFeatures As New frmNewFeatures
            oFrmNewFeatures.ShowDialog()

        End Sub

#End Region

#Region "Form Events"

        Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            ' Find the MDIClient child object in the form's Controls
            ' collection. Save it in m_MdiClient
            For Each ctl As Control In Me.Controls
                ' The MdiClient exists because IsMdiContainer is True. Assigning it to the
                ' WithEvents field is what hooks up its Paint and Resize handlers.
                If TypeOf ctl Is MdiClient Then
                    m_MdiClient = DirectCast(ctl, MdiClient)
                    Exit For
                End If
            Next

        End Sub

#End Region

#Region "Methods"

        ''' <summary>
        ''' The new features dialog is shown unless this is a ClickOnce install whose stored version
        ''' matches the running one. The version is saved only for ClickOnce installs.
        ''' </summary>
        Private Sub LoadNewFeatures()
            ' Check software version
            If ApplicationDeployment.IsNetworkDeployed AndAlso SettingManager.GetSoftwareVersion = My.Application.Deployment.CurrentVersion.ToString Then

            Else

                Dim oForm As New frmNewFeatures

                oForm.ShowDialog()

            End If

            ' Save software version.
            If ApplicationDeployment.IsNetworkDeployed Then SettingManager.SetSoftwareVersion(My.Application.Deployment.CurrentVersion.ToString)
        End Sub

        ''' <summary>
        ''' Deletes the saved connection strings, the recent lists and the options. The registration
        ''' values in the root key stay.
        ''' </summary>
        Private Sub ClearHistory()
            RegistryHandler.DeleteSubKey(RegistryHandler.KeyNames.ConnectionStrings)
            RegistryHandler.DeleteSubKey(RegistryHandler.KeyNames.RecentList)
            RegistryHandler.DeleteSubKey(RegistryHandler.KeyNames.Options)
        End Sub

        Private Sub m_MdiClient_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles m_MdiClient.Paint
            'draw the picture in the MdiClient:
            DrawPicture(e.Graphics)
        End Sub

        Private Sub m_MdiClient_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_MdiClient.Resize
            'prepare a Graphics object to draw in the MdiClient:
            Dim gr As Graphics = m_MdiClient.CreateGraphics
            ' Resizing moves the centre point, so the picture is redrawn straight away instead of
            ' waiting for Paint.
            DrawPicture(gr)
            gr.Dispose()
        End Sub

        ''' <summary>
        ''' This clears the whole surface to the MdiClient's back colour before drawing, so an
        ''' earlier copy of the picture at an old position is wiped.
        ''' </summary>
        Private Sub DrawPicture(ByVal gr As Graphics)
            'draw inside the MdiClient's ClientRectangle:
            gr.Clear(m_MdiClient.BackColor)
            'determine the size of the MdiClient's ClientRectangle for centering:
            Dim oLoc As New Point

            oLoc.X = CInt((Me.Width - My.Resources.BackgroundImage.Width) / 2)
            ' Centring uses the whole form's size, not the MdiClient's, and the picture is raised
            ' 100 pixels. For example, a 900x600 form and a 300x200 picture give (300, 100).
            oLoc.Y = CInt((Me.Height - My.Resources.BackgroundImage.Height) / 2 - 100)

            ' A form smaller than the picture would give a negative offset, so the picture is
            ' pinned to the top-left corner instead.
            If oLoc.X < 0 Then oLoc.X = 0
            If oLoc.Y < 0 Then oLoc.Y = 0

            gr.DrawImage(My.Resources.BackgroundImage, oLoc)
        End Sub

        Private Sub mdiMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
            If Me.ActiveMdiChild Is Nothing Then Exit Sub
            ' This runs each time a child becomes active, and routes that child's caption changes
            ' to Form_TextChanged. The handler is removed first, so a child holds it once however
            ' often it is activated.
            RemoveHandler Me.ActiveMdiChild.TextChanged, AddressOf Form_TextChanged
            AddHandler Me.ActiveMdiChild.TextChanged, AddressOf Form_TextChanged

        End Sub

        ''' <summary>
        ''' The form re-runs activation for the sender after its caption changed. Clearing the active
        ''' child first with ActivateMdiChild(Nothing) fails under Mono, whose Windows list takes the
        ''' new caption when it opens. The sender is an Object, as the event gives it, so that
        ''' RemoveHandler finds the handler that AddHandler added (a relaxed delegate is a new one).
        ''' </summary>
        Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ActivateMdiChild(sender)
        End Sub

#End Region

    End Class

End Namespace

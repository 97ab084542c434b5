' An About box that fills its caption and labels from the assembly's application info on load,
' then shows either the registered name from the registry or the registration state text, and
' closes on OK.
Namespace Forms
Public Class frmAbout


#Region " FORM "

   Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Set the title of the form.
      Dim applicationTitle As String
      If My.Application.Info.Title <> "" Then
         applicationTitle = My.Application.Info.Title
      Else
         ' With no Title set, the caption falls back to the assembly name with any extension
         ' removed, so "MyApp" gives "About MyApp".
         applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
      End If
      Me.Text = String.Format("About {0}", applicationTitle)
      ' Initialize all of the text displayed on the About Box.
      Me.LabelProductName.Text = My.Application.Info.ProductName
      Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
      Me.LabelCopyright.Text = My.Application.Info.Copyright
      Me.LabelCompanyName.Text = My.Application.Info.CompanyName
      Me.TextBoxDescription.Text = My.Application.Info.Description

      ' The name is read only when the state is exactly "Registered.". The "rejName" value must
      ' then exist, since ToString is called on it directly.
      If ApplicationSettings.RegistrationState = "Registered." Then
         Me.lblRegisteredTo.Text = "Registered To : " & BusinessLogic.RegistryHandler.CreateSubKey(BusinessLogic.RegistryHandler.KeyNames.Root, "").GetValue("rejName").ToString
      Else
         Me.lblRegisteredTo.Text = ApplicationSettings.RegistrationState
      End If
   End Sub

   Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
      Me.Close()
   End Sub

   Private Sub LabelCompanyName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelCompanyName.LinkClicked
      ' Process.Start opens the label's text, such as a web address.
      System.Diagnostics.Process.Start(LabelCompanyName.Text)
   End Sub

#End Region

End Class
End Namespace

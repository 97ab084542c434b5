Namespace BusinessLogic
''' <summary>
''' The user's options and the version whose new features were last shown, kept in the registry
''' under the Options key.
''' </summary>
Public Class SettingManager

    Public Class Options
        Private _Username As String = String.Empty
        Private _Company As String = String.Empty

        Public Property Username() As String
            Get
                Return _Username
            End Get
            Set(ByVal value As String)
                _Username = value
            End Set
        End Property

        Public Property Company() As String
            Get
                Return _Company
            End Get
            Set(ByVal value As String)
                _Company = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Read from the registry on every get, and written to it on every set.
    ''' </summary>
    Public Shared Property CurrentOptions() As Options
        Get
            Dim key As Microsoft.Win32.RegistryKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Options, "")
            Dim retval As New Options
            retval.Username = key.GetValue("Username", String.Empty).ToString
            retval.Company = key.GetValue("Company", String.Empty).ToString
            Return retval
        End Get
        Set(ByVal value As Options)
            Dim key As Microsoft.Win32.RegistryKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Options, "")
            key.SetValue("Username", value.Username)
            key.SetValue("Company", value.Company)
        End Set
    End Property

    ''' <summary>
    ''' Today, as the template headers print it, e.g. 02/15/2009.
    ''' </summary>
    Public Shared ReadOnly Property CurrentDate() As String
        Get
            Return Today.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        End Get
    End Property

    Public Shared Function GetSoftwareVersion() As String
        Return RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Options, "").GetValue("SoftwareVersion", String.Empty).ToString
    End Function

    Public Shared Sub SetSoftwareVersion(ByVal version As String)
        RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Options, "").SetValue("SoftwareVersion", version)
    End Sub

End Class
End Namespace

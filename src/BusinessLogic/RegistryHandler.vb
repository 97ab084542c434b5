Imports Microsoft.Win32

Namespace BusinessLogic
''' <summary>
''' Every key of the program lies below HKEY_CURRENT_USER\Software\FieldFinder; each KeyName but
''' Root is a subkey of its own name.
''' </summary>
Public Class RegistryHandler

    Private Const RootPath As String = "Software\FieldFinder"

    Public Enum KeyNames
        Root
        ConnectionStrings
        RecentList
        Options
    End Enum

    ''' <summary>
    ''' Creates the key if it is missing and opens it for writing. An empty subKey opens the
    ''' KeyName's own key.
    ''' </summary>
    Public Shared Function CreateSubKey(ByVal keyName As KeyNames, ByVal subKey As String) As RegistryKey
        Return Registry.CurrentUser.CreateSubKey(KeyPath(keyName, subKey))
    End Function

    ''' <summary>
    ''' Deletes the KeyName's key with all below it, if it is there.
    ''' </summary>
    Public Shared Sub DeleteSubKey(ByVal keyName As KeyNames)
        Registry.CurrentUser.DeleteSubKeyTree(KeyPath(keyName, ""), False)
    End Sub

    Private Shared Function KeyPath(ByVal keyName As KeyNames, ByVal subKey As String) As String
        Dim path As String = RootPath
        If keyName <> KeyNames.Root Then path &= "\" & keyName.ToString
        If Not String.IsNullOrEmpty(subKey) Then path &= "\" & subKey
        Return path
    End Function

End Class
End Namespace

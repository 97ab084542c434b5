' Keeps saved SQL Server connection strings with display colors in a registry key. Each entry is a
' pair of values numbered alike, "New Value #n" holding the string and "New Color #n" holding an
' ARGB integer. GetAllConnectionStrings reopens the key and rebuilds the shared list. DataAdd,
' DataEdit and DataRemove write through that shared key without refreshing the list. So
' GetAllConnectionStrings must run before them, to set the key, and again afterwards to see their
' changes. ConnectionStringDefinition parses server and catalog from a string and renders its
' color as a swatch.
Namespace BusinessLogic
Public Class ConnectionStringCollection

    Private Shared _DataSource As List(Of ConnectionStringDefinition) = Nothing
    ''' <summary>
    ''' Opened by LoadData and used by every write method; it is Nothing until the first load.
    ''' </summary>
    Private Shared _RegKey As Microsoft.Win32.RegistryKey = Nothing

    Private Shared Sub LoadData()

        ' The key of the previous load is closed before it is replaced.
        If _RegKey IsNot Nothing Then _RegKey.Close()
        _RegKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.ConnectionStrings, "")
        ' A new list replaces the old one, so lists handed out earlier are not changed by a
        ' reload.
        _DataSource = GetDatasource()
    End Sub

    Public Shared Function GetAllConnectionStrings() As List(Of ConnectionStringDefinition)


        LoadData()
        Return _DataSource
    End Function
    Public Shared Sub DataAdd(ByVal ConnectionString As ConnectionStringCollection.ConnectionStringDefinition)

        ' The value count includes color names, so numbering starts past it and the loop skips
        ' taken numbers. For example, with entries #1 and #2 there are 4 names, so i starts at 5
        ' and the new entry is "New Value #5".
        Dim i As Integer = _RegKey.GetValueNames.Length + 1
        Do While _RegKey.GetValue("New Value #" & i.ToString()) IsNot Nothing
            i += 1
        Loop

        _RegKey.SetValue("New Value #" & i.ToString(), ConnectionString.ConnectionString)
        ' The color takes the same number so that replacing "Value" with "Color" in the name finds
        ' it again.
        _RegKey.SetValue("New Color #" & i.ToString(), ConnectionString.Color)

    End Sub

    Public Shared Sub DataEdit(ByVal OldConnectionString As ConnectionStringCollection.ConnectionStringDefinition, ByVal NewConnectionString As ConnectionStringCollection.ConnectionStringDefinition)

        Dim regValueName As String

        ' Every matching entry is updated, so duplicate strings all change together.
        For Each regValueName In _RegKey.GetValueNames
            If regValueName.Contains("Color") = False AndAlso _RegKey.GetValue(regValueName) = OldConnectionString.ConnectionString Then
                _RegKey.SetValue(regValueName, NewConnectionString.ConnectionString)
                ' The paired name is derived as in GetDatasource, e.g. "New Value #3" becomes "New
                ' Color #3".
                _RegKey.SetValue(regValueName.Replace("Value", "Color"), NewConnectionString.Color)


            End If
        Next

    End Sub

    Public Shared Sub DataRemove(ByVal ConnectionString As ConnectionStringCollection.ConnectionStringDefinition)

        Dim regValueName As String

        ' GetValueNames returns an array, so deleting values inside the loop does not disturb the
        ' iteration.
        For Each regValueName In _RegKey.GetValueNames
            If Not _RegKey.GetValue(regValueName) Is Nothing AndAlso _RegKey.GetValue(regValueName).ToString = ConnectionString.ConnectionString Then

                ' We found our variable,  so let's remove it
                _RegKey.DeleteValue(regValueName)
                ' The entry's color value goes with it, keeping the pairs complete.
                _RegKey.DeleteValue(regValueName.Replace("Value", "Color"))
            End If
        Next

    End Sub

    Public Shared Function ConnectionStringTitle(ByVal cnn As String) As String
        ' The builder parses the string; for "Data Source=srv;Initial Catalog=db" the result is "
        ' [ srv ] . [ db ] ".
        Dim csb As New System.Data.SqlClient.SqlConnectionStringBuilder(cnn)

        Return " [ " & csb.DataSource & " ] . [ " & csb.InitialCatalog & " ] "

    End Function
    Public Shared Function GetCatalogByConnectionString(ByVal cnn As String) As String
        Dim csb As New System.Data.SqlClient.SqlConnectionStringBuilder(cnn)

        Return (csb.InitialCatalog)

    End Function

    Private Shared Function GetDatasource() As List(Of ConnectionStringDefinition)

        If _RegKey Is Nothing Then
            Return New List(Of ConnectionStringDefinition)()
        End If
        Dim retval As New List(Of ConnectionStringDefinition)
        Dim regValueName As String
        Dim oConStrDef As ConnectionStringDefinition

        For Each regValueName In _RegKey.GetValueNames

            ' Only string values start an entry; each one's color is looked up by the paired name.
            If regValueName.Contains("Color") = False Then
                ' The registry values are converted implicitly to the constructor's String and
                ' Integer parameters.
                oConStrDef = New ConnectionStringDefinition(_RegKey.GetValue(regValueName), _RegKey.GetValue(regValueName.Replace("Value", "Color")))
                retval.Add(oConStrDef)

            End If
        Next
        Return retval
    End Function

    Public Class ConnectionStringDefinition

        Private _InitialCatalog, _ConnectionString, _ServerName As String
        Private _Color As Integer
        ''' <summary>
        ''' One builder is shared by all instances and re-parsed in each constructor.
        ''' </summary>
        Private Shared csb As New System.Data.SqlClient.SqlConnectionStringBuilder

        Public Sub New(ByVal connectionstring As String, ByVal color As Integer)
            Try
                ' The string is stored before parsing, so it is kept even when parsing fails.
                _ConnectionString = connectionstring
                csb.ConnectionString = connectionstring
                _ServerName = csb.DataSource
                _InitialCatalog = csb.InitialCatalog
                _Color = color

            Catch ex As Exception
                ' On a parse failure the entry stays listed, marked "Error" and shown in light
                ' gray.
                _ServerName = "Error"
                _InitialCatalog = "Error"
                _Color = System.Drawing.Color.LightGray.ToArgb


            End Try


        End Sub

        Public Property ServerName() As String
            Get
                Return _ServerName
            End Get
            Set(ByVal value As String)
                _ServerName = value
            End Set
        End Property

        Public Property InitialCatalog() As String
            Get
                Return _InitialCatalog
            End Get
            Set(ByVal value As String)
                _InitialCatalog = value
            End Set
        End Property
        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                _ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property Image() As System.Drawing.Bitmap

            Get
                ' A new 30x30 bitmap is filled with the color on each read, and the caller owns
                ' it.
                Dim retval As New System.Drawing.Bitmap(30, 30)
                Dim b As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(_Color))
                Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(retval)
                g.FillRectangle(b, 0, 0, 30, 30)
                g.Dispose()
                b.Dispose()

                Return retval

            End Get
        End Property

        ''' <summary>
        ''' Holds an ARGB value, written by Color.ToArgb and read back with Color.FromArgb.
        ''' </summary>
        Public Property Color() As Integer
            Get
                Return _Color
            End Get
            Set(ByVal value As Integer)
                _Color = value
            End Set

        End Property

    End Class
End Class
End Namespace

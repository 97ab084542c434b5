' A combo box that remembers entries in a registry subkey named after the control and lists them
' in its drop-down. LoadData must run first, because it opens the key and fills _DataSource;
' SaveData, AddItems and ClearData all use the key. Values whose names contain "Color" share the
' key but are not treated as entries.
Imports FieldFinder.BusinessLogic
Namespace UserControls
Public Class MemComboBox
    Inherits System.Windows.Forms.ComboBox

#Region "Property"
    Private _DataSource As List(Of String)
    Private _RegKey As Microsoft.Win32.RegistryKey
#End Region

#Region "Constructor"
    Public Sub New()
        _DataSource = Nothing
        _RegKey = Nothing
    End Sub
#End Region

#Region "Methods"
    Public Sub LoadData()
        ' In the designer nothing is read from the registry, so _RegKey stays Nothing.
        If Me.DesignMode Then Exit Sub
        _RegKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.RecentList, Me.Name)
        RefreshDataSource()
    End Sub

    Public Sub SaveData(Optional ByVal AllowRepeat As Boolean = False)
        Dim key As String = Me.Text
        ' A text that is already listed is not saved twice unless AllowRepeat is set.
        If Not AllowRepeat AndAlso _DataSource.IndexOf(key) >= 0 Then Exit Sub
        _DataSource.Add(key)
        ' SaveData appends both to the bound list and to the registry, so it redraws with
        ' RefreshItems instead of reloading from the registry.
        AddToDataSource(key)
        RefreshItems()
        Me.Text = key
    End Sub

    Public Sub ClearData()
        ClearDatasource()
    End Sub

    Public Sub AddItems(ByVal value As String)
        AddToDataSource(value)
        RefreshDataSource()
    End Sub
    Public Sub AddItems(ByVal values As List(Of String))
        For Each value As String In values
            AddToDataSource(value)
        Next
        RefreshDataSource()
    End Sub

#End Region

#Region "Private"
    Private Function GetDatasource() As List(Of String)
        ' Before LoadData there is no key, so the list is empty rather than failing.
        If _RegKey Is Nothing Then Return New List(Of String)
        Dim values As New List(Of String)
        Dim str As String

        For Each str In _RegKey.GetValueNames
            If Not str.Contains("Color") Then
                values.Add(_RegKey.GetValue(str))
            End If
        Next
        Return values
    End Function
    Private Sub AddToDataSource(ByVal Value As String)
        ' The value name comes from the current value count: with 3 values stored, the new one is
        ' "Item3". Color values are counted too.
        _RegKey.SetValue("Item" & _RegKey.GetValueNames.Length.ToString, Value)
    End Sub
    Private Sub ClearDatasource()
        ' The entries go; Color values, which are no entries, stay.
        For Each Value As String In _RegKey.GetValueNames
            If Not Value.Contains("Color") Then _RegKey.DeleteValue(Value)
        Next
        _DataSource = New List(Of String)
        RefreshDataSource()
    End Sub
    Private Sub RefreshDataSource()
        _DataSource = GetDatasource()
        ' Under Mono a suggestion list takes the keyboard, Enter included, from the box, so none is
        ' shown; the remembered entries stay in the drop-down list.
        Me.AutoCompleteMode = Windows.Forms.AutoCompleteMode.None
        Me.AutoCompleteSource = Windows.Forms.AutoCompleteSource.ListItems
        ' Clearing the binding first makes the combo rebuild its items from the freshly read list.
        Me.DataSource = Nothing
        Me.DataSource = _DataSource
    End Sub
#End Region

End Class
End Namespace

' Lists the stored connection string definitions in a grid and lets the user add, edit or delete
' them, with add and edit going through a frmConnectionStringEdit dialog. Each change goes to
' ConnectionStringCollection, and RefreshForm then rebinds the grid so it shows the collection
' again. Callers set SelectMode before showing the form, and read ConnectionStringDefinition to
' get the definition in the current row.
Imports FieldFinder.BusinessLogic
Imports FieldFinder.BusinessLogic.ConnectionStringCollection


Namespace Forms
Public Class frmConnectionStringMaintenance

    ''' <summary>
    ''' Defaults to True, so the Select button shows unless the caller clears this before the form
    ''' loads; Load reads it only once.
    ''' </summary>
    Private _SelectMode As Boolean = True

    Public Property SelectMode() As Boolean
        Get
            Return _SelectMode
        End Get
        Set(ByVal value As Boolean)
            _SelectMode = value
        End Set
    End Property


    ''' <summary>
    ''' return selected connection string definition.
    ''' </summary>
    ReadOnly Property ConnectionStringDefinition() As ConnectionStringDefinition
        Get
            ' With no current row, such as when the collection is empty, callers get Nothing
            ' instead of an exception.
            If dgvConnectionStrings.CurrentRow Is Nothing Then Return Nothing
            Return CType(dgvConnectionStrings.CurrentRow.DataBoundItem, ConnectionStringDefinition)
        End Get
    End Property


    Private Sub RefreshForm()
        ' Called at load and after every change, so the grid never keeps showing a row that was
        ' removed or replaced.
        dgvConnectionStrings.DataSource = ConnectionStringCollection.GetAllConnectionStrings()
        ' Columns are addressed by position, so these indexes depend on the order and count of the
        ' columns generated from the bound definitions. A width below the column's minimum throws,
        ' so hidden columns keep theirs.
        dgvConnectionStrings.Columns(0).Width = 200
        dgvConnectionStrings.Columns(1).Width = 200
        dgvConnectionStrings.Columns(2).Visible = False
        dgvConnectionStrings.Columns(3).Width = 50
        dgvConnectionStrings.Columns(3).HeaderText = "Color"
        dgvConnectionStrings.Columns(4).Visible = False
    End Sub

    Private Sub frmConnectionStringMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnSelect.Visible = _SelectMode
        RefreshForm()
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgvConnectionStrings.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Only Yes removes the row; No leaves the collection unchanged.
        If MsgBox("Are u sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Warning") = MsgBoxResult.Yes Then
            Dim definition As ConnectionStringDefinition = CType(dgvConnectionStrings.CurrentRow.DataBoundItem, ConnectionStringDefinition)
            ConnectionStringCollection.DataRemove(definition)
            RefreshForm()
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dgvConnectionStrings.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim definition As ConnectionStringDefinition = CType(dgvConnectionStrings.CurrentRow.DataBoundItem, ConnectionStringDefinition)
        Dim frmConnectionStringEdit As New frmConnectionStringEdit
        frmConnectionStringEdit.ConnectionString = definition.ConnectionString
        frmConnectionStringEdit.Color = definition.Color
        ' Only an OK result replaces the definition.
        If frmConnectionStringEdit.ShowDialog() = DialogResult.OK Then
            ' The original bound object is passed along with a new definition built from the
            ' dialog's values, so the collection can find the entry it replaces.
            ConnectionStringCollection.DataEdit(definition, New ConnectionStringDefinition(frmConnectionStringEdit.ConnectionString(True), frmConnectionStringEdit.Color))
            RefreshForm()
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim frmConnectionStringEdit As New frmConnectionStringEdit
        If frmConnectionStringEdit.ShowDialog() = DialogResult.OK Then
            Dim definition As New ConnectionStringDefinition( _
                frmConnectionStringEdit.ConnectionString(True), _
                frmConnectionStringEdit.Color _
             )
            ConnectionStringCollection.DataAdd(definition)
            RefreshForm()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' whatever the result.
        frmConnectionStringEdit.Dispose()
    End Sub


End Class
End Namespace

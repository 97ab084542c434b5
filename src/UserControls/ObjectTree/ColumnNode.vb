' A tree node for one table column, built from a schema DataRow that must be set before Populate
' runs. Populate sets the name and a label with the type and size, then chooses an icon, then
' applies search highlighting.
Imports FieldFinder.BusinessLogic

Namespace UserControls.ObjectTree
Public Class ColumnNode
    Inherits Node

    Private _DataRow As DataRow
    Private _IsData As Boolean = False
    Public Property DataRow() As DataRow
        Get
            Return _DataRow
        End Get
        Set(ByVal value As DataRow)
            _DataRow = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the icon, so it is true only after Populate has chosen the key icon.
    ''' </summary>
    Public ReadOnly Property IsKey() As Boolean
        Get
            If ImageKey = "ColumnKey" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public Property IsData() As Boolean
        Get
            Return _IsData
        End Get
        Set(ByVal value As Boolean)
            _IsData = value
        End Set
    End Property

    Public Overrides Sub Populate()
        Dim Format As String = ""

        ' Only the first size column that holds a value is used: character length, then numeric
        ' precision with scale, then datetime precision.
        If Not IsDBNull(_DataRow("CHARACTER_MAXIMUM_LENGTH")) Then
            Format = "(" & _DataRow("CHARACTER_MAXIMUM_LENGTH").ToString.Trim & ")"
        ElseIf Not IsDBNull(_DataRow("NUMERIC_PRECISION")) Then
            Format = "(" & _DataRow("NUMERIC_PRECISION").ToString.Trim & "," & _DataRow("NUMERIC_SCALE").ToString.Trim & ")"
        ElseIf Not IsDBNull(_DataRow("DATETIME_PRECISION")) Then
            Format = "(" & _DataRow("DATETIME_PRECISION").ToString.Trim & ")"
        End If

        Name = _DataRow("Column_Name")
        ' For example, Price with decimal precision 10 and scale 2 becomes "Price
        ' (decimal)(10,2)", and Name varchar 50 becomes "Name (varchar)(50)".
        Text = _DataRow("Column_Name") + " (" + _DataRow("Data_Type") + ")" + Format
        ' Zero means no key. Any other value gives the key icon, which wins over IsData.
        If _DataRow("IS_PRIMARYKEY") = 0 Then
            If IsData Then
                ImageKey = "ColumnData"
                SelectedImageKey = "ColumnData"
            Else
                ImageKey = "ColumnName"
                SelectedImageKey = "ColumnName"
            End If
        Else
            ImageKey = "ColumnKey"
            SelectedImageKey = "ColumnKey"
        End If
        MakeHighlight()
    End Sub
End Class
End Namespace

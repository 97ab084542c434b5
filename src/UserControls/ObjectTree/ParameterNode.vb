' Turns one row of a procedure, function or view search into a tree label: the parameter name, or
' "RETURNS" when the name is empty, followed by the type with its size. Rows whose name and type
' are both null are marked invalid, and the section builders leave such nodes out of the tree.
Namespace UserControls.ObjectTree
    Public Class ParameterNode
        Inherits Node

        Private _DataRow As DataRow
        ''' <summary>
        ''' Starts true and is cleared only by Populate, so it is meaningful only after Populate has
        ''' run.
        ''' </summary>
        Private _IsValid As Boolean = True

        Public Property DataRow() As DataRow
            Get
                Return _DataRow
            End Get

            Set(ByVal value As DataRow)
                _DataRow = value
            End Set
        End Property

        Public ReadOnly Property IsValid() As Boolean
            Get
                Return _IsValid
            End Get
        End Property

        Public Overrides Sub Populate()
            Me.ImageKey = "Parameter"
            Me.SelectedImageKey = "Parameter"

            Dim txt As String = String.Empty
            If Not IsDBNull(DataRow("Param_Name")) AndAlso _
                DataRow("Param_Name").ToString.Length > 0 Then
                Me.Name = DataRow("Param_Name")
                txt = DataRow("Param_Name")
            Else
                If IsDBNull(DataRow("Param_Name")) AndAlso _
                    IsDBNull(DataRow("Param_Type")) Then
                    txt = " "
                    _IsValid = False
                End If
                txt = "RETURNS  "
            End If

            ' Character types show their precision, with -1 shown as MAX; for example, type
            ' varchar with precision -1 appends " varchar(MAX)".
            If DataRow("Param_Type").ToString.ToLower.Contains("char") Then
                txt += " " + DataRow("Param_Type") + "(" + DataRow("Param_Prec").ToString.Replace("-1", "MAX") + ")"
            ElseIf IsDBNull(DataRow("Param_Scale")) OrElse DataRow("Param_Scale").ToString = "0" _
                OrElse DataRow("Param_Type").ToString.ToLower.Contains("date") Then
                ' A null or zero scale, or any date type, shows the type name alone; for example,
                ' int with scale 0 appends " int".
                txt += " " + DataRow("Param_Type")
            Else
                ' Other types show precision and scale; for example, decimal with precision 10 and
                ' scale 2 appends " decimal(10,2)".
                txt += " " + DataRow("Param_Type") + "(" + DataRow("Param_Prec").ToString + "," + DataRow("Param_Scale").ToString + ")"
            End If

            Me.Text = txt
        End Sub
    End Class
End Namespace

' The base class for object-tree nodes. It carries the database information, search criteria and
' flags that subclasses use. Each subclass's Populate sets the text and icons and then calls
' MakeHighlight, so SearchCriteria must be set before Populate runs.
Imports System.Text
Imports FieldFinder.BusinessLogic

Namespace UserControls.ObjectTree
Public MustInherit Class Node
    Inherits System.Windows.Forms.TreeNode
#Region "Branch Node Property"
    Private _DBInformation As New DBInformation
    Private _SearchCriteria As SearchCriteria
    ''' <summary>
    ''' Defaults to on. When it is off, MakeHighlight always paints the node white.
    ''' </summary>
    Private _Highlight As Boolean = True
    Private _IsExcludedFromSavingScript As Boolean = False

    Public Property IsExcludedFromSavingScript() As Boolean
        Get
            Return _IsExcludedFromSavingScript
        End Get
        Set(ByVal value As Boolean)
            _IsExcludedFromSavingScript = value
        End Set
    End Property
    Public Property DatabaseInformation() As DBInformation
        Get
            Return _DBInformation
        End Get
        Set(ByVal value As DBInformation)
            _DBInformation = value
        End Set
    End Property
    Public Property SearchCriteria() As SearchCriteria
        Get
            Return _SearchCriteria
        End Get
        Set(ByVal value As SearchCriteria)
            _SearchCriteria = value
        End Set
    End Property
    Public Property Highlight() As Boolean
        Get
            Return _Highlight
        End Get
        Set(ByVal value As Boolean)
            _Highlight = value
        End Set
    End Property
#End Region

#Region "Methods"
    Public MustOverride Sub Populate()
    Protected Sub MakeHighlight()
        Dim builder As New StringBuilder
        Dim ChangeColor As Boolean = False
        ' Only criteria with the Contain condition can highlight. One match among them is enough.
        For Each row As SearchCriteria.CriteriaRow In SearchCriteria.CriteriaCollection
            If row.Condition = SearchCriteria.CriteriaRow.SearchConditions.Contain Then
                ' Case-insensitive match on the text before the first "(": "Price (decimal)(10,2)"
                ' is compared as "price ". Like treats *, ?, # and [ in the search text as
                ' wildcards.
                If Highlight AndAlso LCase(Me.Text.Split("("c)(0)) Like "*" & LCase(row.SearchText) & "*" Then
                    ChangeColor = True
                End If
            End If
        Next
        If ChangeColor Then
            Me.BackColor = Color.Yellow
        Else
            Me.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Strips brackets and everything up to the first dot: "[dbo].[GetTotal]" gives "GetTotal", and
    ''' "a.b.c" gives "b.c".
    ''' </summary>
    Protected Function FixName(ByVal objectname As String) As String
        objectname = objectname.Replace("[", "")
        objectname = objectname.Replace("]", "")
        If objectname.Contains(".") Then
            Return objectname.Substring(objectname.IndexOf(".") + 1, objectname.Length - objectname.IndexOf(".") - 1)
        End If
        Return objectname
    End Function
#End Region

End Class
End Namespace

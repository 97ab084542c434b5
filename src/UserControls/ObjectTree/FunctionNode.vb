' Labels a function node by its bare name, sets the function icon, and highlights matches.
Imports FieldFinder.BusinessLogic

Namespace UserControls.ObjectTree
Public Class FunctionNode
    Inherits Node

    Public Overrides Sub Populate()
        Text = FixName(Name)
        ImageKey = "FuncName"
        SelectedImageKey = "FuncName"
        MakeHighlight()
    End Sub

End Class
End Namespace

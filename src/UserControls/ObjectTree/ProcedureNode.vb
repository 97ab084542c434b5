' Labels a stored procedure node with its name passed through FixName and the SPName icon, then
' applies MakeHighlight.
Namespace UserControls.ObjectTree
    Public Class ProcedureNode
        Inherits Node

        Public Overrides Sub Populate()
            Me.Text = FixName(Name)
            Me.ImageKey = "SPName"
            Me.SelectedImageKey = "SPName"

            MakeHighlight()
        End Sub
    End Class
End Namespace

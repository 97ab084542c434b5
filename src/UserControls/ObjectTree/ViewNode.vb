' Labels a view node with its unaltered name and the View icon, then applies MakeHighlight.
Namespace UserControls.ObjectTree

    Public Class ViewNode
        Inherits Node

        Public Overrides Sub Populate()
            Me.Text = Name
            Me.ImageKey = "View"
            Me.SelectedImageKey = "View"

            MakeHighlight()
        End Sub
    End Class
End Namespace

' Editor box that turns on SQL highlighting in its base class when it is constructed.
Imports System.Windows.Forms

Namespace UserControls
Public Class SQLRichTextBox

    Public Sub New()

        MyBase.New()

        MyBase.SetHighlighting("SQL")

    End Sub
End Class
End Namespace

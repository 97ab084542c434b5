Namespace UserControls
Partial Class SQLRichTextBox
    Inherits UIControls.TextEditor.TextEditorControl

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SQLRichTextBox
        '
        Me.textAreaPanel.BackColor = System.Drawing.Color.Red
        Me.textAreaPanel.Size = New System.Drawing.Size(263, 276)
        Me.Name = "SQLRichTextBox"
        Me.Size = New System.Drawing.Size(263, 276)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

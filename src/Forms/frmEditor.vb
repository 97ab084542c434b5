' An editor form that holds its text in a rich text box, exposes it as a string property, and
' offers menu commands that sort lines ascending or descending, reverse their order, or restore a
' remembered text. The first non-empty text that reaches the box, including text set through
' EditorText, is kept as the text to restore.
Namespace Forms
Public Class frmEditor

    Private Default_Text As String = String.Empty

    Public Property EditorText() As String
        Get
            Return rtbContent.Text
        End Get
        Set(ByVal Value As String)
            rtbContent.Text = Value
        End Set
    End Property

    Private Sub frmEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                ' Ctrl+Enter switches between maximized and normal size.
                If e.Control = True Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        Me.WindowState = FormWindowState.Normal
                    Else
                        Me.WindowState = FormWindowState.Maximized
                    End If
                End If
        End Select
    End Sub

    Private Sub frmEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SortAlphabeticAscToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortAlphabeticAscToolStripMenuItem.Click
        ' Assigning Lines back replaces the whole text, so TextChanged fires.
        Dim lines() As String = rtbContent.Lines
        Array.Sort(Of String)(lines)

        rtbContent.Lines = lines
    End Sub

    Private Sub SortDscToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortDscToolStripMenuItem.Click
        Dim lines() As String = rtbContent.Lines
        ' The default string ordering is used, so for "b", "a", "c" this gives "a", "b", "c", and
        ' the reverse then gives "c", "b", "a".
        Array.Sort(Of String)(lines)
        Array.Reverse(lines)

        rtbContent.Lines = lines
    End Sub

    Private Sub ReverseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReverseToolStripMenuItem.Click
        Dim lines() As String = rtbContent.Lines
        Array.Reverse(lines)

        rtbContent.Lines = lines
    End Sub

    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        ' If nothing was remembered yet, this empties the box.
        rtbContent.Text = Default_Text
    End Sub

    Private Sub rtbContent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbContent.TextChanged
        ' Once Default_Text holds non-empty text, later edits never overwrite it.
        If Default_Text = String.Empty Then Default_Text = rtbContent.Text
    End Sub
End Class
End Namespace

' Stand-in for the text editor library that no registry serves here: the document, its markers and
' the conversions between offsets and positions (line and column).
Namespace UIControls.TextEditor.Document

    Public Enum TextMarkerType
        SolidBlock
    End Enum

    Public Class TextMarker
        Public ReadOnly Offset As Integer
        Public ReadOnly Length As Integer
        Public ReadOnly Color As Color

        ''' <summary>
        ''' textMarkerType is ignored here and no marker keeps a type, unlike the library's marker,
        ''' which keeps the type it is given.
        ''' </summary>
        Public Sub New(ByVal offset As Integer, ByVal length As Integer, ByVal textMarkerType As TextMarkerType, ByVal color As Color)
            Me.Offset = offset
            Me.Length = length
            Me.Color = color
        End Sub
    End Class

    Public Class MarkerStrategy
        Public ReadOnly Markers As New List(Of TextMarker)

        Public Sub AddMarker(ByVal marker As TextMarker)
            Markers.Add(marker)
        End Sub

        Public Sub RemoveMarker(ByVal marker As TextMarker)
            Markers.Remove(marker)
        End Sub
    End Class

    Public Class TextDocument
        Friend ReadOnly TextBox As RichTextBox
        Public ReadOnly MarkerStrategy As New MarkerStrategy

        Public Sub New(ByVal textBox As RichTextBox)
            Me.TextBox = textBox
        End Sub

        Public Function PositionToOffset(ByVal position As TextLocation) As Integer
            Dim lines As String() = TextBox.Text.Split(ControlChars.Lf)
            Dim offset As Integer = 0
            For i As Integer = 0 To Math.Min(position.Line, lines.Length) - 1
                offset += lines(i).Length + 1
            Next
            Return Math.Min(offset + position.Column, TextBox.Text.Length)
        End Function

        Public Function OffsetToPosition(ByVal offset As Integer) As TextLocation
            Dim before As String = TextBox.Text.Substring(0, Math.Min(offset, TextBox.Text.Length))
            Dim lineStart As Integer = before.LastIndexOf(ControlChars.Lf) + 1
            Return New TextLocation(before.Length - lineStart, before.Split(ControlChars.Lf).Length - 1)
        End Function
    End Class

End Namespace

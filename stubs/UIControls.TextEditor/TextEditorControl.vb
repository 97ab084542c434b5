' Stand-in for the text editor library that no registry serves here: only the members that
' FieldFinder calls, on a RichTextBox. Keywords of the chosen syntax are coloured, and markers show
' after Refresh as bold, underlined text in a dark shade of their colour (Mono's RichTextBox does not
' paint a back colour).
Namespace UIControls.TextEditor

    Public Structure TextLocation
        Public Line As Integer
        Public Column As Integer

        Public Sub New(ByVal column As Integer, ByVal line As Integer)
            Me.Column = column
            Me.Line = line
        End Sub
    End Structure

    Public Class TextEditorControl
        Inherits UserControl

        ''' <summary>
        ''' Only these words are coloured, all in one blue; comments, strings and numbers, which the
        ''' library's highlighting colours, stay plain here.
        ''' </summary>
        Private Shared ReadOnly Keywords As New Dictionary(Of String, String()) From {
            {"SQL", Split("SELECT FROM WHERE AND OR NOT IN IS NULL LIKE TOP AS ON JOIN INNER LEFT RIGHT OUTER ORDER BY GROUP HAVING INSERT INTO VALUES UPDATE SET DELETE CREATE ALTER DROP TABLE VIEW PROCEDURE FUNCTION RETURNS RETURN BEGIN END IF EXISTS ELSE GO USE DECLARE EXEC EXECUTE PRIMARY KEY INT VARCHAR NVARCHAR DECIMAL DATETIME BIT")},
            {"VBNET", Split("Dim As New Public Private Shared Sub Function End If Then Else For Each Next In Return Try Catch Finally ByVal ByRef Of Nothing Is And Or Not String Integer Decimal Date Boolean GetType Class Property Get Set")}}

        Protected textAreaPanel As New Panel
        Private ReadOnly _TextBox As New RichTextBox
        Private ReadOnly _Document As Document.TextDocument
        Private ReadOnly _TextArea As TextAreaControl
        Private _Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            _TextBox.Dock = DockStyle.Fill
            _TextBox.BorderStyle = BorderStyle.None
            _TextBox.HideSelection = False
            textAreaPanel.Dock = DockStyle.Fill
            textAreaPanel.Controls.Add(_TextBox)
            Controls.Add(textAreaPanel)
            _Document = New Document.TextDocument(_TextBox)
            _TextArea = New TextAreaControl(_Document)
            AddHandler _TextBox.TextChanged, AddressOf TextBox_TextChanged
            AddHandler _TextBox.HandleCreated, Sub() _TextBox.BeginInvoke(New MethodInvoker(AddressOf ShowColours))
        End Sub

        Public Overrides Property Text() As String
            Get
                Return _TextBox.Text
            End Get
            Set(ByVal value As String)
                _TextBox.Text = value
            End Set
        End Property

        Public Property IsReadOnly() As Boolean
            Get
                Return _TextBox.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                _TextBox.ReadOnly = value
            End Set
        End Property

        Public ReadOnly Property Document() As Document.TextDocument
            Get
                Return _Document
            End Get
        End Property

        Public ReadOnly Property ActiveTextAreaControl() As TextAreaControl
            Get
                Return _TextArea
            End Get
        End Property

        ''' <summary>
        ''' "SQL" or "VBNET"; any other name leaves the text uncoloured.
        ''' </summary>
        Public Sub SetHighlighting(ByVal name As String)
            Dim words As String() = Nothing
            Keywords.TryGetValue(name, words)
            _Keywords = New HashSet(Of String)(If(words, New String() {}), StringComparer.OrdinalIgnoreCase)
            ShowColours()
        End Sub

        Public Overrides Sub Refresh()
            ShowColours()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' A new font or a new window resets the box's colours, so they are laid again.
        ''' </summary>
        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            ShowColours()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            _TextBox.Focus()
        End Sub

        Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowColours()
            OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' Colours the keywords, then marks each marker's text.
        ''' </summary>
        Private Sub ShowColours()
            Dim start As Integer = _TextBox.SelectionStart
            Dim length As Integer = _TextBox.SelectionLength
            Dim text As String = _TextBox.Text
            _TextBox.SelectAll()
            _TextBox.SelectionColor = _TextBox.ForeColor
            _TextBox.SelectionFont = _TextBox.Font
            For Each word As Match In Regex.Matches(text, "\w+")
                If _Keywords.Contains(word.Value) Then
                    _TextBox.Select(word.Index, word.Length)
                    _TextBox.SelectionColor = Color.Blue
                End If
            Next
            Dim marked As New Font(_TextBox.Font, FontStyle.Bold Or FontStyle.Underline)
            For Each marker As Document.TextMarker In _Document.MarkerStrategy.Markers
                If marker.Offset >= 0 AndAlso marker.Offset + marker.Length <= text.Length Then
                    _TextBox.Select(marker.Offset, marker.Length)
                    _TextBox.SelectionColor = ControlPaint.Dark(marker.Color, 0.5F)
                    _TextBox.SelectionFont = marked
                End If
            Next
            _TextBox.Select(start, length)
        End Sub

    End Class

    Public Class TextAreaControl
        Private ReadOnly _Caret As Caret

        Public Sub New(ByVal document As Document.TextDocument)
            _Caret = New Caret(document)
        End Sub

        Public ReadOnly Property Caret() As Caret
            Get
                Return _Caret
            End Get
        End Property
    End Class

    Public Class Caret
        Private ReadOnly _Document As Document.TextDocument

        Public Sub New(ByVal document As Document.TextDocument)
            _Document = document
        End Sub

        Public Property Position() As TextLocation
            Get
                Return _Document.OffsetToPosition(_Document.TextBox.SelectionStart)
            End Get
            Set(ByVal value As TextLocation)
                _Document.TextBox.Select(_Document.PositionToOffset(value), 0)
            End Set
        End Property
    End Class

End Namespace

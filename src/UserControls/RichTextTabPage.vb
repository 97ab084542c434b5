' Hosts a QueryContainer that fills the page in 12 point Courier New, and exposes the container's
' text and highlighting mode. ContentText reads and writes the container's text, and gives an
' empty string when there is no container. Syntax keeps the chosen mode and passes its enum name
' to the editor. A close request from the container removes the page.
Imports System.Windows.Forms

Namespace UserControls
Public Class RichTextTabPage

    Public Enum Syntaxes
        VBNET = 0
        SQL
    End Enum

    Private WithEvents _QueryContainer As QueryContainer

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's own parameterless constructor, so the container is built
        ' before the page joins the designer container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        _QueryContainer = New QueryContainer
        _QueryContainer.Dock = DockStyle.Fill
        _QueryContainer.Font = New Font("Courier New", 12)
        MyBase.Controls.Add(_QueryContainer)
    End Sub

    ''' <summary>
    ''' Setting the field's default does not call SetHighlighting; only the setter does.
    ''' </summary>
    Private _Syntax As Syntaxes = Syntaxes.SQL
    Public Property Syntax() As Syntaxes
        Get
            Return _Syntax
        End Get
        Set(ByVal Value As Syntaxes)
            _Syntax = Value
            ' The enum name, "VBNET" or "SQL", is passed as the highlighting scheme name.
            _QueryContainer.txtQuery.SetHighlighting(Value.ToString)
        End Set
    End Property
    Public Property ContentText() As String
        Get
            If _QueryContainer Is Nothing Then
                Return ""
            Else
                Return _QueryContainer.Text
            End If
        End Get
        Set(ByVal Value As String)
            If (Not _QueryContainer Is Nothing) Then
                _QueryContainer.Text = Value
            End If
        End Set
    End Property

    Private Sub _QueryContainer_CloseRequest() Handles _QueryContainer.CloseRequest
        ' Escape closes the page, as the container's Close menu does.
        BusinessLogic.CommonFunctions.RemovePage(Me)
    End Sub

End Class
End Namespace

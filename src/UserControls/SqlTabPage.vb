' Tab page that implements ITabPage by passing its work to a QueryContainer that fills the page.
' ConnectionString and ExecuteQuery go straight to the container. ContentText checks for a missing
' container and gives an empty string in that case. A close request raised by the container
' removes the page through CommonFunctions.RemovePage.
Imports System.Windows.Forms

Namespace UserControls
Public Class SqlTabPage
    Implements ITabPage

    Private WithEvents _QueryContainer As QueryContainer

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's parameterless constructor, so the container exists before
        ' the page is added to the designer container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()
        ' The container is created here in every construction path, and the members below rely on
        ' it being there.
        _QueryContainer = New QueryContainer
        _QueryContainer.Dock = DockStyle.Fill
        _QueryContainer.Font = New Font("Courier New", 12)
        MyBase.Controls.Add(_QueryContainer)
    End Sub

    Public Sub ExecuteQuery() Implements ITabPage.ExecuteQuery
        _QueryContainer.ExecuteQuery()
    End Sub
    Private Sub tsmiRunQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ExecuteQuery()
    End Sub
    Public Property ConnectionString() As String Implements ITabPage.ConnectionString
        Get
            ' There is no check for a missing container here, unlike ContentText, so this relies
            ' on the constructor having created it.
            Return _QueryContainer.ConnectionString
        End Get
        Set(ByVal Value As String)
            _QueryContainer.ConnectionString = Value
        End Set
    End Property

    Public Property ContentText() As String Implements ITabPage.ContentText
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

' A status-bar label that shows a list of hint strings one after another, each typed in character
' by character. A Windows Forms timer fires every two seconds. On each tick the handler checks
' that the label still sits on a form, picks the next hint, and animates it through DrawText. The
' hint position lives in one Shared index, so every instance of this label advances the same
' counter.
Namespace UserControls
Public Class HintToolStripStatusLabel
    Inherits ToolStripStatusLabel
    ' A Windows Forms timer ticks on the UI thread: under Mono, DrawText's DoEvents on a thread of
    ' its own races the UI thread for the X display and freezes the program.
    Private Timer_Move As Windows.Forms.Timer

    ''' <summary>
    ''' The timer starts as soon as the label is created, even before HintCollection is set. Ticks
    ''' with no hints only restart the timer.
    ''' </summary>
    Public Sub New()
        Timer_Move = New Windows.Forms.Timer
        Timer_Move.Interval = 2000
        AddHandler Timer_Move.Tick, AddressOf Timer_Tick
        Timer_Move.Start()
    End Sub

    Private _HintCollection As List(Of String)
    Public Property HintCollection() As List(Of String)
        Get
            Return _HintCollection
        End Get
        Set(ByVal value As List(Of String))
            _HintCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so two of these labels on screen take turns with one index, and each skips the hints
    ''' the other just showed.
    ''' </summary>
    Private Shared Current_Index As Integer = 0
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not Me.DesignMode Then
                ' Stop multi Thread
                If Me.Parent Is Nothing Then
                    Timer_Move.[Stop]()
                    Return
                End If

                ' Once the label loses its parent or form the timer stops, and nothing in this
                ' class starts it again.
                If Me.Parent.FindForm Is Nothing Then
                    Timer_Move.[Stop]()
                    Return
                End If
            End If

            If Not Me.DesignMode AndAlso Current_Index >= 0 Then ' Continue only at runtime
                ' The timer is stopped while a hint is drawn because DrawText calls DoEvents,
                ' which would otherwise run further Tick events inside the animation.
                Timer_Move.[Stop]()

                If Not _HintCollection Is Nothing AndAlso _HintCollection.Count > 0 Then
                    ' Wraps around after the last hint: with 3 hints, index 3 goes back to 0.
                    If Current_Index > _HintCollection.Count - 1 Then
                        Current_Index = 0
                    End If
                    DrawText(_HintCollection(Current_Index))
                    Current_Index += 1
                End If
                Timer_Move.Start()
            End If
        Catch ex As Exception
            Timer_Move.[Stop]()
            MsgBox(ex.Message, MsgBoxStyle.Critical, Current_Index.ToString & " " & _HintCollection.Count.ToString)
        End Try
    End Sub

    Private Sub SetText(ByVal txt As String)
        Me.Text = txt
    End Sub

    Private Sub DrawText(ByVal txt As String)
        Dim txtarray() As Char = txt.ToCharArray
        SetText(String.Empty)
        Dim current_txt As String = String.Empty

        For Each c As Char In txtarray
            ' The character slides in from the right as the padding before it shrinks from 20
            ' spaces to 1. That is about 19,000 steps per character, each one repainting through
            ' DoEvents, so the speed depends on the machine.
            For i As Decimal = 20 To 1 Step -0.001D
                SetText(current_txt & Space(i) & c)
                System.Windows.Forms.Application.DoEvents()
            Next
            current_txt = current_txt & c
            SetText(current_txt)
        Next
    End Sub

End Class
End Namespace

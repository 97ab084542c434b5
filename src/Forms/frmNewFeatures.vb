Namespace Forms
''' <summary>
''' Lists the updates of rsUpdates, newest first: each version, its date and its text.
''' </summary>
Public Class frmNewFeatures

    ''' <summary>
    ''' Counts consecutive Update0001, Update0002 and so on until the first number with no entry, so
    ''' an entry after a gap in the numbering is never shown; with Update0001 to Update0003 present,
    ''' count ends at 3.
    ''' </summary>
    Private Sub frmNewFeatures_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim resources As Resources.ResourceManager = My.Resources.rsUpdates.ResourceManager
        Dim count As Integer = 0
        Do While resources.GetString("Update" & (count + 1).ToString("0000")) IsNot Nothing
            count += 1
        Loop

        Dim builder As New System.Text.StringBuilder
        ' Walks from the highest number down, so the newest update is listed first.
        For i As Integer = count To 1 Step -1
            Dim name As String = "Update" & i.ToString("0000")
            builder.AppendLine("Version " & resources.GetString(name & "_Version") & " - " & resources.GetString(name & "_Date"))
            ' Collapsing CR LF to LF first keeps existing pairs from becoming CR CR LF when every
            ' break is then widened to CR LF.
            builder.AppendLine(resources.GetString(name).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
            builder.AppendLine()
        Next
        txtFeatures.Text = builder.ToString
    End Sub

End Class
End Namespace

Namespace Forms
''' <summary>
''' The user name and company that mdiMain fills in and reads back when the dialog returns OK.
''' </summary>
Public Class frmOptions

End Class
End Namespace

' Lets the user choose a SQL Server data source, a database and the authentication mode, and
' builds a connection string from those controls. The ConnectionString setter spreads an existing
' string over the controls. The getter rebuilds the string from the controls on every read, so the
' controls, not the stored field, hold the current state. Server names come from network
' enumeration, and database names are read from the chosen server's schema. OK and Test both try
' to open a connection with the built string, and OK closes the dialog only when that succeeds.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Reflection
Imports FieldFinder.UserControls

Namespace Forms
Public Class frmConnectionStringEdit

#Region "Fields & Properties"
    ''' <summary>
    ''' Holds the last string given to or built by ConnectionString; the Shown handler takes an
    ''' empty value to mean no string was supplied before the form appeared.
    ''' </summary>
    Private _ConnectionString As String = String.Empty
    ''' <summary>
    ''' Stops a second database-list fill from starting while one is running; it is reset on success
    ''' and in the exception handler.
    ''' </summary>
    Private bFillingCombo As Boolean = False

    Public ReadOnly Property DatabaseLocation() As String
        Get
            ' For server "srv\inst" and database "Sales" this gives " [ srv\inst ] . [ Sales ] ",
            ' a display label rather than a usable identifier.
            Return " [ " + cmbDatasource.Text + " ] . [ " + cmbInitialCatalog.Text + " ] "
        End Get
    End Property

    ''' <summary>
    ''' Stored as an ARGB integer so it round-trips through the label's back colour, which
    ''' lblColor_Click also sets.
    ''' </summary>
    Public Property Color() As Integer
        Get
            Return lblColor.BackColor.ToArgb
        End Get
        Set(ByVal value As Integer)
            lblColor.BackColor = Drawing.Color.FromArgb(value)
        End Set
    End Property

    ''' <summary>
    ''' GetInitialCatalogs passes False so it can reach the server without naming a database.
    ''' </summary>
    Public Property ConnectionString(Optional ByVal withInitialCatalog As Boolean = True) As String
        Get
            Dim csb As New SqlConnectionStringBuilder
            csb.DataSource = cmbDatasource.Text

            If withInitialCatalog Then
                csb.InitialCatalog = cmbInitialCatalog.Text
            Else
                csb.InitialCatalog = String.Empty
            End If

            ' With Windows authentication UserID stays empty, so the check below appends
            ' Integrated Security.
            If rbSqlAuth.Checked Then
                csb.UserID = txtUsername.Text
                csb.Password = txtPassword.Text
            End If

            _ConnectionString = csb.ConnectionString
            ' Server "srv", database "db" and Windows authentication give "Data Source=srv;Initial
            ' Catalog=db;Integrated Security=True". SQL authentication with a blank username gets
            ' the same suffix.
            If csb.UserID.Trim.Length = 0 Then
                _ConnectionString &= ";Integrated Security=True"
            End If

            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            Try
                _ConnectionString = value
                ' The server list is loaded here, before the fields are filled, so the Shown
                ' handler can skip a second load.
                cmbDatasource.LoadData()
                Dim csb As New SqlConnectionStringBuilder(value)
                cmbDatasource.Text = csb.DataSource
                cmbInitialCatalog.Text = csb.InitialCatalog
                txtUsername.Text = csb.UserID
                txtPassword.Text = csb.Password

                ' A username containing a backslash, or a blank one, selects Windows
                ' authentication. The radio change then runs CheckRadioButton to enable or disable
                ' the text boxes.
                If txtUsername.Text.Contains("\") OrElse txtUsername.Text.Trim.Length = 0 Then
                    rbWinAuth.Checked = True
                Else
                    rbSqlAuth.Checked = True
                End If

            Catch ex As Exception
                ' A string the builder cannot parse is reported here, and controls set before the
                ' failure keep their new values.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End Set
    End Property

#End Region

#Region "Constructor & events"
    '==============================================================
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler Me.Shown, AddressOf frmConnectionStringEdit_Shown
    End Sub
    Private Sub frmConnectionStringEdit_Shown(ByVal sender As Object, ByVal e As EventArgs)
        ' An edited connection loaded the remembered servers in the ConnectionString setter.
        If _ConnectionString = String.Empty Then cmbDatasource.LoadData()
    End Sub
    Private Sub frmConnectionStringEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' DialogResult is set only after a successful open, so a failed check leaves the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim res As String = ValidateConnectionString()
        If res.Length > 0 Then
            MsgBox(res, MsgBoxStyle.Critical)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTest.Click
        Dim res As String = ValidateConnectionString()
        If res.Length = 0 Then MsgBox("Connection Test Successful", MsgBoxStyle.Information) Else MsgBox(res, MsgBoxStyle.Critical)
    End Sub
    Private Sub btnGetServers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetServers.Click
        Me.Cursor = Cursors.WaitCursor
        SetDataSources()
        cmbDatasource.SaveData(False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub rbSqlAuth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbSqlAuth.CheckedChanged
        CheckRadioButton()
    End Sub
    Private Sub rbWinAuth_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbWinAuth.CheckedChanged
        CheckRadioButton()
    End Sub

#End Region

#Region "Helper Functions"

    Private Sub GetInitialCatalogs()
        Me.Cursor = Cursors.WaitCursor
        If cmbDatasource.Text <> String.Empty Then
            Try
                If Not bFillingCombo Then
                    bFillingCombo = True
                    ' Connects without an initial catalog, so the database list can be read even
                    ' when the typed database does not exist. Using closes the connection when the
                    ' list cannot be read, too.
                    Using cnn As SqlConnection = New SqlConnection(Me.ConnectionString(False))
                        cnn.Open()
                        ' The list is cleared only after Open succeeds, so a failed connection
                        ' keeps the previous entries.
                        cmbInitialCatalog.Items.Clear()
                        cmbInitialCatalog.Sorted = True
                        For Each dr As DataRow In cnn.GetSchema("Databases").Rows
                            cmbInitialCatalog.Items.Add(dr("database_name"))
                        Next
                    End Using
                    bFillingCombo = False
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                bFillingCombo = False
            End Try
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show("Please select a Server Name first.", "Select Server Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnGetServers.Focus()
        End If
        ' Restores the cursor on every path, including the empty-server branch.
        Me.Cursor = Cursors.Default


    End Sub
    Private Sub SetDataSources()
        Dim sqlServerInstances As DataTable = Nothing
        Try
            cmbDatasource.ClearData()
            Dim servers As New List(Of String)()
            sqlServerInstances = SqlDataSourceEnumerator.Instance.GetDataSources()
            If sqlServerInstances IsNot Nothing Then
                For Each row As DataRow In sqlServerInstances.Rows
                    ' Column 0 is the server and column 1 the instance. "SRV1" with "SQLEXPRESS"
                    ' becomes "SRV1\SQLEXPRESS", and a null or empty instance gives just "SRV1".
                    If Not String.IsNullOrEmpty(CStr(row(0))) Then
                        If IsDBNull(row(1)) OrElse String.IsNullOrEmpty(CStr(row(1))) Then
                            servers.Add(row(0).ToString().Trim())
                        Else
                            servers.Add(row(0).ToString().Trim() & "\" & row(1).ToString().Trim())
                        End If
                    End If
                Next
            End If
            servers.Sort()
            cmbDatasource.AddItems(servers)
        Catch ex As Exception
            MessageBox.Show("Exception happened:" & vbCrLf & ex.Message & vbCrLf &
                                MethodBase.GetCurrentMethod().ToString())
        End Try


    End Sub
    Private Sub CheckRadioButton()
        ' "sa" is filled in only when the user clicks the SQL radio button, not when the setter
        ' checks it from code.
        If rbSqlAuth.Focused AndAlso txtUsername.Text.Length = 0 Then txtUsername.Text = "sa"
        txtPassword.Enabled = rbSqlAuth.Checked
        txtUsername.Enabled = rbSqlAuth.Checked
    End Sub
    Private Function ValidateConnectionString() As String
        Dim res As String = ""
        Try
            ' The connection is opened and closed only as a test. An empty result means success;
            ' otherwise the exception message is returned.
            Dim cnn As New SqlConnection(Me.ConnectionString)
            cnn.Open()
            cnn.Close()
        Catch ex As Exception
            res = ex.Message
        End Try
        Return res
    End Function
    Private Sub lblColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblColor.Click
        Dim col As New System.Windows.Forms.ColorDialog
        If col.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The colour changes only when the dialog is confirmed with OK.
            lblColor.BackColor = col.Color
        End If
    End Sub
    Private Sub cmbInitialCatalog_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbInitialCatalog.Enter
        ' Static keeps the last server across calls. The comparison ignores case and surrounding
        ' spaces, so re-entering the box for the same server does not reconnect. It is recorded
        ' even when loading fails, so only the button retries that server.
        Static pLastLoadedServer As String = String.Empty
        If Not (String.IsNullOrEmpty(pLastLoadedServer)) _
        AndAlso pLastLoadedServer.Trim.ToLower = Me.cmbDatasource.Text.Trim.ToLower Then
            Exit Sub
        End If
        GetInitialCatalogs()
        pLastLoadedServer = cmbDatasource.Text
    End Sub
    Private Sub btnGetDatabases_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetDatabases.Click
        ' Always reloads, bypassing the same-server check done on entering the box.
        GetInitialCatalogs()
    End Sub
#End Region

End Class
End Namespace

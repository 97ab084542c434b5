Imports FieldFinder.UserControls
Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectionStringEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnectionStringEdit))
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGetServers = New System.Windows.Forms.Button()
        Me.cmbDatasource = New FieldFinder.UserControls.MemComboBox()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.groupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbSqlAuth = New System.Windows.Forms.RadioButton()
        Me.rbWinAuth = New System.Windows.Forms.RadioButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnGetDatabases = New System.Windows.Forms.Button()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRepoprtServer = New System.Windows.Forms.Label()
        Me.cmbInitialCatalog = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.groupBox1.SuspendLayout()
        Me.groupBox3.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.btnGetServers)
        Me.groupBox1.Controls.Add(Me.cmbDatasource)
        Me.groupBox1.Controls.Add(Me.lblServer)
        Me.groupBox1.Controls.Add(Me.groupBox3)
        Me.groupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox1.Location = New System.Drawing.Point(12, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(479, 225)
        Me.groupBox1.TabIndex = 0
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "SQL Server Connection"
        '
        'btnGetServers
        '
        Me.btnGetServers.BackColor = System.Drawing.Color.Transparent
        Me.btnGetServers.BackgroundImage = Global.FieldFinder.My.Resources.Resources.imgRefresh
        Me.btnGetServers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGetServers.FlatAppearance.BorderSize = 0
        Me.btnGetServers.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetServers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGetServers.Location = New System.Drawing.Point(447, 23)
        Me.btnGetServers.Name = "btnGetServers"
        Me.btnGetServers.Size = New System.Drawing.Size(27, 27)
        Me.btnGetServers.TabIndex = 2
        Me.btnGetServers.UseVisualStyleBackColor = False
        '
        'cmbDatasource
        '
        Me.cmbDatasource.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDatasource.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDatasource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDatasource.FormattingEnabled = True
        Me.cmbDatasource.Location = New System.Drawing.Point(99, 26)
        Me.cmbDatasource.Name = "cmbDatasource"
        Me.cmbDatasource.Size = New System.Drawing.Size(344, 21)
        Me.cmbDatasource.TabIndex = 1
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblServer.Location = New System.Drawing.Point(9, 29)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(87, 13)
        Me.lblServer.TabIndex = 0
        Me.lblServer.Text = "Server name:"
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.rbSqlAuth)
        Me.groupBox3.Controls.Add(Me.rbWinAuth)
        Me.groupBox3.Controls.Add(Me.txtPassword)
        Me.groupBox3.Controls.Add(Me.txtUsername)
        Me.groupBox3.Controls.Add(Me.label5)
        Me.groupBox3.Controls.Add(Me.label4)
        Me.groupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox3.Location = New System.Drawing.Point(14, 76)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(429, 137)
        Me.groupBox3.TabIndex = 3
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "User Detail"
        '
        'rbSqlAuth
        '
        Me.rbSqlAuth.AutoSize = True
        Me.rbSqlAuth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSqlAuth.Location = New System.Drawing.Point(14, 46)
        Me.rbSqlAuth.Name = "rbSqlAuth"
        Me.rbSqlAuth.Size = New System.Drawing.Size(196, 17)
        Me.rbSqlAuth.TabIndex = 1
        Me.rbSqlAuth.Text = "Use S&ql Server Authentication"
        Me.rbSqlAuth.UseVisualStyleBackColor = True
        '
        'rbWinAuth
        '
        Me.rbWinAuth.AutoSize = True
        Me.rbWinAuth.Checked = True
        Me.rbWinAuth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWinAuth.Location = New System.Drawing.Point(14, 23)
        Me.rbWinAuth.Name = "rbWinAuth"
        Me.rbWinAuth.Size = New System.Drawing.Size(185, 17)
        Me.rbWinAuth.TabIndex = 0
        Me.rbWinAuth.TabStop = True
        Me.rbWinAuth.Text = "Use &Windows Authentication"
        Me.rbWinAuth.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(122, 97)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(289, 21)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(122, 71)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(289, 21)
        Me.txtUsername.TabIndex = 4
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label5.Location = New System.Drawing.Point(53, 100)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(66, 13)
        Me.label5.TabIndex = 3
        Me.label5.Text = "Password:"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label4.Location = New System.Drawing.Point(45, 74)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 13)
        Me.label4.TabIndex = 2
        Me.label4.Text = "User name:"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.btnGetDatabases)
        Me.groupBox2.Controls.Add(Me.lblColor)
        Me.groupBox2.Controls.Add(Me.Label1)
        Me.groupBox2.Controls.Add(Me.lblRepoprtServer)
        Me.groupBox2.Controls.Add(Me.cmbInitialCatalog)
        Me.groupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox2.Location = New System.Drawing.Point(12, 245)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(479, 92)
        Me.groupBox2.TabIndex = 1
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Select a Database"
        '
        'btnGetDatabases
        '
        Me.btnGetDatabases.BackColor = System.Drawing.Color.Transparent
        Me.btnGetDatabases.BackgroundImage = Global.FieldFinder.My.Resources.Resources.imgRefresh
        Me.btnGetDatabases.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGetDatabases.FlatAppearance.BorderSize = 0
        Me.btnGetDatabases.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetDatabases.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGetDatabases.Location = New System.Drawing.Point(447, 22)
        Me.btnGetDatabases.Name = "btnGetDatabases"
        Me.btnGetDatabases.Size = New System.Drawing.Size(27, 27)
        Me.btnGetDatabases.TabIndex = 2
        Me.btnGetDatabases.UseVisualStyleBackColor = False
        '
        'lblColor
        '
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor.Location = New System.Drawing.Point(109, 57)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(25, 23)
        Me.lblColor.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(9, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Pick Color :"
        '
        'lblRepoprtServer
        '
        Me.lblRepoprtServer.AutoSize = True
        Me.lblRepoprtServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRepoprtServer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRepoprtServer.Location = New System.Drawing.Point(9, 29)
        Me.lblRepoprtServer.Name = "lblRepoprtServer"
        Me.lblRepoprtServer.Size = New System.Drawing.Size(102, 13)
        Me.lblRepoprtServer.TabIndex = 0
        Me.lblRepoprtServer.Text = "Database name:"
        '
        'cmbInitialCatalog
        '
        Me.cmbInitialCatalog.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbInitialCatalog.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbInitialCatalog.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInitialCatalog.FormattingEnabled = True
        Me.cmbInitialCatalog.Location = New System.Drawing.Point(113, 25)
        Me.cmbInitialCatalog.Name = "cmbInitialCatalog"
        Me.cmbInitialCatalog.Size = New System.Drawing.Size(330, 21)
        Me.cmbInitialCatalog.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.FieldFinder.My.Resources.Resources.imgCancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(416, 343)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "     &Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.Image = Global.FieldFinder.My.Resources.Resources.imgTest
        Me.btnTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTest.Location = New System.Drawing.Point(333, 343)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 30)
        Me.btnTest.TabIndex = 3
        Me.btnTest.Text = "&Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = Global.FieldFinder.My.Resources.Resources.imgOk
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(250, 343)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "  &OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmConnectionStringEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(503, 381)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnectionStringEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connection String "
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents lblServer As System.Windows.Forms.Label
    Private WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents rbSqlAuth As System.Windows.Forms.RadioButton
    Private WithEvents rbWinAuth As System.Windows.Forms.RadioButton
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents lblRepoprtServer As System.Windows.Forms.Label
    Private WithEvents cmbInitialCatalog As System.Windows.Forms.ComboBox
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents cmbDatasource As UserControls.MemComboBox
    Private WithEvents btnGetServers As System.Windows.Forms.Button
    Private WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnGetDatabases As System.Windows.Forms.Button
End Class
End Namespace

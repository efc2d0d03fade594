<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJob2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJob2))
        Me.Ambiance_ThemeContainer1 = New Snap.Ambiance_ThemeContainer()
        Me.gbFTP = New Snap.Ambiance_GroupBox()
        Me.btnFTPNext_3 = New Snap.Ambiance_Button_2()
        Me.Ambiance_Label6 = New Snap.Ambiance_Label()
        Me.Ambiance_Label7 = New Snap.Ambiance_Label()
        Me.txtRemDir = New Snap.Ambiance_TextBox()
        Me.txtHost = New Snap.Ambiance_TextBox()
        Me.Ambiance_Label5 = New Snap.Ambiance_Label()
        Me.Ambiance_Label4 = New Snap.Ambiance_Label()
        Me.Ambiance_Label3 = New Snap.Ambiance_Label()
        Me.Ambiance_Label2 = New Snap.Ambiance_Label()
        Me.txtPassword = New Snap.Ambiance_TextBox()
        Me.txtUsername = New Snap.Ambiance_TextBox()
        Me.ScoutIcon1 = New Snap.ScoutIcon()
        Me.OK_Button = New Snap.Ambiance_Button_2()
        Me.Cancel_Button = New Snap.Ambiance_Button_2()
        Me.gbCommand = New Snap.Ambiance_GroupBox()
        Me.txtCommand = New Snap.Ambiance_TextBox()
        Me.gb4 = New Snap.Ambiance_GroupBox()
        Me.btnBrowse = New Snap.Ambiance_Button_2()
        Me.txtFileName = New Snap.Ambiance_TextBox()
        Me.btnNext4 = New Snap.Ambiance_Button_2()
        Me.gb3 = New Snap.Ambiance_GroupBox()
        Me.numBatchSize = New System.Windows.Forms.NumericUpDown()
        Me.lblBatchSize = New Snap.Ambiance_Label()
        Me.btnFilters = New Snap.Ambiance_Button_2()
        Me.btnNext3 = New Snap.Ambiance_Button_2()
        Me.btnMatchHeaders = New Snap.Ambiance_Button_2()
        Me.chkDoHeaders = New Snap.Ambiance_CheckBox()
        Me.btnColumnUp = New Snap.Ambiance_Button_2()
        Me.dgColumns = New System.Windows.Forms.DataGridView()
        Me.btnColumnDown = New Snap.Ambiance_Button_2()
        Me.lstUsed = New System.Windows.Forms.ListBox()
        Me.btnRemoveColumn = New Snap.Ambiance_Button_2()
        Me.btnAddColumn = New Snap.Ambiance_Button_2()
        Me.Label2 = New Snap.Ambiance_Label()
        Me.Ambiance_Label1 = New Snap.Ambiance_Label()
        Me.gb2 = New Snap.Ambiance_GroupBox()
        Me.cmbDataType = New Snap.Ambiance_ComboBox()
        Me.btnNext2 = New Snap.Ambiance_Button_2()
        Me.gb1 = New Snap.Ambiance_GroupBox()
        Me.rbTemplate = New Snap.Ambiance_RadioButton()
        Me.rbFTP = New Snap.Ambiance_RadioButton()
        Me.btnNext1 = New Snap.Ambiance_Button_2()
        Me.rbPrint = New Snap.Ambiance_RadioButton()
        Me.rbDelete = New Snap.Ambiance_RadioButton()
        Me.rbImport = New Snap.Ambiance_RadioButton()
        Me.rbExport = New Snap.Ambiance_RadioButton()
        Me.Ambiance_ControlBox1 = New Snap.Ambiance_ControlBox()
        Me.Ambiance_ThemeContainer1.SuspendLayout()
        Me.gbFTP.SuspendLayout()
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCommand.SuspendLayout()
        Me.gb4.SuspendLayout()
        Me.gb3.SuspendLayout()
        CType(Me.numBatchSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb2.SuspendLayout()
        Me.gb1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ambiance_ThemeContainer1
        '
        Me.Ambiance_ThemeContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gbFTP)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.ScoutIcon1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.OK_Button)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Cancel_Button)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gbCommand)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gb4)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gb3)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gb2)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.gb1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_ControlBox1)
        Me.Ambiance_ThemeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ambiance_ThemeContainer1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Ambiance_ThemeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.Ambiance_ThemeContainer1.Name = "Ambiance_ThemeContainer1"
        Me.Ambiance_ThemeContainer1.Padding = New System.Windows.Forms.Padding(20, 56, 20, 16)
        Me.Ambiance_ThemeContainer1.RoundCorners = True
        Me.Ambiance_ThemeContainer1.Sizable = True
        Me.Ambiance_ThemeContainer1.Size = New System.Drawing.Size(720, 596)
        Me.Ambiance_ThemeContainer1.SmartBounds = True
        Me.Ambiance_ThemeContainer1.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Ambiance_ThemeContainer1.TabIndex = 0
        Me.Ambiance_ThemeContainer1.Text = "Job Setup"
        '
        'gbFTP
        '
        Me.gbFTP.Controls.Add(Me.btnFTPNext_3)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label6)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label7)
        Me.gbFTP.Controls.Add(Me.txtRemDir)
        Me.gbFTP.Controls.Add(Me.txtHost)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label5)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label4)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label3)
        Me.gbFTP.Controls.Add(Me.Ambiance_Label2)
        Me.gbFTP.Controls.Add(Me.txtPassword)
        Me.gbFTP.Controls.Add(Me.txtUsername)
        Me.gbFTP.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gbFTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gbFTP.Location = New System.Drawing.Point(12, 151)
        Me.gbFTP.Name = "gbFTP"
        Me.gbFTP.Size = New System.Drawing.Size(696, 234)
        Me.gbFTP.TabIndex = 16
        Me.gbFTP.TabStop = False
        Me.gbFTP.Text = "FTP"
        Me.gbFTP.Visible = False
        '
        'btnFTPNext_3
        '
        Me.btnFTPNext_3.BackColor = System.Drawing.Color.Transparent
        Me.btnFTPNext_3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFTPNext_3.Image = Nothing
        Me.btnFTPNext_3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFTPNext_3.Location = New System.Drawing.Point(615, 204)
        Me.btnFTPNext_3.Name = "btnFTPNext_3"
        Me.btnFTPNext_3.Size = New System.Drawing.Size(75, 23)
        Me.btnFTPNext_3.TabIndex = 7
        Me.btnFTPNext_3.Text = "Next"
        Me.btnFTPNext_3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Ambiance_Label6
        '
        Me.Ambiance_Label6.AutoSize = True
        Me.Ambiance_Label6.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label6.Location = New System.Drawing.Point(298, 152)
        Me.Ambiance_Label6.Name = "Ambiance_Label6"
        Me.Ambiance_Label6.Size = New System.Drawing.Size(126, 20)
        Me.Ambiance_Label6.TabIndex = 19
        Me.Ambiance_Label6.Text = "Remote Directory"
        '
        'Ambiance_Label7
        '
        Me.Ambiance_Label7.AutoSize = True
        Me.Ambiance_Label7.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label7.Location = New System.Drawing.Point(11, 152)
        Me.Ambiance_Label7.Name = "Ambiance_Label7"
        Me.Ambiance_Label7.Size = New System.Drawing.Size(40, 20)
        Me.Ambiance_Label7.TabIndex = 18
        Me.Ambiance_Label7.Text = "Host"
        '
        'txtRemDir
        '
        Me.txtRemDir.BackColor = System.Drawing.Color.Transparent
        Me.txtRemDir.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtRemDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtRemDir.Location = New System.Drawing.Point(427, 149)
        Me.txtRemDir.MaxLength = 32767
        Me.txtRemDir.Multiline = False
        Me.txtRemDir.Name = "txtRemDir"
        Me.txtRemDir.ReadOnly = False
        Me.txtRemDir.Size = New System.Drawing.Size(190, 28)
        Me.txtRemDir.TabIndex = 17
        Me.txtRemDir.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtRemDir.UseSystemPasswordChar = False
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.Color.Transparent
        Me.txtHost.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtHost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtHost.Location = New System.Drawing.Point(89, 149)
        Me.txtHost.MaxLength = 32767
        Me.txtHost.Multiline = False
        Me.txtHost.Name = "txtHost"
        Me.txtHost.ReadOnly = False
        Me.txtHost.Size = New System.Drawing.Size(190, 28)
        Me.txtHost.TabIndex = 16
        Me.txtHost.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtHost.UseSystemPasswordChar = False
        '
        'Ambiance_Label5
        '
        Me.Ambiance_Label5.AutoSize = True
        Me.Ambiance_Label5.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label5.Location = New System.Drawing.Point(10, 126)
        Me.Ambiance_Label5.Name = "Ambiance_Label5"
        Me.Ambiance_Label5.Size = New System.Drawing.Size(85, 20)
        Me.Ambiance_Label5.TabIndex = 15
        Me.Ambiance_Label5.Text = "Destination"
        '
        'Ambiance_Label4
        '
        Me.Ambiance_Label4.AutoSize = True
        Me.Ambiance_Label4.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label4.Location = New System.Drawing.Point(353, 52)
        Me.Ambiance_Label4.Name = "Ambiance_Label4"
        Me.Ambiance_Label4.Size = New System.Drawing.Size(71, 20)
        Me.Ambiance_Label4.TabIndex = 14
        Me.Ambiance_Label4.Text = "Password"
        '
        'Ambiance_Label3
        '
        Me.Ambiance_Label3.AutoSize = True
        Me.Ambiance_Label3.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label3.Location = New System.Drawing.Point(11, 52)
        Me.Ambiance_Label3.Name = "Ambiance_Label3"
        Me.Ambiance_Label3.Size = New System.Drawing.Size(75, 20)
        Me.Ambiance_Label3.TabIndex = 13
        Me.Ambiance_Label3.Text = "Username"
        '
        'Ambiance_Label2
        '
        Me.Ambiance_Label2.AutoSize = True
        Me.Ambiance_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label2.Location = New System.Drawing.Point(10, 24)
        Me.Ambiance_Label2.Name = "Ambiance_Label2"
        Me.Ambiance_Label2.Size = New System.Drawing.Size(83, 20)
        Me.Ambiance_Label2.TabIndex = 12
        Me.Ambiance_Label2.Text = "Credentials"
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.Transparent
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtPassword.Location = New System.Drawing.Point(427, 49)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Multiline = False
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = False
        Me.txtPassword.Size = New System.Drawing.Size(190, 28)
        Me.txtPassword.TabIndex = 11
        Me.txtPassword.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.Color.Transparent
        Me.txtUsername.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtUsername.Location = New System.Drawing.Point(89, 49)
        Me.txtUsername.MaxLength = 32767
        Me.txtUsername.Multiline = False
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = False
        Me.txtUsername.Size = New System.Drawing.Size(190, 28)
        Me.txtUsername.TabIndex = 9
        Me.txtUsername.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUsername.UseSystemPasswordChar = False
        '
        'ScoutIcon1
        '
        Me.ScoutIcon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScoutIcon1.BackColor = System.Drawing.Color.Transparent
        Me.ScoutIcon1.Image = CType(resources.GetObject("ScoutIcon1.Image"), System.Drawing.Image)
        Me.ScoutIcon1.Location = New System.Drawing.Point(683, 5)
        Me.ScoutIcon1.Name = "ScoutIcon1"
        Me.ScoutIcon1.Size = New System.Drawing.Size(32, 32)
        Me.ScoutIcon1.TabIndex = 9
        Me.ScoutIcon1.TabStop = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.OK_Button.Image = Nothing
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_Button.Location = New System.Drawing.Point(547, 560)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "OK"
        Me.OK_Button.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Cancel_Button.Image = Nothing
        Me.Cancel_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel_Button.Location = New System.Drawing.Point(628, 560)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'gbCommand
        '
        Me.gbCommand.Controls.Add(Me.txtCommand)
        Me.gbCommand.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gbCommand.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gbCommand.Location = New System.Drawing.Point(12, 446)
        Me.gbCommand.Name = "gbCommand"
        Me.gbCommand.Size = New System.Drawing.Size(696, 108)
        Me.gbCommand.TabIndex = 7
        Me.gbCommand.TabStop = False
        Me.gbCommand.Text = "Command Line"
        '
        'txtCommand
        '
        Me.txtCommand.BackColor = System.Drawing.Color.Transparent
        Me.txtCommand.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtCommand.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtCommand.Location = New System.Drawing.Point(9, 21)
        Me.txtCommand.MaxLength = 32767
        Me.txtCommand.Multiline = True
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.ReadOnly = True
        Me.txtCommand.Size = New System.Drawing.Size(682, 81)
        Me.txtCommand.TabIndex = 5
        Me.txtCommand.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCommand.UseSystemPasswordChar = False
        '
        'gb4
        '
        Me.gb4.Controls.Add(Me.btnBrowse)
        Me.gb4.Controls.Add(Me.txtFileName)
        Me.gb4.Controls.Add(Me.btnNext4)
        Me.gb4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gb4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gb4.Location = New System.Drawing.Point(12, 391)
        Me.gb4.Name = "gb4"
        Me.gb4.Size = New System.Drawing.Size(696, 54)
        Me.gb4.TabIndex = 6
        Me.gb4.TabStop = False
        Me.gb4.Text = "Filename"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBrowse.Image = Nothing
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(535, 21)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.Transparent
        Me.txtFileName.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtFileName.Location = New System.Drawing.Point(9, 21)
        Me.txtFileName.MaxLength = 32767
        Me.txtFileName.Multiline = False
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = False
        Me.txtFileName.Size = New System.Drawing.Size(520, 28)
        Me.txtFileName.TabIndex = 5
        Me.txtFileName.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFileName.UseSystemPasswordChar = False
        '
        'btnNext4
        '
        Me.btnNext4.BackColor = System.Drawing.Color.Transparent
        Me.btnNext4.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNext4.Image = Nothing
        Me.btnNext4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext4.Location = New System.Drawing.Point(616, 21)
        Me.btnNext4.Name = "btnNext4"
        Me.btnNext4.Size = New System.Drawing.Size(75, 23)
        Me.btnNext4.TabIndex = 4
        Me.btnNext4.Text = "Next"
        Me.btnNext4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'gb3
        '
        Me.gb3.Controls.Add(Me.numBatchSize)
        Me.gb3.Controls.Add(Me.lblBatchSize)
        Me.gb3.Controls.Add(Me.btnFilters)
        Me.gb3.Controls.Add(Me.btnNext3)
        Me.gb3.Controls.Add(Me.btnMatchHeaders)
        Me.gb3.Controls.Add(Me.chkDoHeaders)
        Me.gb3.Controls.Add(Me.btnColumnUp)
        Me.gb3.Controls.Add(Me.dgColumns)
        Me.gb3.Controls.Add(Me.btnColumnDown)
        Me.gb3.Controls.Add(Me.lstUsed)
        Me.gb3.Controls.Add(Me.btnRemoveColumn)
        Me.gb3.Controls.Add(Me.btnAddColumn)
        Me.gb3.Controls.Add(Me.Label2)
        Me.gb3.Controls.Add(Me.Ambiance_Label1)
        Me.gb3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gb3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gb3.Location = New System.Drawing.Point(12, 151)
        Me.gb3.Name = "gb3"
        Me.gb3.Size = New System.Drawing.Size(696, 239)
        Me.gb3.TabIndex = 6
        Me.gb3.TabStop = False
        Me.gb3.Text = "Columns"
        '
        'numBatchSize
        '
        Me.numBatchSize.Location = New System.Drawing.Point(418, 205)
        Me.numBatchSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBatchSize.Name = "numBatchSize"
        Me.numBatchSize.Size = New System.Drawing.Size(75, 27)
        Me.numBatchSize.TabIndex = 15
        Me.numBatchSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numBatchSize.Visible = False
        '
        'lblBatchSize
        '
        Me.lblBatchSize.AutoSize = True
        Me.lblBatchSize.BackColor = System.Drawing.Color.Transparent
        Me.lblBatchSize.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblBatchSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lblBatchSize.Location = New System.Drawing.Point(335, 208)
        Me.lblBatchSize.Name = "lblBatchSize"
        Me.lblBatchSize.Size = New System.Drawing.Size(77, 20)
        Me.lblBatchSize.TabIndex = 14
        Me.lblBatchSize.Text = "Batch Size"
        Me.lblBatchSize.Visible = False
        '
        'btnFilters
        '
        Me.btnFilters.BackColor = System.Drawing.Color.Transparent
        Me.btnFilters.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnFilters.Image = Nothing
        Me.btnFilters.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFilters.Location = New System.Drawing.Point(535, 209)
        Me.btnFilters.Name = "btnFilters"
        Me.btnFilters.Size = New System.Drawing.Size(75, 23)
        Me.btnFilters.TabIndex = 13
        Me.btnFilters.Text = "Filters"
        Me.btnFilters.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnNext3
        '
        Me.btnNext3.BackColor = System.Drawing.Color.Transparent
        Me.btnNext3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNext3.Image = Nothing
        Me.btnNext3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext3.Location = New System.Drawing.Point(616, 209)
        Me.btnNext3.Name = "btnNext3"
        Me.btnNext3.Size = New System.Drawing.Size(75, 23)
        Me.btnNext3.TabIndex = 6
        Me.btnNext3.Text = "Next"
        Me.btnNext3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnMatchHeaders
        '
        Me.btnMatchHeaders.BackColor = System.Drawing.Color.Transparent
        Me.btnMatchHeaders.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnMatchHeaders.Image = Nothing
        Me.btnMatchHeaders.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMatchHeaders.Location = New System.Drawing.Point(173, 208)
        Me.btnMatchHeaders.Name = "btnMatchHeaders"
        Me.btnMatchHeaders.Size = New System.Drawing.Size(125, 23)
        Me.btnMatchHeaders.TabIndex = 12
        Me.btnMatchHeaders.Text = "Match Headers"
        Me.btnMatchHeaders.TextAlignment = System.Drawing.StringAlignment.Center
        Me.btnMatchHeaders.Visible = False
        '
        'chkDoHeaders
        '
        Me.chkDoHeaders.BackColor = System.Drawing.Color.Transparent
        Me.chkDoHeaders.Checked = False
        Me.chkDoHeaders.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkDoHeaders.Location = New System.Drawing.Point(5, 212)
        Me.chkDoHeaders.Name = "chkDoHeaders"
        Me.chkDoHeaders.Size = New System.Drawing.Size(164, 15)
        Me.chkDoHeaders.TabIndex = 11
        Me.chkDoHeaders.Text = "My CSV has headers"
        '
        'btnColumnUp
        '
        Me.btnColumnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnColumnUp.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnColumnUp.Image = Nothing
        Me.btnColumnUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColumnUp.Location = New System.Drawing.Point(6, 39)
        Me.btnColumnUp.Name = "btnColumnUp"
        Me.btnColumnUp.Size = New System.Drawing.Size(56, 23)
        Me.btnColumnUp.TabIndex = 10
        Me.btnColumnUp.Text = "UP"
        Me.btnColumnUp.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'dgColumns
        '
        Me.dgColumns.AllowUserToAddRows = False
        Me.dgColumns.AllowUserToDeleteRows = False
        Me.dgColumns.AllowUserToResizeColumns = False
        Me.dgColumns.AllowUserToResizeRows = False
        Me.dgColumns.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgColumns.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgColumns.Location = New System.Drawing.Point(286, 38)
        Me.dgColumns.Name = "dgColumns"
        Me.dgColumns.ReadOnly = True
        Me.dgColumns.RowHeadersVisible = False
        Me.dgColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgColumns.Size = New System.Drawing.Size(405, 164)
        Me.dgColumns.TabIndex = 9
        '
        'btnColumnDown
        '
        Me.btnColumnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnColumnDown.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnColumnDown.Image = Nothing
        Me.btnColumnDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColumnDown.Location = New System.Drawing.Point(6, 180)
        Me.btnColumnDown.Name = "btnColumnDown"
        Me.btnColumnDown.Size = New System.Drawing.Size(56, 23)
        Me.btnColumnDown.TabIndex = 5
        Me.btnColumnDown.Text = "DOWN"
        Me.btnColumnDown.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lstUsed
        '
        Me.lstUsed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lstUsed.FormattingEnabled = True
        Me.lstUsed.ItemHeight = 20
        Me.lstUsed.Location = New System.Drawing.Point(68, 38)
        Me.lstUsed.Name = "lstUsed"
        Me.lstUsed.Size = New System.Drawing.Size(178, 164)
        Me.lstUsed.TabIndex = 4
        '
        'btnRemoveColumn
        '
        Me.btnRemoveColumn.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoveColumn.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemoveColumn.Image = Nothing
        Me.btnRemoveColumn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveColumn.Location = New System.Drawing.Point(252, 179)
        Me.btnRemoveColumn.Name = "btnRemoveColumn"
        Me.btnRemoveColumn.Size = New System.Drawing.Size(28, 23)
        Me.btnRemoveColumn.TabIndex = 3
        Me.btnRemoveColumn.Text = ">>"
        Me.btnRemoveColumn.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnAddColumn
        '
        Me.btnAddColumn.BackColor = System.Drawing.Color.Transparent
        Me.btnAddColumn.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddColumn.Image = Nothing
        Me.btnAddColumn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddColumn.Location = New System.Drawing.Point(252, 38)
        Me.btnAddColumn.Name = "btnAddColumn"
        Me.btnAddColumn.Size = New System.Drawing.Size(28, 23)
        Me.btnAddColumn.TabIndex = 2
        Me.btnAddColumn.Text = "<<"
        Me.btnAddColumn.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(260, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Available Columns"
        '
        'Ambiance_Label1
        '
        Me.Ambiance_Label1.AutoSize = True
        Me.Ambiance_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label1.Location = New System.Drawing.Point(43, 16)
        Me.Ambiance_Label1.Name = "Ambiance_Label1"
        Me.Ambiance_Label1.Size = New System.Drawing.Size(103, 20)
        Me.Ambiance_Label1.TabIndex = 0
        Me.Ambiance_Label1.Text = "Used Columns"
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.cmbDataType)
        Me.gb2.Controls.Add(Me.btnNext2)
        Me.gb2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gb2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gb2.Location = New System.Drawing.Point(12, 96)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(696, 54)
        Me.gb2.TabIndex = 5
        Me.gb2.TabStop = False
        Me.gb2.Text = "Datatype"
        '
        'cmbDataType
        '
        Me.cmbDataType.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmbDataType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbDataType.DropDownHeight = 100
        Me.cmbDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataType.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbDataType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.cmbDataType.FormattingEnabled = True
        Me.cmbDataType.HoverSelectionColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbDataType.IntegralHeight = False
        Me.cmbDataType.ItemHeight = 20
        Me.cmbDataType.Location = New System.Drawing.Point(9, 21)
        Me.cmbDataType.Name = "cmbDataType"
        Me.cmbDataType.Size = New System.Drawing.Size(506, 26)
        Me.cmbDataType.StartIndex = 0
        Me.cmbDataType.TabIndex = 5
        '
        'btnNext2
        '
        Me.btnNext2.BackColor = System.Drawing.Color.Transparent
        Me.btnNext2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNext2.Image = Nothing
        Me.btnNext2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext2.Location = New System.Drawing.Point(615, 21)
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.Size = New System.Drawing.Size(75, 23)
        Me.btnNext2.TabIndex = 4
        Me.btnNext2.Text = "Next"
        Me.btnNext2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.rbTemplate)
        Me.gb1.Controls.Add(Me.rbFTP)
        Me.gb1.Controls.Add(Me.btnNext1)
        Me.gb1.Controls.Add(Me.rbPrint)
        Me.gb1.Controls.Add(Me.rbDelete)
        Me.gb1.Controls.Add(Me.rbImport)
        Me.gb1.Controls.Add(Me.rbExport)
        Me.gb1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.gb1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.gb1.Location = New System.Drawing.Point(11, 48)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(697, 48)
        Me.gb1.TabIndex = 1
        Me.gb1.TabStop = False
        Me.gb1.Text = "Direction"
        '
        'rbTemplate
        '
        Me.rbTemplate.BackColor = System.Drawing.Color.Transparent
        Me.rbTemplate.Checked = False
        Me.rbTemplate.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbTemplate.Location = New System.Drawing.Point(458, 26)
        Me.rbTemplate.Name = "rbTemplate"
        Me.rbTemplate.Size = New System.Drawing.Size(140, 15)
        Me.rbTemplate.TabIndex = 6
        Me.rbTemplate.Text = "From Template"
        '
        'rbFTP
        '
        Me.rbFTP.BackColor = System.Drawing.Color.Transparent
        Me.rbFTP.Checked = False
        Me.rbFTP.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbFTP.Location = New System.Drawing.Point(389, 26)
        Me.rbFTP.Name = "rbFTP"
        Me.rbFTP.Size = New System.Drawing.Size(140, 15)
        Me.rbFTP.TabIndex = 5
        Me.rbFTP.Text = "FTP"
        '
        'btnNext1
        '
        Me.btnNext1.BackColor = System.Drawing.Color.Transparent
        Me.btnNext1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNext1.Image = Nothing
        Me.btnNext1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext1.Location = New System.Drawing.Point(616, 18)
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.Size = New System.Drawing.Size(75, 23)
        Me.btnNext1.TabIndex = 4
        Me.btnNext1.Text = "Next"
        Me.btnNext1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'rbPrint
        '
        Me.rbPrint.BackColor = System.Drawing.Color.Transparent
        Me.rbPrint.Checked = False
        Me.rbPrint.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbPrint.Location = New System.Drawing.Point(269, 26)
        Me.rbPrint.Name = "rbPrint"
        Me.rbPrint.Size = New System.Drawing.Size(193, 15)
        Me.rbPrint.TabIndex = 3
        Me.rbPrint.Text = "Print Labels"
        '
        'rbDelete
        '
        Me.rbDelete.BackColor = System.Drawing.Color.Transparent
        Me.rbDelete.Checked = False
        Me.rbDelete.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbDelete.Location = New System.Drawing.Point(184, 26)
        Me.rbDelete.Name = "rbDelete"
        Me.rbDelete.Size = New System.Drawing.Size(193, 15)
        Me.rbDelete.TabIndex = 2
        Me.rbDelete.Text = "Delete"
        '
        'rbImport
        '
        Me.rbImport.BackColor = System.Drawing.Color.Transparent
        Me.rbImport.Checked = False
        Me.rbImport.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbImport.Location = New System.Drawing.Point(95, 26)
        Me.rbImport.Name = "rbImport"
        Me.rbImport.Size = New System.Drawing.Size(193, 15)
        Me.rbImport.TabIndex = 1
        Me.rbImport.Text = "Import"
        '
        'rbExport
        '
        Me.rbExport.BackColor = System.Drawing.Color.Transparent
        Me.rbExport.Checked = False
        Me.rbExport.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbExport.Location = New System.Drawing.Point(10, 26)
        Me.rbExport.Name = "rbExport"
        Me.rbExport.Size = New System.Drawing.Size(193, 15)
        Me.rbExport.TabIndex = 0
        Me.rbExport.Text = "Export"
        '
        'Ambiance_ControlBox1
        '
        Me.Ambiance_ControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_ControlBox1.EnableMaximize = True
        Me.Ambiance_ControlBox1.Font = New System.Drawing.Font("Marlett", 7.0!)
        Me.Ambiance_ControlBox1.Location = New System.Drawing.Point(5, 13)
        Me.Ambiance_ControlBox1.Name = "Ambiance_ControlBox1"
        Me.Ambiance_ControlBox1.Size = New System.Drawing.Size(64, 22)
        Me.Ambiance_ControlBox1.TabIndex = 0
        Me.Ambiance_ControlBox1.Text = "Ambiance_ControlBox1"
        '
        'frmJob2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 596)
        Me.Controls.Add(Me.Ambiance_ThemeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(261, 65)
        Me.Name = "frmJob2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Job Setup"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.Ambiance_ThemeContainer1.ResumeLayout(False)
        Me.gbFTP.ResumeLayout(False)
        Me.gbFTP.PerformLayout()
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCommand.ResumeLayout(False)
        Me.gb4.ResumeLayout(False)
        Me.gb3.ResumeLayout(False)
        Me.gb3.PerformLayout()
        CType(Me.numBatchSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb2.ResumeLayout(False)
        Me.gb1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ambiance_ThemeContainer1 As Ambiance_ThemeContainer
    Friend WithEvents Ambiance_ControlBox1 As Ambiance_ControlBox
    Friend WithEvents gb1 As Ambiance_GroupBox
    Friend WithEvents rbExport As Ambiance_RadioButton
    Friend WithEvents btnNext1 As Ambiance_Button_2
    Friend WithEvents rbPrint As Ambiance_RadioButton
    Friend WithEvents rbDelete As Ambiance_RadioButton
    Friend WithEvents rbImport As Ambiance_RadioButton
    Friend WithEvents gb2 As Ambiance_GroupBox
    Friend WithEvents btnNext2 As Ambiance_Button_2
    Friend WithEvents cmbDataType As Ambiance_ComboBox
    Friend WithEvents gb3 As Ambiance_GroupBox
    Friend WithEvents Label2 As Ambiance_Label
    Friend WithEvents Ambiance_Label1 As Ambiance_Label
    Friend WithEvents dgColumns As System.Windows.Forms.DataGridView
    Friend WithEvents btnRemoveColumn As Ambiance_Button_2
    Friend WithEvents btnAddColumn As Ambiance_Button_2
    Friend WithEvents lstUsed As System.Windows.Forms.ListBox
    Friend WithEvents btnColumnDown As Ambiance_Button_2
    Friend WithEvents btnColumnUp As Ambiance_Button_2
    Friend WithEvents chkDoHeaders As Ambiance_CheckBox
    Friend WithEvents btnMatchHeaders As Ambiance_Button_2
    Friend WithEvents btnFilters As Ambiance_Button_2
    Friend WithEvents btnNext3 As Ambiance_Button_2
    Friend WithEvents gb4 As Ambiance_GroupBox
    Friend WithEvents btnNext4 As Ambiance_Button_2
    Friend WithEvents btnBrowse As Ambiance_Button_2
    Friend WithEvents txtFileName As Ambiance_TextBox
    Friend WithEvents gbCommand As Ambiance_GroupBox
    Friend WithEvents txtCommand As Ambiance_TextBox
    Friend WithEvents OK_Button As Ambiance_Button_2
    Friend WithEvents Cancel_Button As Ambiance_Button_2
    Friend WithEvents ScoutIcon1 As ScoutIcon
    Friend WithEvents lblBatchSize As Ambiance_Label
    Friend WithEvents numBatchSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbFTP As Ambiance_RadioButton
    Friend WithEvents gbFTP As Ambiance_GroupBox
    Friend WithEvents Ambiance_Label6 As Ambiance_Label
    Friend WithEvents Ambiance_Label7 As Ambiance_Label
    Friend WithEvents txtRemDir As Ambiance_TextBox
    Friend WithEvents txtHost As Ambiance_TextBox
    Friend WithEvents Ambiance_Label5 As Ambiance_Label
    Friend WithEvents Ambiance_Label4 As Ambiance_Label
    Friend WithEvents Ambiance_Label3 As Ambiance_Label
    Friend WithEvents Ambiance_Label2 As Ambiance_Label
    Friend WithEvents txtPassword As Ambiance_TextBox
    Friend WithEvents txtUsername As Ambiance_TextBox
    Friend WithEvents btnFTPNext_3 As Ambiance_Button_2
    Friend WithEvents rbTemplate As Ambiance_RadioButton
End Class

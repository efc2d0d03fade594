<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup2))
        Me.ColumnHeader0 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.Ambiance_ThemeContainer1 = New Snap.Ambiance_ThemeContainer()
        Me.ScoutIcon1 = New Snap.ScoutIcon()
        Me.TabControl1 = New Snap.Ambiance_TabControl()
        Me.tabJobs = New System.Windows.Forms.TabPage()
        Me.panelResult = New System.Windows.Forms.Panel()
        Me.txtResult = New Snap.CrossThreadTextBox()
        Me.Ambiance_Label2 = New Snap.Ambiance_Label()
        Me.Ambiance_Label1 = New Snap.Ambiance_Label()
        Me.txtCommand = New Snap.Ambiance_TextBox()
        Me.btnDelete = New Snap.Ambiance_Button_2()
        Me.btnEdit = New Snap.Ambiance_Button_2()
        Me.btnAdd = New Snap.Ambiance_Button_2()
        Me.btnRun = New Snap.Ambiance_Button_2()
        Me.lvJobs = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.tabMasterJobs = New System.Windows.Forms.TabPage()
        Me.txtMJResult = New Snap.CrossThreadTextBox()
        Me.Ambiance_Label6 = New Snap.Ambiance_Label()
        Me.lvMJ = New System.Windows.Forms.ListView()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.btnMJDelete = New Snap.Ambiance_Button_2()
        Me.btnMJEdit = New Snap.Ambiance_Button_2()
        Me.btnMJAdd = New Snap.Ambiance_Button_2()
        Me.btnMJRun = New Snap.Ambiance_Button_2()
        Me.tabSched = New System.Windows.Forms.TabPage()
        Me.btnSchedDelete = New Snap.Ambiance_Button_2()
        Me.btnSchedEdit = New Snap.Ambiance_Button_2()
        Me.btnSchedAdd = New Snap.Ambiance_Button_2()
        Me.lvTasks = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.tabTools = New System.Windows.Forms.TabPage()
        Me.btnTestConnection2 = New Snap.Ambiance_Button_2()
        Me.btnCheckQuota = New Snap.Ambiance_Button_2()
        Me.Ambiance_GroupBox1 = New Snap.Ambiance_GroupBox()
        Me.lblToolResult = New Snap.Ambiance_Label()
        Me.tabSetup = New System.Windows.Forms.TabPage()
        Me.Ambiance_Panel1 = New Snap.Ambiance_Panel()
        Me.acc = New Opulos.Core.UI.Accordion()
        Me.txtHost = New Snap.Ambiance_TextBox()
        Me.btnSave = New Snap.Ambiance_Button_2()
        Me.btnTestConnection = New Snap.Ambiance_Button_2()
        Me.txtPassword = New Snap.Ambiance_TextBox()
        Me.txtUsername = New Snap.Ambiance_TextBox()
        Me.Ambiance_Label4 = New Snap.Ambiance_Label()
        Me.Ambiance_Label3 = New Snap.Ambiance_Label()
        Me.Ambiance_ControlBox1 = New Snap.Ambiance_ControlBox()
        Me.Ambiance_ThemeContainer1.SuspendLayout
        CType(Me.ScoutIcon1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabControl1.SuspendLayout
        Me.tabJobs.SuspendLayout
        Me.panelResult.SuspendLayout
        Me.tabMasterJobs.SuspendLayout
        Me.tabSched.SuspendLayout
        Me.tabTools.SuspendLayout
        Me.Ambiance_GroupBox1.SuspendLayout
        Me.tabSetup.SuspendLayout
        Me.Ambiance_Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'ColumnHeader0
        '
        Me.ColumnHeader0.Text = ""
        Me.ColumnHeader0.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Direction"
        Me.ColumnHeader3.Width = 63
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Data Type"
        Me.ColumnHeader4.Width = 78
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Columns"
        Me.ColumnHeader5.Width = 400
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "File"
        Me.ColumnHeader6.Width = 110
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.DisplayIndex = 3
        Me.ColumnHeader10.Width = 3
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.DisplayIndex = 0
        Me.ColumnHeader11.Text = "Name"
        Me.ColumnHeader11.Width = 57
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.DisplayIndex = 1
        Me.ColumnHeader12.Text = "Description"
        Me.ColumnHeader12.Width = 150
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.DisplayIndex = 2
        Me.ColumnHeader13.Text = "Run on"
        Me.ColumnHeader13.Width = 454
        '
        'Ambiance_ThemeContainer1
        '
        Me.Ambiance_ThemeContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(243,Byte),Integer))
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.ScoutIcon1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.TabControl1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_ControlBox1)
        Me.Ambiance_ThemeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ambiance_ThemeContainer1.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.Ambiance_ThemeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.Ambiance_ThemeContainer1.Name = "Ambiance_ThemeContainer1"
        Me.Ambiance_ThemeContainer1.Padding = New System.Windows.Forms.Padding(20, 56, 20, 16)
        Me.Ambiance_ThemeContainer1.RoundCorners = true
        Me.Ambiance_ThemeContainer1.Sizable = true
        Me.Ambiance_ThemeContainer1.Size = New System.Drawing.Size(895, 636)
        Me.Ambiance_ThemeContainer1.SmartBounds = true
        Me.Ambiance_ThemeContainer1.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Ambiance_ThemeContainer1.TabIndex = 0
        Me.Ambiance_ThemeContainer1.Text = "Scout SNAP"
        '
        'ScoutIcon1
        '
        Me.ScoutIcon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ScoutIcon1.BackColor = System.Drawing.Color.Transparent
        Me.ScoutIcon1.Image = CType(resources.GetObject("ScoutIcon1.Image"),System.Drawing.Image)
        Me.ScoutIcon1.Location = New System.Drawing.Point(855, 8)
        Me.ScoutIcon1.Name = "ScoutIcon1"
        Me.ScoutIcon1.Size = New System.Drawing.Size(32, 32)
        Me.ScoutIcon1.TabIndex = 3
        Me.ScoutIcon1.TabStop = false
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabJobs)
        Me.TabControl1.Controls.Add(Me.tabMasterJobs)
        Me.TabControl1.Controls.Add(Me.tabSched)
        Me.TabControl1.Controls.Add(Me.tabTools)
        Me.TabControl1.Controls.Add(Me.tabSetup)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 12!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(80, 24)
        Me.TabControl1.Location = New System.Drawing.Point(20, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(855, 564)
        Me.TabControl1.TabIndex = 1
        '
        'tabJobs
        '
        Me.tabJobs.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.tabJobs.Controls.Add(Me.panelResult)
        Me.tabJobs.Controls.Add(Me.btnDelete)
        Me.tabJobs.Controls.Add(Me.btnEdit)
        Me.tabJobs.Controls.Add(Me.btnAdd)
        Me.tabJobs.Controls.Add(Me.btnRun)
        Me.tabJobs.Controls.Add(Me.lvJobs)
        Me.tabJobs.Location = New System.Drawing.Point(4, 28)
        Me.tabJobs.Name = "tabJobs"
        Me.tabJobs.Padding = New System.Windows.Forms.Padding(3)
        Me.tabJobs.Size = New System.Drawing.Size(847, 532)
        Me.tabJobs.TabIndex = 0
        Me.tabJobs.Text = "Jobs"
        '
        'panelResult
        '
        Me.panelResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelResult.Controls.Add(Me.txtResult)
        Me.panelResult.Controls.Add(Me.Ambiance_Label2)
        Me.panelResult.Controls.Add(Me.Ambiance_Label1)
        Me.panelResult.Controls.Add(Me.txtCommand)
        Me.panelResult.Location = New System.Drawing.Point(3, 296)
        Me.panelResult.Name = "panelResult"
        Me.panelResult.Size = New System.Drawing.Size(838, 233)
        Me.panelResult.TabIndex = 12
        '
        'txtResult
        '
        Me.txtResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtResult.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtResult.Location = New System.Drawing.Point(87, 65)
        Me.txtResult.Multiline = true
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(744, 165)
        Me.txtResult.TabIndex = 11
        '
        'Ambiance_Label2
        '
        Me.Ambiance_Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Ambiance_Label2.AutoSize = true
        Me.Ambiance_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label2.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_Label2.Location = New System.Drawing.Point(35, 57)
        Me.Ambiance_Label2.Name = "Ambiance_Label2"
        Me.Ambiance_Label2.Size = New System.Drawing.Size(49, 20)
        Me.Ambiance_Label2.TabIndex = 9
        Me.Ambiance_Label2.Text = "Result"
        '
        'Ambiance_Label1
        '
        Me.Ambiance_Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Ambiance_Label1.AutoSize = true
        Me.Ambiance_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label1.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_Label1.Location = New System.Drawing.Point(7, 3)
        Me.Ambiance_Label1.Name = "Ambiance_Label1"
        Me.Ambiance_Label1.Size = New System.Drawing.Size(78, 20)
        Me.Ambiance_Label1.TabIndex = 7
        Me.Ambiance_Label1.Text = "Command"
        '
        'txtCommand
        '
        Me.txtCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtCommand.BackColor = System.Drawing.Color.Transparent
        Me.txtCommand.Font = New System.Drawing.Font("Tahoma", 11!)
        Me.txtCommand.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer))
        Me.txtCommand.Location = New System.Drawing.Point(87, 3)
        Me.txtCommand.MaxLength = 32767
        Me.txtCommand.Multiline = true
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.ReadOnly = true
        Me.txtCommand.Size = New System.Drawing.Size(746, 59)
        Me.txtCommand.TabIndex = 6
        Me.txtCommand.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCommand.UseSystemPasswordChar = false
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnDelete.Image = Nothing
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(258, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(78, 20)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnEdit.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnEdit.Image = Nothing
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(174, 6)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(78, 20)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.Image = Nothing
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(90, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(78, 20)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.Transparent
        Me.btnRun.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnRun.Image = Nothing
        Me.btnRun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRun.Location = New System.Drawing.Point(6, 6)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(78, 20)
        Me.btnRun.TabIndex = 2
        Me.btnRun.Text = "Run"
        Me.btnRun.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lvJobs
        '
        Me.lvJobs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvJobs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvJobs.Font = New System.Drawing.Font("Segoe UI", 12!)
        Me.lvJobs.FullRowSelect = true
        Me.lvJobs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvJobs.HideSelection = false
        Me.lvJobs.Location = New System.Drawing.Point(0, 29)
        Me.lvJobs.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lvJobs.MultiSelect = false
        Me.lvJobs.Name = "lvJobs"
        Me.lvJobs.Size = New System.Drawing.Size(845, 264)
        Me.lvJobs.TabIndex = 1
        Me.lvJobs.UseCompatibleStateImageBehavior = false
        Me.lvJobs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Direction"
        Me.ColumnHeader2.Width = 84
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Data Type"
        Me.ColumnHeader7.Width = 95
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Columns"
        Me.ColumnHeader8.Width = 521
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "File"
        Me.ColumnHeader9.Width = 124
        '
        'tabMasterJobs
        '
        Me.tabMasterJobs.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.tabMasterJobs.Controls.Add(Me.txtMJResult)
        Me.tabMasterJobs.Controls.Add(Me.Ambiance_Label6)
        Me.tabMasterJobs.Controls.Add(Me.lvMJ)
        Me.tabMasterJobs.Controls.Add(Me.btnMJDelete)
        Me.tabMasterJobs.Controls.Add(Me.btnMJEdit)
        Me.tabMasterJobs.Controls.Add(Me.btnMJAdd)
        Me.tabMasterJobs.Controls.Add(Me.btnMJRun)
        Me.tabMasterJobs.Location = New System.Drawing.Point(4, 28)
        Me.tabMasterJobs.Name = "tabMasterJobs"
        Me.tabMasterJobs.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMasterJobs.Size = New System.Drawing.Size(847, 532)
        Me.tabMasterJobs.TabIndex = 4
        Me.tabMasterJobs.Text = "Job Groups"
        '
        'txtMJResult
        '
        Me.txtMJResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMJResult.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMJResult.Location = New System.Drawing.Point(91, 300)
        Me.txtMJResult.Multiline = true
        Me.txtMJResult.Name = "txtMJResult"
        Me.txtMJResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMJResult.Size = New System.Drawing.Size(744, 226)
        Me.txtMJResult.TabIndex = 13
        '
        'Ambiance_Label6
        '
        Me.Ambiance_Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Ambiance_Label6.AutoSize = true
        Me.Ambiance_Label6.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label6.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_Label6.Location = New System.Drawing.Point(39, 299)
        Me.Ambiance_Label6.Name = "Ambiance_Label6"
        Me.Ambiance_Label6.Size = New System.Drawing.Size(49, 20)
        Me.Ambiance_Label6.TabIndex = 12
        Me.Ambiance_Label6.Text = "Result"
        '
        'lvMJ
        '
        Me.lvMJ.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvMJ.Font = New System.Drawing.Font("Segoe UI", 12!)
        Me.lvMJ.FullRowSelect = true
        Me.lvMJ.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvMJ.HideSelection = false
        Me.lvMJ.Location = New System.Drawing.Point(0, 29)
        Me.lvMJ.Name = "lvMJ"
        Me.lvMJ.Size = New System.Drawing.Size(841, 266)
        Me.lvMJ.TabIndex = 10
        Me.lvMJ.UseCompatibleStateImageBehavior = false
        Me.lvMJ.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Name"
        Me.ColumnHeader18.Width = 162
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Sub Jobs"
        Me.ColumnHeader19.Width = 656
        '
        'btnMJDelete
        '
        Me.btnMJDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnMJDelete.Enabled = false
        Me.btnMJDelete.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnMJDelete.Image = Nothing
        Me.btnMJDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMJDelete.Location = New System.Drawing.Point(258, 6)
        Me.btnMJDelete.Name = "btnMJDelete"
        Me.btnMJDelete.Size = New System.Drawing.Size(78, 20)
        Me.btnMJDelete.TabIndex = 9
        Me.btnMJDelete.Text = "Delete"
        Me.btnMJDelete.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnMJEdit
        '
        Me.btnMJEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnMJEdit.Enabled = false
        Me.btnMJEdit.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnMJEdit.Image = Nothing
        Me.btnMJEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMJEdit.Location = New System.Drawing.Point(174, 6)
        Me.btnMJEdit.Name = "btnMJEdit"
        Me.btnMJEdit.Size = New System.Drawing.Size(78, 20)
        Me.btnMJEdit.TabIndex = 8
        Me.btnMJEdit.Text = "Edit"
        Me.btnMJEdit.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnMJAdd
        '
        Me.btnMJAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnMJAdd.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnMJAdd.Image = Nothing
        Me.btnMJAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMJAdd.Location = New System.Drawing.Point(90, 6)
        Me.btnMJAdd.Name = "btnMJAdd"
        Me.btnMJAdd.Size = New System.Drawing.Size(78, 20)
        Me.btnMJAdd.TabIndex = 7
        Me.btnMJAdd.Text = "Add"
        Me.btnMJAdd.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnMJRun
        '
        Me.btnMJRun.BackColor = System.Drawing.Color.Transparent
        Me.btnMJRun.Enabled = false
        Me.btnMJRun.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnMJRun.Image = Nothing
        Me.btnMJRun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMJRun.Location = New System.Drawing.Point(6, 6)
        Me.btnMJRun.Name = "btnMJRun"
        Me.btnMJRun.Size = New System.Drawing.Size(78, 20)
        Me.btnMJRun.TabIndex = 6
        Me.btnMJRun.Text = "Run"
        Me.btnMJRun.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'tabSched
        '
        Me.tabSched.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.tabSched.Controls.Add(Me.btnSchedDelete)
        Me.tabSched.Controls.Add(Me.btnSchedEdit)
        Me.tabSched.Controls.Add(Me.btnSchedAdd)
        Me.tabSched.Controls.Add(Me.lvTasks)
        Me.tabSched.Location = New System.Drawing.Point(4, 28)
        Me.tabSched.Name = "tabSched"
        Me.tabSched.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSched.Size = New System.Drawing.Size(847, 532)
        Me.tabSched.TabIndex = 1
        Me.tabSched.Text = "Scheduler"
        '
        'btnSchedDelete
        '
        Me.btnSchedDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnSchedDelete.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSchedDelete.Image = Nothing
        Me.btnSchedDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSchedDelete.Location = New System.Drawing.Point(174, 6)
        Me.btnSchedDelete.Name = "btnSchedDelete"
        Me.btnSchedDelete.Size = New System.Drawing.Size(78, 20)
        Me.btnSchedDelete.TabIndex = 20
        Me.btnSchedDelete.Text = "Delete"
        Me.btnSchedDelete.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnSchedEdit
        '
        Me.btnSchedEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnSchedEdit.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSchedEdit.Image = Nothing
        Me.btnSchedEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSchedEdit.Location = New System.Drawing.Point(90, 6)
        Me.btnSchedEdit.Name = "btnSchedEdit"
        Me.btnSchedEdit.Size = New System.Drawing.Size(78, 20)
        Me.btnSchedEdit.TabIndex = 19
        Me.btnSchedEdit.Text = "Edit"
        Me.btnSchedEdit.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnSchedAdd
        '
        Me.btnSchedAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnSchedAdd.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSchedAdd.Image = Nothing
        Me.btnSchedAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSchedAdd.Location = New System.Drawing.Point(6, 6)
        Me.btnSchedAdd.Name = "btnSchedAdd"
        Me.btnSchedAdd.Size = New System.Drawing.Size(78, 20)
        Me.btnSchedAdd.TabIndex = 18
        Me.btnSchedAdd.Text = "Add"
        Me.btnSchedAdd.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lvTasks
        '
        Me.lvTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.lvTasks.Font = New System.Drawing.Font("Segoe UI", 12!)
        Me.lvTasks.FullRowSelect = true
        Me.lvTasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTasks.HideSelection = false
        Me.lvTasks.Location = New System.Drawing.Point(1, 29)
        Me.lvTasks.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lvTasks.MultiSelect = false
        Me.lvTasks.Name = "lvTasks"
        Me.lvTasks.Size = New System.Drawing.Size(837, 379)
        Me.lvTasks.TabIndex = 17
        Me.lvTasks.UseCompatibleStateImageBehavior = false
        Me.lvTasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.DisplayIndex = 3
        Me.ColumnHeader14.Text = ""
        Me.ColumnHeader14.Width = 3
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.DisplayIndex = 0
        Me.ColumnHeader15.Text = "Name"
        Me.ColumnHeader15.Width = 104
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.DisplayIndex = 1
        Me.ColumnHeader16.Text = "Description"
        Me.ColumnHeader16.Width = 246
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.DisplayIndex = 2
        Me.ColumnHeader17.Text = "Run on"
        Me.ColumnHeader17.Width = 461
        '
        'tabTools
        '
        Me.tabTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.tabTools.Controls.Add(Me.btnTestConnection2)
        Me.tabTools.Controls.Add(Me.btnCheckQuota)
        Me.tabTools.Controls.Add(Me.Ambiance_GroupBox1)
        Me.tabTools.Location = New System.Drawing.Point(4, 28)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.Size = New System.Drawing.Size(847, 532)
        Me.tabTools.TabIndex = 2
        Me.tabTools.Text = "Tools"
        '
        'btnTestConnection2
        '
        Me.btnTestConnection2.BackColor = System.Drawing.Color.Transparent
        Me.btnTestConnection2.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnTestConnection2.Image = Nothing
        Me.btnTestConnection2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestConnection2.Location = New System.Drawing.Point(7, 39)
        Me.btnTestConnection2.Name = "btnTestConnection2"
        Me.btnTestConnection2.Size = New System.Drawing.Size(120, 26)
        Me.btnTestConnection2.TabIndex = 2
        Me.btnTestConnection2.Text = "Test Connection"
        Me.btnTestConnection2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnCheckQuota
        '
        Me.btnCheckQuota.BackColor = System.Drawing.Color.Transparent
        Me.btnCheckQuota.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnCheckQuota.Image = Nothing
        Me.btnCheckQuota.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCheckQuota.Location = New System.Drawing.Point(6, 7)
        Me.btnCheckQuota.Name = "btnCheckQuota"
        Me.btnCheckQuota.Size = New System.Drawing.Size(121, 26)
        Me.btnCheckQuota.TabIndex = 1
        Me.btnCheckQuota.Text = "Check Quota"
        Me.btnCheckQuota.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Ambiance_GroupBox1
        '
        Me.Ambiance_GroupBox1.Controls.Add(Me.lblToolResult)
        Me.Ambiance_GroupBox1.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_GroupBox1.Location = New System.Drawing.Point(133, 7)
        Me.Ambiance_GroupBox1.Name = "Ambiance_GroupBox1"
        Me.Ambiance_GroupBox1.Size = New System.Drawing.Size(578, 408)
        Me.Ambiance_GroupBox1.TabIndex = 0
        Me.Ambiance_GroupBox1.TabStop = false
        Me.Ambiance_GroupBox1.Text = "Tool Result"
        '
        'lblToolResult
        '
        Me.lblToolResult.AutoSize = true
        Me.lblToolResult.BackColor = System.Drawing.Color.Transparent
        Me.lblToolResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblToolResult.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.lblToolResult.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.lblToolResult.Location = New System.Drawing.Point(3, 23)
        Me.lblToolResult.Name = "lblToolResult"
        Me.lblToolResult.Size = New System.Drawing.Size(0, 20)
        Me.lblToolResult.TabIndex = 0
        '
        'tabSetup
        '
        Me.tabSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.tabSetup.Controls.Add(Me.Ambiance_Panel1)
        Me.tabSetup.Controls.Add(Me.btnSave)
        Me.tabSetup.Controls.Add(Me.btnTestConnection)
        Me.tabSetup.Controls.Add(Me.txtPassword)
        Me.tabSetup.Controls.Add(Me.txtUsername)
        Me.tabSetup.Controls.Add(Me.Ambiance_Label4)
        Me.tabSetup.Controls.Add(Me.Ambiance_Label3)
        Me.tabSetup.Location = New System.Drawing.Point(4, 28)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.Size = New System.Drawing.Size(847, 532)
        Me.tabSetup.TabIndex = 3
        Me.tabSetup.Text = "Setup"
        '
        'Ambiance_Panel1
        '
        Me.Ambiance_Panel1.BackColor = System.Drawing.Color.White
        Me.Ambiance_Panel1.Controls.Add(Me.acc)
        Me.Ambiance_Panel1.Controls.Add(Me.txtHost)
        Me.Ambiance_Panel1.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Ambiance_Panel1.Location = New System.Drawing.Point(22, 125)
        Me.Ambiance_Panel1.Name = "Ambiance_Panel1"
        Me.Ambiance_Panel1.Size = New System.Drawing.Size(482, 165)
        Me.Ambiance_Panel1.TabIndex = 8
        Me.Ambiance_Panel1.Text = "pnlAdvSetup"
        '
        'acc
        '
        Me.acc.AddResizeBars = true
        Me.acc.AllowMouseResize = true
        Me.acc.AnimateCloseEffect = CType(327688,Opulos.Core.UI.AnimateWindowFlags)
        Me.acc.AnimateCloseMillis = 300
        Me.acc.AnimateOpenEffect = CType(393220,Opulos.Core.UI.AnimateWindowFlags)
        Me.acc.AnimateOpenMillis = 300
        Me.acc.AutoFixDockStyle = true
        Me.acc.AutoScroll = true
        Me.acc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.acc.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.acc.CheckBoxFactory = Nothing
        Me.acc.CheckBoxMargin = CType(New System.Windows.Forms.Padding?(New System.Windows.Forms.Padding(2)),System.Windows.Forms.Padding?)
        Me.acc.ContentBackColor = Nothing
        Me.acc.ContentMargin = CType(New System.Windows.Forms.Padding?(New System.Windows.Forms.Padding(15, 5, 15, 5)),System.Windows.Forms.Padding?)
        Me.acc.ContentPadding = CType(New System.Windows.Forms.Padding?(New System.Windows.Forms.Padding(1)),System.Windows.Forms.Padding?)
        Me.acc.ControlBackColor = Nothing
        Me.acc.ControlMinimumHeightIsItsPreferredHeight = true
        Me.acc.ControlMinimumWidthIsItsPreferredWidth = true
        Me.acc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.acc.DownArrow = Nothing
        Me.acc.FillHeight = true
        Me.acc.FillLastOpened = false
        Me.acc.FillModeGrowOnly = false
        Me.acc.FillResetOnCollapse = false
        Me.acc.FillWidth = true
        Me.acc.GrabCursor = System.Windows.Forms.Cursors.SizeNS
        Me.acc.GrabRequiresPositiveFillWeight = true
        Me.acc.GrabWidth = 6
        Me.acc.GrowAndShrink = true
        Me.acc.Insets = New System.Windows.Forms.Padding(5)
        Me.acc.Location = New System.Drawing.Point(0, 0)
        Me.acc.Name = "acc"
        Me.acc.OpenOnAdd = false
        Me.acc.OpenOneOnly = false
        Me.acc.Padding = New System.Windows.Forms.Padding(5)
        Me.acc.ResizeBarFactory = Nothing
        Me.acc.ResizeBarsAlign = 0.5R
        Me.acc.ResizeBarsArrowKeyDelta = 10
        Me.acc.ResizeBarsFadeInMillis = 800
        Me.acc.ResizeBarsFadeOutMillis = 800
        Me.acc.ResizeBarsFadeProximity = 24
        Me.acc.ResizeBarsFill = 1.0R
        Me.acc.ResizeBarsKeepFocusAfterMouseDrag = false
        Me.acc.ResizeBarsKeepFocusIfControlOutOfView = true
        Me.acc.ResizeBarsKeepFocusOnClick = true
        Me.acc.ResizeBarsMargin = Nothing
        Me.acc.ResizeBarsMinimumLength = 50
        Me.acc.ResizeBarsStayInViewOnArrowKey = true
        Me.acc.ResizeBarsStayInViewOnMouseDrag = true
        Me.acc.ResizeBarsStayVisibleIfFocused = true
        Me.acc.ResizeBarsTabStop = true
        Me.acc.ShowPartiallyVisibleResizeBars = false
        Me.acc.ShowToolMenu = true
        Me.acc.ShowToolMenuOnHoverWhenClosed = false
        Me.acc.ShowToolMenuOnRightClick = true
        Me.acc.ShowToolMenuRequiresPositiveFillWeight = false
        Me.acc.Size = New System.Drawing.Size(482, 165)
        Me.acc.TabIndex = 0
        Me.acc.UpArrow = Nothing
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.Color.Transparent
        Me.txtHost.Font = New System.Drawing.Font("Tahoma", 11!)
        Me.txtHost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer))
        Me.txtHost.Location = New System.Drawing.Point(34, 31)
        Me.txtHost.MaxLength = 32767
        Me.txtHost.Multiline = false
        Me.txtHost.Name = "txtHost"
        Me.txtHost.ReadOnly = false
        Me.txtHost.Size = New System.Drawing.Size(225, 28)
        Me.txtHost.TabIndex = 5
        Me.txtHost.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtHost.UseSystemPasswordChar = false
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnSave.Image = Nothing
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(180, 93)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(121, 26)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnTestConnection
        '
        Me.btnTestConnection.BackColor = System.Drawing.Color.Transparent
        Me.btnTestConnection.Font = New System.Drawing.Font("Segoe UI", 11!, System.Drawing.FontStyle.Bold)
        Me.btnTestConnection.Image = Nothing
        Me.btnTestConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestConnection.Location = New System.Drawing.Point(43, 93)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(121, 26)
        Me.btnTestConnection.TabIndex = 6
        Me.btnTestConnection.Text = "Test"
        Me.btnTestConnection.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.Transparent
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 11!)
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer))
        Me.txtPassword.Location = New System.Drawing.Point(99, 49)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Multiline = false
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = false
        Me.txtPassword.Size = New System.Drawing.Size(225, 28)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPassword.UseSystemPasswordChar = true
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.Color.Transparent
        Me.txtUsername.Font = New System.Drawing.Font("Tahoma", 11!)
        Me.txtUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer))
        Me.txtUsername.Location = New System.Drawing.Point(99, 16)
        Me.txtUsername.MaxLength = 32767
        Me.txtUsername.Multiline = false
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = false
        Me.txtUsername.Size = New System.Drawing.Size(225, 28)
        Me.txtUsername.TabIndex = 3
        Me.txtUsername.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUsername.UseSystemPasswordChar = false
        '
        'Ambiance_Label4
        '
        Me.Ambiance_Label4.AutoSize = true
        Me.Ambiance_Label4.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label4.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_Label4.Location = New System.Drawing.Point(18, 51)
        Me.Ambiance_Label4.Name = "Ambiance_Label4"
        Me.Ambiance_Label4.Size = New System.Drawing.Size(71, 20)
        Me.Ambiance_Label4.TabIndex = 1
        Me.Ambiance_Label4.Text = "Password"
        '
        'Ambiance_Label3
        '
        Me.Ambiance_Label3.AutoSize = true
        Me.Ambiance_Label3.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label3.Font = New System.Drawing.Font("Segoe UI", 11!)
        Me.Ambiance_Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76,Byte),Integer), CType(CType(76,Byte),Integer), CType(CType(77,Byte),Integer))
        Me.Ambiance_Label3.Location = New System.Drawing.Point(18, 18)
        Me.Ambiance_Label3.Name = "Ambiance_Label3"
        Me.Ambiance_Label3.Size = New System.Drawing.Size(75, 20)
        Me.Ambiance_Label3.TabIndex = 0
        Me.Ambiance_Label3.Text = "Username"
        '
        'Ambiance_ControlBox1
        '
        Me.Ambiance_ControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_ControlBox1.EnableMaximize = true
        Me.Ambiance_ControlBox1.Font = New System.Drawing.Font("Marlett", 7!)
        Me.Ambiance_ControlBox1.Location = New System.Drawing.Point(5, 13)
        Me.Ambiance_ControlBox1.Name = "Ambiance_ControlBox1"
        Me.Ambiance_ControlBox1.Size = New System.Drawing.Size(64, 22)
        Me.Ambiance_ControlBox1.TabIndex = 0
        Me.Ambiance_ControlBox1.Text = "Ambiance_ControlBox1"
        '
        'frmSetup2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 636)
        Me.Controls.Add(Me.Ambiance_ThemeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(765, 511)
        Me.Name = "frmSetup2"
        Me.Text = "Scout SNAP"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.Ambiance_ThemeContainer1.ResumeLayout(false)
        CType(Me.ScoutIcon1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabControl1.ResumeLayout(false)
        Me.tabJobs.ResumeLayout(false)
        Me.panelResult.ResumeLayout(false)
        Me.panelResult.PerformLayout
        Me.tabMasterJobs.ResumeLayout(false)
        Me.tabMasterJobs.PerformLayout
        Me.tabSched.ResumeLayout(false)
        Me.tabTools.ResumeLayout(false)
        Me.Ambiance_GroupBox1.ResumeLayout(false)
        Me.Ambiance_GroupBox1.PerformLayout
        Me.tabSetup.ResumeLayout(false)
        Me.tabSetup.PerformLayout
        Me.Ambiance_Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Ambiance_ThemeContainer1 As Ambiance_ThemeContainer
    Friend WithEvents Ambiance_ControlBox1 As Ambiance_ControlBox
    Friend WithEvents TabControl1 As Ambiance_TabControl
    Friend WithEvents tabJobs As System.Windows.Forms.TabPage
    Friend WithEvents tabSched As System.Windows.Forms.TabPage
    Friend WithEvents tabTools As System.Windows.Forms.TabPage
    Friend WithEvents tabSetup As System.Windows.Forms.TabPage
    Friend WithEvents lvJobs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnRun As Ambiance_Button_2
    Friend WithEvents btnDelete As Ambiance_Button_2
    Friend WithEvents btnEdit As Ambiance_Button_2
    Friend WithEvents btnAdd As Ambiance_Button_2
    Friend WithEvents lvTasks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSchedDelete As Ambiance_Button_2
    Friend WithEvents btnSchedEdit As Ambiance_Button_2
    Friend WithEvents btnSchedAdd As Ambiance_Button_2
    Friend WithEvents Ambiance_GroupBox1 As Ambiance_GroupBox
    Friend WithEvents btnCheckQuota As Ambiance_Button_2
    Friend WithEvents btnTestConnection2 As Ambiance_Button_2
    Friend WithEvents lblToolResult As Ambiance_Label
    Friend WithEvents Ambiance_Label3 As Ambiance_Label
    Friend WithEvents Ambiance_Label4 As Ambiance_Label
    Friend WithEvents txtHost As Ambiance_TextBox
    Friend WithEvents txtPassword As Ambiance_TextBox
    Friend WithEvents txtUsername As Ambiance_TextBox
    Friend WithEvents btnTestConnection As Ambiance_Button_2
    Friend WithEvents btnSave As Ambiance_Button_2
    Friend WithEvents ScoutIcon1 As ScoutIcon
    Friend WithEvents tabMasterJobs As System.Windows.Forms.TabPage
    Friend WithEvents btnMJDelete As Ambiance_Button_2
    Friend WithEvents btnMJEdit As Ambiance_Button_2
    Friend WithEvents btnMJAdd As Ambiance_Button_2
    Friend WithEvents btnMJRun As Ambiance_Button_2
    Friend WithEvents lvMJ As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents panelResult As System.Windows.Forms.Panel
    Friend WithEvents Ambiance_Label1 As Ambiance_Label
    Friend WithEvents txtCommand As Ambiance_TextBox
    Friend WithEvents Ambiance_Label6 As Ambiance_Label
    Private WithEvents txtMJResult As CrossThreadTextBox
    Friend WithEvents txtResult As CrossThreadTextBox
    Friend WithEvents Ambiance_Label2 As Ambiance_Label
    Friend WithEvents Ambiance_Panel1 As Ambiance_Panel
    Friend WithEvents acc As Opulos.Core.UI.Accordion
End Class

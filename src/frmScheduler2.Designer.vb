<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduler2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduler2))
        Me.Ambiance_ThemeContainer1 = New Snap.Ambiance_ThemeContainer()
        Me.ScoutIcon1 = New Snap.ScoutIcon()
        Me.btnCancel = New Snap.Ambiance_Button_2()
        Me.btnDone = New Snap.Ambiance_Button_2()
        Me.btnNext2 = New Snap.Ambiance_Button_2()
        Me.GroupBox4 = New Snap.Ambiance_GroupBox()
        Me.txtDesc = New Snap.Ambiance_TextBox()
        Me.Ambiance_Label7 = New Snap.Ambiance_Label()
        Me.txtName = New Snap.Ambiance_TextBox()
        Me.Ambiance_Label6 = New Snap.Ambiance_Label()
        Me.Ambiance_ControlBox1 = New Snap.Ambiance_ControlBox()
        Me.GroupBox3 = New Snap.Ambiance_GroupBox()
        Me.panelRecurs = New System.Windows.Forms.Panel()
        Me.lblRecurType = New Snap.Ambiance_Label()
        Me.numRecurs = New System.Windows.Forms.NumericUpDown()
        Me.Ambiance_Label5 = New Snap.Ambiance_Label()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.Ambiance_Label4 = New Snap.Ambiance_Label()
        Me.panelWeekly = New System.Windows.Forms.Panel()
        Me.Ambiance_Label2 = New Snap.Ambiance_Label()
        Me.dtpRepEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpRepStart = New System.Windows.Forms.DateTimePicker()
        Me.Ambiance_Label1 = New Snap.Ambiance_Label()
        Me.rbHours = New Snap.Ambiance_RadioButton()
        Me.rbMinutes = New Snap.Ambiance_RadioButton()
        Me.numInterval = New Snap.Ambiance_NumericUpDown()
        Me.chkRepitition = New Snap.Ambiance_CheckBox()
        Me.chkSat = New Snap.Ambiance_CheckBox()
        Me.chkFri = New Snap.Ambiance_CheckBox()
        Me.chkThurs = New Snap.Ambiance_CheckBox()
        Me.chkWed = New Snap.Ambiance_CheckBox()
        Me.chkTues = New Snap.Ambiance_CheckBox()
        Me.chkMon = New Snap.Ambiance_CheckBox()
        Me.chkSun = New Snap.Ambiance_CheckBox()
        Me.panelMonthly = New System.Windows.Forms.Panel()
        Me.monthlyDays = New Microsoft.Win32.TaskScheduler.DropDownCheckList()
        Me.monthlyOnDOW = New Microsoft.Win32.TaskScheduler.DropDownCheckList()
        Me.monthlyOnWeek = New Microsoft.Win32.TaskScheduler.DropDownCheckList()
        Me.rbDates = New Snap.Ambiance_RadioButton()
        Me.rbDays = New Snap.Ambiance_RadioButton()
        Me.monthlyMonths = New Microsoft.Win32.TaskScheduler.DropDownCheckList()
        Me.Ambiance_Label3 = New Snap.Ambiance_Label()
        Me.GroupBox2 = New Snap.Ambiance_GroupBox()
        Me.rbMonthly = New Snap.Ambiance_RadioButton()
        Me.rbWeekly = New Snap.Ambiance_RadioButton()
        Me.rbDaily = New Snap.Ambiance_RadioButton()
        Me.Ambiance_GroupBox1 = New Snap.Ambiance_GroupBox()
        Me.lvJobs = New System.Windows.Forms.ListView()
        Me.ColumnHeader0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ambiance_ThemeContainer1.SuspendLayout()
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.panelRecurs.SuspendLayout()
        CType(Me.numRecurs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelWeekly.SuspendLayout()
        Me.panelMonthly.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Ambiance_GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ambiance_ThemeContainer1
        '
        Me.Ambiance_ThemeContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.ScoutIcon1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnCancel)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnDone)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnNext2)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.GroupBox4)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_ControlBox1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.GroupBox3)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.GroupBox2)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_GroupBox1)
        Me.Ambiance_ThemeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ambiance_ThemeContainer1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Ambiance_ThemeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.Ambiance_ThemeContainer1.Name = "Ambiance_ThemeContainer1"
        Me.Ambiance_ThemeContainer1.Padding = New System.Windows.Forms.Padding(20, 56, 20, 16)
        Me.Ambiance_ThemeContainer1.RoundCorners = True
        Me.Ambiance_ThemeContainer1.Sizable = True
        Me.Ambiance_ThemeContainer1.Size = New System.Drawing.Size(886, 625)
        Me.Ambiance_ThemeContainer1.SmartBounds = True
        Me.Ambiance_ThemeContainer1.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Ambiance_ThemeContainer1.TabIndex = 0
        Me.Ambiance_ThemeContainer1.Text = "Scheduler"
        '
        'ScoutIcon1
        '
        Me.ScoutIcon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScoutIcon1.BackColor = System.Drawing.Color.Transparent
        Me.ScoutIcon1.Image = CType(resources.GetObject("ScoutIcon1.Image"), System.Drawing.Image)
        Me.ScoutIcon1.Location = New System.Drawing.Point(849, 5)
        Me.ScoutIcon1.Name = "ScoutIcon1"
        Me.ScoutIcon1.Size = New System.Drawing.Size(32, 32)
        Me.ScoutIcon1.TabIndex = 8
        Me.ScoutIcon1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(663, 570)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 20)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.Transparent
        Me.btnDone.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDone.Image = Nothing
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.Location = New System.Drawing.Point(785, 570)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(78, 20)
        Me.btnDone.TabIndex = 6
        Me.btnDone.Text = "Done"
        Me.btnDone.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnNext2
        '
        Me.btnNext2.BackColor = System.Drawing.Color.Transparent
        Me.btnNext2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnNext2.Image = Nothing
        Me.btnNext2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext2.Location = New System.Drawing.Point(663, 488)
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.Size = New System.Drawing.Size(78, 20)
        Me.btnNext2.TabIndex = 5
        Me.btnNext2.Text = "Next"
        Me.btnNext2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDesc)
        Me.GroupBox4.Controls.Add(Me.Ambiance_Label7)
        Me.GroupBox4.Controls.Add(Me.txtName)
        Me.GroupBox4.Controls.Add(Me.Ambiance_Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 521)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(640, 90)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "About"
        '
        'txtDesc
        '
        Me.txtDesc.BackColor = System.Drawing.Color.Transparent
        Me.txtDesc.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtDesc.Location = New System.Drawing.Point(199, 46)
        Me.txtDesc.MaxLength = 32767
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ReadOnly = False
        Me.txtDesc.Size = New System.Drawing.Size(422, 28)
        Me.txtDesc.TabIndex = 3
        Me.txtDesc.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDesc.UseSystemPasswordChar = False
        '
        'Ambiance_Label7
        '
        Me.Ambiance_Label7.AutoSize = True
        Me.Ambiance_Label7.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label7.Location = New System.Drawing.Point(195, 23)
        Me.Ambiance_Label7.Name = "Ambiance_Label7"
        Me.Ambiance_Label7.Size = New System.Drawing.Size(85, 20)
        Me.Ambiance_Label7.TabIndex = 2
        Me.Ambiance_Label7.Text = "Description"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Transparent
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtName.Location = New System.Drawing.Point(6, 46)
        Me.txtName.MaxLength = 32767
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = False
        Me.txtName.Size = New System.Drawing.Size(177, 28)
        Me.txtName.TabIndex = 1
        Me.txtName.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.UseSystemPasswordChar = False
        '
        'Ambiance_Label6
        '
        Me.Ambiance_Label6.AutoSize = True
        Me.Ambiance_Label6.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label6.Location = New System.Drawing.Point(2, 23)
        Me.Ambiance_Label6.Name = "Ambiance_Label6"
        Me.Ambiance_Label6.Size = New System.Drawing.Size(49, 20)
        Me.Ambiance_Label6.TabIndex = 0
        Me.Ambiance_Label6.Text = "Name"
        '
        'Ambiance_ControlBox1
        '
        Me.Ambiance_ControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_ControlBox1.EnableMaximize = True
        Me.Ambiance_ControlBox1.Font = New System.Drawing.Font("Marlett", 7.0!)
        Me.Ambiance_ControlBox1.Location = New System.Drawing.Point(5, 13)
        Me.Ambiance_ControlBox1.Name = "Ambiance_ControlBox1"
        Me.Ambiance_ControlBox1.Size = New System.Drawing.Size(64, 22)
        Me.Ambiance_ControlBox1.TabIndex = 3
        Me.Ambiance_ControlBox1.Text = "Ambiance_ControlBox1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.panelRecurs)
        Me.GroupBox3.Controls.Add(Me.dtpTime)
        Me.GroupBox3.Controls.Add(Me.Ambiance_Label4)
        Me.GroupBox3.Controls.Add(Me.panelWeekly)
        Me.GroupBox3.Controls.Add(Me.panelMonthly)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(112, 364)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(540, 157)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Schedule"
        '
        'panelRecurs
        '
        Me.panelRecurs.Controls.Add(Me.lblRecurType)
        Me.panelRecurs.Controls.Add(Me.numRecurs)
        Me.panelRecurs.Controls.Add(Me.Ambiance_Label5)
        Me.panelRecurs.Location = New System.Drawing.Point(233, 121)
        Me.panelRecurs.Name = "panelRecurs"
        Me.panelRecurs.Size = New System.Drawing.Size(219, 32)
        Me.panelRecurs.TabIndex = 29
        '
        'lblRecurType
        '
        Me.lblRecurType.AutoSize = True
        Me.lblRecurType.BackColor = System.Drawing.Color.Transparent
        Me.lblRecurType.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblRecurType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lblRecurType.Location = New System.Drawing.Point(135, 5)
        Me.lblRecurType.Name = "lblRecurType"
        Me.lblRecurType.Size = New System.Drawing.Size(58, 20)
        Me.lblRecurType.TabIndex = 31
        Me.lblRecurType.Text = "months"
        '
        'numRecurs
        '
        Me.numRecurs.Location = New System.Drawing.Point(82, 3)
        Me.numRecurs.Name = "numRecurs"
        Me.numRecurs.Size = New System.Drawing.Size(47, 27)
        Me.numRecurs.TabIndex = 30
        Me.numRecurs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Ambiance_Label5
        '
        Me.Ambiance_Label5.AutoSize = True
        Me.Ambiance_Label5.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label5.Location = New System.Drawing.Point(3, 5)
        Me.Ambiance_Label5.Name = "Ambiance_Label5"
        Me.Ambiance_Label5.Size = New System.Drawing.Size(73, 20)
        Me.Ambiance_Label5.TabIndex = 0
        Me.Ambiance_Label5.Text = "Run every"
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(108, 121)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(104, 27)
        Me.dtpTime.TabIndex = 28
        '
        'Ambiance_Label4
        '
        Me.Ambiance_Label4.AutoSize = True
        Me.Ambiance_Label4.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label4.Location = New System.Drawing.Point(41, 121)
        Me.Ambiance_Label4.Name = "Ambiance_Label4"
        Me.Ambiance_Label4.Size = New System.Drawing.Size(61, 20)
        Me.Ambiance_Label4.TabIndex = 27
        Me.Ambiance_Label4.Text = "At time:"
        '
        'panelWeekly
        '
        Me.panelWeekly.Controls.Add(Me.Ambiance_Label2)
        Me.panelWeekly.Controls.Add(Me.dtpRepEnd)
        Me.panelWeekly.Controls.Add(Me.dtpRepStart)
        Me.panelWeekly.Controls.Add(Me.Ambiance_Label1)
        Me.panelWeekly.Controls.Add(Me.rbHours)
        Me.panelWeekly.Controls.Add(Me.rbMinutes)
        Me.panelWeekly.Controls.Add(Me.numInterval)
        Me.panelWeekly.Controls.Add(Me.chkRepitition)
        Me.panelWeekly.Controls.Add(Me.chkSat)
        Me.panelWeekly.Controls.Add(Me.chkFri)
        Me.panelWeekly.Controls.Add(Me.chkThurs)
        Me.panelWeekly.Controls.Add(Me.chkWed)
        Me.panelWeekly.Controls.Add(Me.chkTues)
        Me.panelWeekly.Controls.Add(Me.chkMon)
        Me.panelWeekly.Controls.Add(Me.chkSun)
        Me.panelWeekly.Location = New System.Drawing.Point(6, 18)
        Me.panelWeekly.Name = "panelWeekly"
        Me.panelWeekly.Size = New System.Drawing.Size(528, 100)
        Me.panelWeekly.TabIndex = 0
        '
        'Ambiance_Label2
        '
        Me.Ambiance_Label2.AutoSize = True
        Me.Ambiance_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label2.Location = New System.Drawing.Point(212, 66)
        Me.Ambiance_Label2.Name = "Ambiance_Label2"
        Me.Ambiance_Label2.Size = New System.Drawing.Size(34, 20)
        Me.Ambiance_Label2.TabIndex = 25
        Me.Ambiance_Label2.Text = "and"
        '
        'dtpRepEnd
        '
        Me.dtpRepEnd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtpRepEnd.Enabled = False
        Me.dtpRepEnd.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpRepEnd.Location = New System.Drawing.Point(252, 65)
        Me.dtpRepEnd.Name = "dtpRepEnd"
        Me.dtpRepEnd.ShowUpDown = True
        Me.dtpRepEnd.Size = New System.Drawing.Size(104, 27)
        Me.dtpRepEnd.TabIndex = 24
        Me.dtpRepEnd.Value = New Date(2014, 12, 1, 17, 0, 0, 0)
        '
        'dtpRepStart
        '
        Me.dtpRepStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtpRepStart.Enabled = False
        Me.dtpRepStart.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpRepStart.Location = New System.Drawing.Point(102, 65)
        Me.dtpRepStart.Name = "dtpRepStart"
        Me.dtpRepStart.ShowUpDown = True
        Me.dtpRepStart.Size = New System.Drawing.Size(104, 27)
        Me.dtpRepStart.TabIndex = 23
        Me.dtpRepStart.Value = New Date(2014, 12, 1, 9, 0, 0, 0)
        '
        'Ambiance_Label1
        '
        Me.Ambiance_Label1.AutoSize = True
        Me.Ambiance_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label1.Location = New System.Drawing.Point(30, 66)
        Me.Ambiance_Label1.Name = "Ambiance_Label1"
        Me.Ambiance_Label1.Size = New System.Drawing.Size(66, 20)
        Me.Ambiance_Label1.TabIndex = 11
        Me.Ambiance_Label1.Text = "Between"
        '
        'rbHours
        '
        Me.rbHours.BackColor = System.Drawing.Color.Transparent
        Me.rbHours.Checked = False
        Me.rbHours.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbHours.Location = New System.Drawing.Point(322, 36)
        Me.rbHours.Name = "rbHours"
        Me.rbHours.Size = New System.Drawing.Size(193, 15)
        Me.rbHours.TabIndex = 10
        Me.rbHours.Text = "Hours"
        '
        'rbMinutes
        '
        Me.rbMinutes.BackColor = System.Drawing.Color.Transparent
        Me.rbMinutes.Checked = False
        Me.rbMinutes.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbMinutes.Location = New System.Drawing.Point(234, 36)
        Me.rbMinutes.Name = "rbMinutes"
        Me.rbMinutes.Size = New System.Drawing.Size(193, 15)
        Me.rbMinutes.TabIndex = 9
        Me.rbMinutes.Text = "Minutes"
        '
        'numInterval
        '
        Me.numInterval.BackColor = System.Drawing.Color.Transparent
        Me.numInterval.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.numInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.numInterval.Location = New System.Drawing.Point(135, 31)
        Me.numInterval.Maximum = CType(100, Long)
        Me.numInterval.Minimum = CType(0, Long)
        Me.numInterval.MinimumSize = New System.Drawing.Size(62, 28)
        Me.numInterval.Name = "numInterval"
        Me.numInterval.Size = New System.Drawing.Size(93, 28)
        Me.numInterval.TabIndex = 8
        Me.numInterval.TextAlignment = Snap.Ambiance_NumericUpDown._TextAlignment.Near
        Me.numInterval.Value = CType(1, Long)
        '
        'chkRepitition
        '
        Me.chkRepitition.BackColor = System.Drawing.Color.Transparent
        Me.chkRepitition.Checked = False
        Me.chkRepitition.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkRepitition.Location = New System.Drawing.Point(13, 36)
        Me.chkRepitition.Name = "chkRepitition"
        Me.chkRepitition.Size = New System.Drawing.Size(171, 15)
        Me.chkRepitition.TabIndex = 7
        Me.chkRepitition.Text = "Repeat every:"
        '
        'chkSat
        '
        Me.chkSat.BackColor = System.Drawing.Color.Transparent
        Me.chkSat.Checked = False
        Me.chkSat.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkSat.Location = New System.Drawing.Point(372, 6)
        Me.chkSat.Name = "chkSat"
        Me.chkSat.Size = New System.Drawing.Size(121, 15)
        Me.chkSat.TabIndex = 5
        Me.chkSat.Text = "Sat"
        '
        'chkFri
        '
        Me.chkFri.BackColor = System.Drawing.Color.Transparent
        Me.chkFri.Checked = False
        Me.chkFri.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkFri.Location = New System.Drawing.Point(322, 6)
        Me.chkFri.Name = "chkFri"
        Me.chkFri.Size = New System.Drawing.Size(171, 15)
        Me.chkFri.TabIndex = 4
        Me.chkFri.Text = "Fri"
        '
        'chkThurs
        '
        Me.chkThurs.BackColor = System.Drawing.Color.Transparent
        Me.chkThurs.Checked = False
        Me.chkThurs.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkThurs.Location = New System.Drawing.Point(253, 6)
        Me.chkThurs.Name = "chkThurs"
        Me.chkThurs.Size = New System.Drawing.Size(171, 15)
        Me.chkThurs.TabIndex = 3
        Me.chkThurs.Text = "Thurs"
        '
        'chkWed
        '
        Me.chkWed.BackColor = System.Drawing.Color.Transparent
        Me.chkWed.Checked = False
        Me.chkWed.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkWed.Location = New System.Drawing.Point(191, 6)
        Me.chkWed.Name = "chkWed"
        Me.chkWed.Size = New System.Drawing.Size(171, 15)
        Me.chkWed.TabIndex = 2
        Me.chkWed.Text = "Wed"
        '
        'chkTues
        '
        Me.chkTues.BackColor = System.Drawing.Color.Transparent
        Me.chkTues.Checked = False
        Me.chkTues.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkTues.Location = New System.Drawing.Point(130, 6)
        Me.chkTues.Name = "chkTues"
        Me.chkTues.Size = New System.Drawing.Size(171, 15)
        Me.chkTues.TabIndex = 1
        Me.chkTues.Text = "Tues"
        '
        'chkMon
        '
        Me.chkMon.BackColor = System.Drawing.Color.Transparent
        Me.chkMon.Checked = False
        Me.chkMon.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkMon.Location = New System.Drawing.Point(70, 6)
        Me.chkMon.Name = "chkMon"
        Me.chkMon.Size = New System.Drawing.Size(171, 15)
        Me.chkMon.TabIndex = 0
        Me.chkMon.Text = "Mon"
        '
        'chkSun
        '
        Me.chkSun.BackColor = System.Drawing.Color.Transparent
        Me.chkSun.Checked = False
        Me.chkSun.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkSun.Location = New System.Drawing.Point(13, 6)
        Me.chkSun.Name = "chkSun"
        Me.chkSun.Size = New System.Drawing.Size(171, 15)
        Me.chkSun.TabIndex = 6
        Me.chkSun.Text = "Sun"
        '
        'panelMonthly
        '
        Me.panelMonthly.Controls.Add(Me.monthlyDays)
        Me.panelMonthly.Controls.Add(Me.monthlyOnDOW)
        Me.panelMonthly.Controls.Add(Me.monthlyOnWeek)
        Me.panelMonthly.Controls.Add(Me.rbDates)
        Me.panelMonthly.Controls.Add(Me.rbDays)
        Me.panelMonthly.Controls.Add(Me.monthlyMonths)
        Me.panelMonthly.Controls.Add(Me.Ambiance_Label3)
        Me.panelMonthly.Location = New System.Drawing.Point(6, 18)
        Me.panelMonthly.Name = "panelMonthly"
        Me.panelMonthly.Size = New System.Drawing.Size(528, 100)
        Me.panelMonthly.TabIndex = 26
        '
        'monthlyDays
        '
        Me.monthlyDays.AllowResizeDropDown = False
        Me.monthlyDays.ControlSize = New System.Drawing.Size(187, 105)
        Me.monthlyDays.DropDownSizeMode = Microsoft.Win32.TaskScheduler.CustomComboBox.SizeMode.UseDropDownSize
        Me.monthlyDays.DropSize = New System.Drawing.Size(371, 211)
        Me.monthlyDays.Enabled = False
        Me.monthlyDays.Location = New System.Drawing.Point(120, 68)
        Me.monthlyDays.MultiColumnList = True
        Me.monthlyDays.Name = "monthlyDays"
        Me.monthlyDays.Size = New System.Drawing.Size(121, 28)
        Me.monthlyDays.TabIndex = 9
        '
        'monthlyOnDOW
        '
        Me.monthlyOnDOW.AllowResizeDropDown = False
        Me.monthlyOnDOW.ControlSize = New System.Drawing.Size(187, 105)
        Me.monthlyOnDOW.DropDownSizeMode = Microsoft.Win32.TaskScheduler.CustomComboBox.SizeMode.UseDropDownSize
        Me.monthlyOnDOW.DropSize = New System.Drawing.Size(121, 156)
        Me.monthlyOnDOW.Enabled = False
        Me.monthlyOnDOW.Location = New System.Drawing.Point(247, 34)
        Me.monthlyOnDOW.Name = "monthlyOnDOW"
        Me.monthlyOnDOW.Size = New System.Drawing.Size(121, 28)
        Me.monthlyOnDOW.TabIndex = 8
        '
        'monthlyOnWeek
        '
        Me.monthlyOnWeek.AllowResizeDropDown = False
        Me.monthlyOnWeek.ControlSize = New System.Drawing.Size(187, 105)
        Me.monthlyOnWeek.DropDownSizeMode = Microsoft.Win32.TaskScheduler.CustomComboBox.SizeMode.UseDropDownSize
        Me.monthlyOnWeek.DropSize = New System.Drawing.Size(121, 116)
        Me.monthlyOnWeek.Enabled = False
        Me.monthlyOnWeek.Location = New System.Drawing.Point(120, 34)
        Me.monthlyOnWeek.Name = "monthlyOnWeek"
        Me.monthlyOnWeek.Size = New System.Drawing.Size(121, 28)
        Me.monthlyOnWeek.TabIndex = 7
        '
        'rbDates
        '
        Me.rbDates.BackColor = System.Drawing.Color.Transparent
        Me.rbDates.Checked = False
        Me.rbDates.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbDates.Location = New System.Drawing.Point(3, 74)
        Me.rbDates.Name = "rbDates"
        Me.rbDates.Size = New System.Drawing.Size(132, 15)
        Me.rbDates.TabIndex = 3
        Me.rbDates.Text = "Run on dates:"
        '
        'rbDays
        '
        Me.rbDays.BackColor = System.Drawing.Color.Transparent
        Me.rbDays.Checked = False
        Me.rbDays.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbDays.Location = New System.Drawing.Point(3, 40)
        Me.rbDays.Name = "rbDays"
        Me.rbDays.Size = New System.Drawing.Size(132, 15)
        Me.rbDays.TabIndex = 2
        Me.rbDays.Text = "Run on days:"
        '
        'monthlyMonths
        '
        Me.monthlyMonths.AllowResizeDropDown = False
        Me.monthlyMonths.ControlSize = New System.Drawing.Size(187, 105)
        Me.monthlyMonths.DropSize = New System.Drawing.Size(121, 246)
        Me.monthlyMonths.Location = New System.Drawing.Point(70, 2)
        Me.monthlyMonths.Name = "monthlyMonths"
        Me.monthlyMonths.Size = New System.Drawing.Size(158, 28)
        Me.monthlyMonths.TabIndex = 1
        '
        'Ambiance_Label3
        '
        Me.Ambiance_Label3.AutoSize = True
        Me.Ambiance_Label3.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label3.Location = New System.Drawing.Point(3, 6)
        Me.Ambiance_Label3.Name = "Ambiance_Label3"
        Me.Ambiance_Label3.Size = New System.Drawing.Size(61, 20)
        Me.Ambiance_Label3.TabIndex = 0
        Me.Ambiance_Label3.Text = "Months:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbMonthly)
        Me.GroupBox2.Controls.Add(Me.rbWeekly)
        Me.GroupBox2.Controls.Add(Me.rbDaily)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 363)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(94, 126)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Run on"
        '
        'rbMonthly
        '
        Me.rbMonthly.BackColor = System.Drawing.Color.Transparent
        Me.rbMonthly.Checked = False
        Me.rbMonthly.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbMonthly.Location = New System.Drawing.Point(6, 86)
        Me.rbMonthly.Name = "rbMonthly"
        Me.rbMonthly.Size = New System.Drawing.Size(82, 15)
        Me.rbMonthly.TabIndex = 2
        Me.rbMonthly.Text = "Monthly"
        '
        'rbWeekly
        '
        Me.rbWeekly.BackColor = System.Drawing.Color.Transparent
        Me.rbWeekly.Checked = False
        Me.rbWeekly.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbWeekly.Location = New System.Drawing.Point(6, 56)
        Me.rbWeekly.Name = "rbWeekly"
        Me.rbWeekly.Size = New System.Drawing.Size(82, 15)
        Me.rbWeekly.TabIndex = 1
        Me.rbWeekly.Text = "Weekly"
        '
        'rbDaily
        '
        Me.rbDaily.BackColor = System.Drawing.Color.Transparent
        Me.rbDaily.Checked = False
        Me.rbDaily.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.rbDaily.Location = New System.Drawing.Point(6, 26)
        Me.rbDaily.Name = "rbDaily"
        Me.rbDaily.Size = New System.Drawing.Size(82, 15)
        Me.rbDaily.TabIndex = 0
        Me.rbDaily.Text = "Daily"
        '
        'Ambiance_GroupBox1
        '
        Me.Ambiance_GroupBox1.Controls.Add(Me.lvJobs)
        Me.Ambiance_GroupBox1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.Ambiance_GroupBox1.Name = "Ambiance_GroupBox1"
        Me.Ambiance_GroupBox1.Size = New System.Drawing.Size(862, 315)
        Me.Ambiance_GroupBox1.TabIndex = 0
        Me.Ambiance_GroupBox1.TabStop = False
        Me.Ambiance_GroupBox1.Text = "Job"
        '
        'lvJobs
        '
        Me.lvJobs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvJobs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader0, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvJobs.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lvJobs.FullRowSelect = True
        Me.lvJobs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvJobs.HideSelection = False
        Me.lvJobs.Location = New System.Drawing.Point(4, 19)
        Me.lvJobs.MultiSelect = False
        Me.lvJobs.Name = "lvJobs"
        Me.lvJobs.Size = New System.Drawing.Size(853, 291)
        Me.lvJobs.TabIndex = 3
        Me.lvJobs.UseCompatibleStateImageBehavior = False
        Me.lvJobs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader0
        '
        Me.ColumnHeader0.Text = ""
        Me.ColumnHeader0.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Direction"
        Me.ColumnHeader3.Width = 93
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Data Type"
        Me.ColumnHeader4.Width = 97
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Columns"
        Me.ColumnHeader5.Width = 506
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "File"
        Me.ColumnHeader6.Width = 152
        '
        'frmScheduler2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 625)
        Me.Controls.Add(Me.Ambiance_ThemeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(261, 65)
        Me.Name = "frmScheduler2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scheduler"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.Ambiance_ThemeContainer1.ResumeLayout(False)
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.panelRecurs.ResumeLayout(False)
        Me.panelRecurs.PerformLayout()
        CType(Me.numRecurs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelWeekly.ResumeLayout(False)
        Me.panelWeekly.PerformLayout()
        Me.panelMonthly.ResumeLayout(False)
        Me.panelMonthly.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Ambiance_GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ambiance_ThemeContainer1 As Ambiance_ThemeContainer
    Friend WithEvents Ambiance_GroupBox1 As Ambiance_GroupBox
    Friend WithEvents lvJobs As ListView
    Friend WithEvents ColumnHeader0 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents GroupBox2 As Ambiance_GroupBox
    Friend WithEvents rbMonthly As Ambiance_RadioButton
    Friend WithEvents rbWeekly As Ambiance_RadioButton
    Friend WithEvents rbDaily As Ambiance_RadioButton
    Friend WithEvents GroupBox3 As Ambiance_GroupBox
    Friend WithEvents Ambiance_ControlBox1 As Ambiance_ControlBox
    Friend WithEvents panelWeekly As Panel
    Friend WithEvents chkSat As Ambiance_CheckBox
    Friend WithEvents chkFri As Ambiance_CheckBox
    Friend WithEvents chkThurs As Ambiance_CheckBox
    Friend WithEvents chkWed As Ambiance_CheckBox
    Friend WithEvents chkTues As Ambiance_CheckBox
    Friend WithEvents chkMon As Ambiance_CheckBox
    Friend WithEvents chkSun As Ambiance_CheckBox
    Friend WithEvents chkRepitition As Ambiance_CheckBox
    Friend WithEvents numInterval As Ambiance_NumericUpDown
    Friend WithEvents rbMinutes As Ambiance_RadioButton
    Friend WithEvents rbHours As Ambiance_RadioButton
    Friend WithEvents Ambiance_Label1 As Ambiance_Label
    Friend WithEvents Ambiance_Label2 As Ambiance_Label
    Friend WithEvents dtpRepEnd As DateTimePicker
    Friend WithEvents dtpRepStart As DateTimePicker
    Friend WithEvents panelMonthly As Panel
    Friend WithEvents Ambiance_Label3 As Ambiance_Label
    Friend WithEvents monthlyMonths As Microsoft.Win32.TaskScheduler.DropDownCheckList
    Friend WithEvents rbDates As Ambiance_RadioButton
    Friend WithEvents rbDays As Ambiance_RadioButton
    Friend WithEvents monthlyDays As Microsoft.Win32.TaskScheduler.DropDownCheckList
    Friend WithEvents monthlyOnDOW As Microsoft.Win32.TaskScheduler.DropDownCheckList
    Friend WithEvents monthlyOnWeek As Microsoft.Win32.TaskScheduler.DropDownCheckList
    Friend WithEvents Ambiance_Label4 As Ambiance_Label
    Friend WithEvents dtpTime As DateTimePicker
    Friend WithEvents panelRecurs As Panel
    Friend WithEvents Ambiance_Label5 As Ambiance_Label
    Friend WithEvents numRecurs As NumericUpDown
    Friend WithEvents lblRecurType As Ambiance_Label
    Friend WithEvents GroupBox4 As Ambiance_GroupBox
    Friend WithEvents Ambiance_Label6 As Ambiance_Label
    Friend WithEvents txtName As Ambiance_TextBox
    Friend WithEvents Ambiance_Label7 As Ambiance_Label
    Friend WithEvents txtDesc As Ambiance_TextBox
    Friend WithEvents btnNext2 As Ambiance_Button_2
    Friend WithEvents btnDone As Ambiance_Button_2
    Friend WithEvents btnCancel As Ambiance_Button_2
    Friend WithEvents ScoutIcon1 As ScoutIcon

End Class

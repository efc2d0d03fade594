<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMasterJob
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterJob))
        Me.Ambiance_ThemeContainer1 = New Snap.Ambiance_ThemeContainer()
        Me.chkClean = New Snap.Ambiance_CheckBox()
        Me.txtName = New Snap.Ambiance_TextBox()
        Me.Ambiance_Label2 = New Snap.Ambiance_Label()
        Me.btnDone = New Snap.Ambiance_Button_2()
        Me.btnColumnUp = New Snap.Ambiance_Button_2()
        Me.btnColumnDown = New Snap.Ambiance_Button_2()
        Me.btnRemoveColumn = New Snap.Ambiance_Button_2()
        Me.lvAdded = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAddColumn = New Snap.Ambiance_Button_2()
        Me.lvJobs = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ambiance_Label1 = New Snap.Ambiance_Label()
        Me.Ambiance_ControlBox1 = New Snap.Ambiance_ControlBox()
        Me.ScoutIcon1 = New Snap.ScoutIcon()
        Me.Ambiance_ThemeContainer1.SuspendLayout()
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ambiance_ThemeContainer1
        '
        Me.Ambiance_ThemeContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.chkClean)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.txtName)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_Label2)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnDone)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnColumnUp)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnColumnDown)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnRemoveColumn)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.lvAdded)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.btnAddColumn)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.lvJobs)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_Label1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.Ambiance_ControlBox1)
        Me.Ambiance_ThemeContainer1.Controls.Add(Me.ScoutIcon1)
        Me.Ambiance_ThemeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ambiance_ThemeContainer1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Ambiance_ThemeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.Ambiance_ThemeContainer1.Name = "Ambiance_ThemeContainer1"
        Me.Ambiance_ThemeContainer1.Padding = New System.Windows.Forms.Padding(20, 56, 20, 16)
        Me.Ambiance_ThemeContainer1.RoundCorners = True
        Me.Ambiance_ThemeContainer1.Sizable = True
        Me.Ambiance_ThemeContainer1.Size = New System.Drawing.Size(920, 596)
        Me.Ambiance_ThemeContainer1.SmartBounds = True
        Me.Ambiance_ThemeContainer1.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Ambiance_ThemeContainer1.TabIndex = 0
        Me.Ambiance_ThemeContainer1.Text = "Master Job"
        '
        'chkClean
        '
        Me.chkClean.BackColor = System.Drawing.Color.Transparent
        Me.chkClean.Checked = False
        Me.chkClean.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkClean.Location = New System.Drawing.Point(407, 352)
        Me.chkClean.Name = "chkClean"
        Me.chkClean.Size = New System.Drawing.Size(358, 15)
        Me.chkClean.TabIndex = 16
        Me.chkClean.Text = "Delete any created files after use"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Transparent
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.txtName.Location = New System.Drawing.Point(15, 518)
        Me.txtName.MaxLength = 32767
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = False
        Me.txtName.Size = New System.Drawing.Size(159, 28)
        Me.txtName.TabIndex = 15
        Me.txtName.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.UseSystemPasswordChar = False
        '
        'Ambiance_Label2
        '
        Me.Ambiance_Label2.AutoSize = True
        Me.Ambiance_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label2.Location = New System.Drawing.Point(12, 495)
        Me.Ambiance_Label2.Name = "Ambiance_Label2"
        Me.Ambiance_Label2.Size = New System.Drawing.Size(49, 20)
        Me.Ambiance_Label2.TabIndex = 14
        Me.Ambiance_Label2.Text = "Name"
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.Transparent
        Me.btnDone.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDone.Image = Nothing
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.Location = New System.Drawing.Point(15, 552)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(164, 30)
        Me.btnDone.TabIndex = 13
        Me.btnDone.Text = "Done"
        Me.btnDone.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnColumnUp
        '
        Me.btnColumnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnColumnUp.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnColumnUp.Image = Nothing
        Me.btnColumnUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColumnUp.Location = New System.Drawing.Point(109, 378)
        Me.btnColumnUp.Name = "btnColumnUp"
        Me.btnColumnUp.Size = New System.Drawing.Size(65, 30)
        Me.btnColumnUp.TabIndex = 12
        Me.btnColumnUp.Text = "UP"
        Me.btnColumnUp.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnColumnDown
        '
        Me.btnColumnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnColumnDown.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnColumnDown.Image = Nothing
        Me.btnColumnDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColumnDown.Location = New System.Drawing.Point(109, 464)
        Me.btnColumnDown.Name = "btnColumnDown"
        Me.btnColumnDown.Size = New System.Drawing.Size(65, 30)
        Me.btnColumnDown.TabIndex = 11
        Me.btnColumnDown.Text = "DOWN"
        Me.btnColumnDown.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnRemoveColumn
        '
        Me.btnRemoveColumn.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoveColumn.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemoveColumn.Image = Nothing
        Me.btnRemoveColumn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveColumn.Location = New System.Drawing.Point(183, 345)
        Me.btnRemoveColumn.Name = "btnRemoveColumn"
        Me.btnRemoveColumn.Size = New System.Drawing.Size(100, 30)
        Me.btnRemoveColumn.TabIndex = 7
        Me.btnRemoveColumn.Text = "Remove Job"
        Me.btnRemoveColumn.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lvAdded
        '
        Me.lvAdded.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAdded.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvAdded.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lvAdded.FullRowSelect = True
        Me.lvAdded.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvAdded.HideSelection = False
        Me.lvAdded.Location = New System.Drawing.Point(183, 378)
        Me.lvAdded.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lvAdded.MultiSelect = False
        Me.lvAdded.Name = "lvAdded"
        Me.lvAdded.Size = New System.Drawing.Size(722, 204)
        Me.lvAdded.TabIndex = 6
        Me.lvAdded.UseCompatibleStateImageBehavior = False
        Me.lvAdded.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Direction"
        Me.ColumnHeader1.Width = 83
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data Type"
        Me.ColumnHeader3.Width = 96
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Columns"
        Me.ColumnHeader4.Width = 301
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "File"
        Me.ColumnHeader5.Width = 123
        '
        'btnAddColumn
        '
        Me.btnAddColumn.BackColor = System.Drawing.Color.Transparent
        Me.btnAddColumn.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddColumn.Image = Nothing
        Me.btnAddColumn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddColumn.Location = New System.Drawing.Point(289, 345)
        Me.btnAddColumn.Name = "btnAddColumn"
        Me.btnAddColumn.Size = New System.Drawing.Size(100, 30)
        Me.btnAddColumn.TabIndex = 5
        Me.btnAddColumn.Text = "Add Job"
        Me.btnAddColumn.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lvJobs
        '
        Me.lvJobs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvJobs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvJobs.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lvJobs.FullRowSelect = True
        Me.lvJobs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvJobs.HideSelection = False
        Me.lvJobs.Location = New System.Drawing.Point(15, 76)
        Me.lvJobs.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lvJobs.MultiSelect = False
        Me.lvJobs.Name = "lvJobs"
        Me.lvJobs.Size = New System.Drawing.Size(890, 266)
        Me.lvJobs.TabIndex = 4
        Me.lvJobs.UseCompatibleStateImageBehavior = False
        Me.lvJobs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Direction"
        Me.ColumnHeader2.Width = 91
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Data Type"
        Me.ColumnHeader7.Width = 117
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Columns"
        Me.ColumnHeader8.Width = 526
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "File"
        Me.ColumnHeader9.Width = 151
        '
        'Ambiance_Label1
        '
        Me.Ambiance_Label1.AutoSize = True
        Me.Ambiance_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Ambiance_Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Ambiance_Label1.Location = New System.Drawing.Point(23, 56)
        Me.Ambiance_Label1.Name = "Ambiance_Label1"
        Me.Ambiance_Label1.Size = New System.Drawing.Size(104, 20)
        Me.Ambiance_Label1.TabIndex = 2
        Me.Ambiance_Label1.Text = "Available Jobs"
        '
        'Ambiance_ControlBox1
        '
        Me.Ambiance_ControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.Ambiance_ControlBox1.EnableMaximize = True
        Me.Ambiance_ControlBox1.Font = New System.Drawing.Font("Marlett", 7.0!)
        Me.Ambiance_ControlBox1.Location = New System.Drawing.Point(5, 13)
        Me.Ambiance_ControlBox1.Name = "Ambiance_ControlBox1"
        Me.Ambiance_ControlBox1.Size = New System.Drawing.Size(64, 22)
        Me.Ambiance_ControlBox1.TabIndex = 1
        Me.Ambiance_ControlBox1.Text = "Ambiance_ControlBox1"
        '
        'ScoutIcon1
        '
        Me.ScoutIcon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScoutIcon1.BackColor = System.Drawing.Color.Transparent
        Me.ScoutIcon1.Image = CType(resources.GetObject("ScoutIcon1.Image"), System.Drawing.Image)
        Me.ScoutIcon1.Location = New System.Drawing.Point(883, 5)
        Me.ScoutIcon1.Name = "ScoutIcon1"
        Me.ScoutIcon1.Size = New System.Drawing.Size(32, 32)
        Me.ScoutIcon1.TabIndex = 0
        Me.ScoutIcon1.TabStop = False
        '
        'frmMasterJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 596)
        Me.Controls.Add(Me.Ambiance_ThemeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(261, 65)
        Me.Name = "frmMasterJob"
        Me.Text = "Master Job"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.Ambiance_ThemeContainer1.ResumeLayout(False)
        Me.Ambiance_ThemeContainer1.PerformLayout()
        CType(Me.ScoutIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ambiance_ThemeContainer1 As Snap.Ambiance_ThemeContainer
    Friend WithEvents Ambiance_ControlBox1 As Snap.Ambiance_ControlBox
    Friend WithEvents ScoutIcon1 As Snap.ScoutIcon
    Friend WithEvents Ambiance_Label1 As Snap.Ambiance_Label
    Friend WithEvents lvJobs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddColumn As Snap.Ambiance_Button_2
    Friend WithEvents btnRemoveColumn As Snap.Ambiance_Button_2
    Friend WithEvents lvAdded As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnColumnUp As Snap.Ambiance_Button_2
    Friend WithEvents btnColumnDown As Snap.Ambiance_Button_2
    Friend WithEvents txtName As Ambiance_TextBox
    Friend WithEvents Ambiance_Label2 As Ambiance_Label
    Friend WithEvents btnDone As Snap.Ambiance_Button_2
    Friend WithEvents chkClean As Ambiance_CheckBox
End Class

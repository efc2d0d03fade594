<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userControlProgress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnCancel = New Snap.Ambiance_Button_2()
        Me.pbWorkerProgress = New Snap.Ambiance_ProgressBar()
        Me.lblStatus = New Snap.Ambiance_Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(91, 67)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(122, 30)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pbWorkerProgress
        '
        Me.pbWorkerProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbWorkerProgress.BackColor = System.Drawing.Color.Transparent
        Me.pbWorkerProgress.DrawHatch = True
        Me.pbWorkerProgress.Location = New System.Drawing.Point(11, 35)
        Me.pbWorkerProgress.Maximum = 100
        Me.pbWorkerProgress.Minimum = 0
        Me.pbWorkerProgress.MinimumSize = New System.Drawing.Size(58, 20)
        Me.pbWorkerProgress.Name = "pbWorkerProgress"
        Me.pbWorkerProgress.ShowPercentage = True
        Me.pbWorkerProgress.Size = New System.Drawing.Size(273, 20)
        Me.pbWorkerProgress.TabIndex = 3
        Me.pbWorkerProgress.Value = 0
        Me.pbWorkerProgress.ValueAlignment = Snap.Ambiance_ProgressBar.Alignment.Right
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(3, 5)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(294, 25)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'userControlProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pbWorkerProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Name = "userControlProgress"
        Me.Size = New System.Drawing.Size(300, 118)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbWorkerProgress As Snap.Ambiance_ProgressBar
    Friend WithEvents lblStatus As Snap.Ambiance_Label
    Friend WithEvents btnCancel As Snap.Ambiance_Button_2

End Class

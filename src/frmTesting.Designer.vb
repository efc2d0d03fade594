<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTesting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTesting))
        Me.txtMsgs = New System.Windows.Forms.TextBox()
        Me.RunTest = New System.Windows.Forms.Button()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.lstValues = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'txtMsgs
        '
        Me.txtMsgs.BackColor = System.Drawing.Color.White
        Me.txtMsgs.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsgs.Location = New System.Drawing.Point(12, 60)
        Me.txtMsgs.MaxLength = 0
        Me.txtMsgs.Multiline = True
        Me.txtMsgs.Name = "txtMsgs"
        Me.txtMsgs.ReadOnly = True
        Me.txtMsgs.Size = New System.Drawing.Size(516, 508)
        Me.txtMsgs.TabIndex = 0
        '
        'RunTest
        '
        Me.RunTest.Location = New System.Drawing.Point(369, 13)
        Me.RunTest.Name = "RunTest"
        Me.RunTest.Size = New System.Drawing.Size(75, 23)
        Me.RunTest.TabIndex = 1
        Me.RunTest.Text = "Run Test"
        Me.RunTest.UseVisualStyleBackColor = True
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(12, 13)
        Me.txtInput.Multiline = True
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(351, 41)
        Me.txtInput.TabIndex = 2
        Me.txtInput.Text = """dwewfww"",""dfedede" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kk"""
        '
        'lstValues
        '
        Me.lstValues.FormattingEnabled = True
        Me.lstValues.Location = New System.Drawing.Point(451, 13)
        Me.lstValues.Name = "lstValues"
        Me.lstValues.Size = New System.Drawing.Size(98, 43)
        Me.lstValues.TabIndex = 3
        '
        'frmTesting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 605)
        Me.Controls.Add(Me.lstValues)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.RunTest)
        Me.Controls.Add(Me.txtMsgs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTesting"
        Me.Text = "frmTesting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMsgs As System.Windows.Forms.TextBox
    Friend WithEvents RunTest As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lstValues As System.Windows.Forms.ListBox
End Class

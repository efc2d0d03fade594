<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilters2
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
        Me.lblWhere = New System.Windows.Forms.Label()
        Me.dgWhere = New System.Windows.Forms.DataGridView()
        Me.colWhereColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colWhereOperator = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colWhereValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWhereValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblOrderBy = New System.Windows.Forms.Label()
        Me.dgOrderBy = New System.Windows.Forms.DataGridView()
        Me.colOrderColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colOrderDir = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.dgWhere, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOrderBy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblWhere
        '
        Me.lblWhere.AutoSize = True
        Me.lblWhere.Location = New System.Drawing.Point(12, 9)
        Me.lblWhere.Name = "lblWhere"
        Me.lblWhere.Size = New System.Drawing.Size(42, 13)
        Me.lblWhere.TabIndex = 0
        Me.lblWhere.Text = "Where"
        '
        'dgWhere
        '
        Me.dgWhere.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWhere.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWhereColumn, Me.colWhereOperator, Me.colWhereValue, Me.colWhereValue2})
        Me.dgWhere.Location = New System.Drawing.Point(12, 25)
        Me.dgWhere.Name = "dgWhere"
        Me.dgWhere.Size = New System.Drawing.Size(560, 180)
        Me.dgWhere.TabIndex = 1
        '
        'colWhereColumn
        '
        Me.colWhereColumn.HeaderText = "Column"
        Me.colWhereColumn.Name = "colWhereColumn"
        Me.colWhereColumn.Width = 150
        '
        'colWhereOperator
        '
        Me.colWhereOperator.HeaderText = "Operator"
        Me.colWhereOperator.Items.AddRange(New Object() {"=", "<>", "<", ">", "<=", ">=", "between"})
        Me.colWhereOperator.Name = "colWhereOperator"
        Me.colWhereOperator.Width = 80
        '
        'colWhereValue
        '
        Me.colWhereValue.HeaderText = "Value"
        Me.colWhereValue.Name = "colWhereValue"
        Me.colWhereValue.Width = 135
        '
        'colWhereValue2
        '
        Me.colWhereValue2.HeaderText = "And (between)"
        Me.colWhereValue2.Name = "colWhereValue2"
        Me.colWhereValue2.Width = 135
        '
        'lblOrderBy
        '
        Me.lblOrderBy.AutoSize = True
        Me.lblOrderBy.Location = New System.Drawing.Point(12, 214)
        Me.lblOrderBy.Name = "lblOrderBy"
        Me.lblOrderBy.Size = New System.Drawing.Size(48, 13)
        Me.lblOrderBy.TabIndex = 2
        Me.lblOrderBy.Text = "Order by"
        '
        'dgOrderBy
        '
        Me.dgOrderBy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOrderBy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrderColumn, Me.colOrderDir})
        Me.dgOrderBy.Location = New System.Drawing.Point(12, 230)
        Me.dgOrderBy.Name = "dgOrderBy"
        Me.dgOrderBy.Size = New System.Drawing.Size(560, 140)
        Me.dgOrderBy.TabIndex = 3
        '
        'colOrderColumn
        '
        Me.colOrderColumn.HeaderText = "Column"
        Me.colOrderColumn.Name = "colOrderColumn"
        Me.colOrderColumn.Width = 150
        '
        'colOrderDir
        '
        Me.colOrderDir.HeaderText = "Direction"
        Me.colOrderDir.Items.AddRange(New Object() {"ASC", "DESC"})
        Me.colOrderDir.Name = "colOrderDir"
        Me.colOrderDir.Width = 80
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(416, 380)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 25)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(497, 380)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 25)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmFilters2
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(584, 415)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.dgOrderBy)
        Me.Controls.Add(Me.lblOrderBy)
        Me.Controls.Add(Me.dgWhere)
        Me.Controls.Add(Me.lblWhere)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilters2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filters"
        CType(Me.dgWhere, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOrderBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWhere As System.Windows.Forms.Label
    Friend WithEvents dgWhere As System.Windows.Forms.DataGridView
    Friend WithEvents colWhereColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colWhereOperator As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colWhereValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWhereValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblOrderBy As System.Windows.Forms.Label
    Friend WithEvents dgOrderBy As System.Windows.Forms.DataGridView
    Friend WithEvents colOrderColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colOrderDir As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class

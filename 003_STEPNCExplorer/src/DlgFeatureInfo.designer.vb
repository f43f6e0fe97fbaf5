<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFeatureInfo
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Protected ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.lblName = New System.Windows.Forms.Label
Me.pixCallout = New System.Windows.Forms.PictureBox
Me.OKButton = New System.Windows.Forms.Button
Me.grid_pos = New System.Windows.Forms.DataGridView
Me.Value = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
CType(Me.pixCallout, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.grid_pos, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'lblName
'
Me.lblName.AutoSize = True
Me.lblName.ImageAlign = System.Drawing.ContentAlignment.TopLeft
Me.lblName.Location = New System.Drawing.Point(40, 9)
Me.lblName.Name = "lblName"
Me.lblName.Size = New System.Drawing.Size(39, 13)
Me.lblName.TabIndex = 44
Me.lblName.Text = "Label1"
'
'pixCallout
'
Me.pixCallout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.pixCallout.Location = New System.Drawing.Point(2, 0)
Me.pixCallout.Name = "pixCallout"
Me.pixCallout.Size = New System.Drawing.Size(32, 30)
Me.pixCallout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
Me.pixCallout.TabIndex = 45
Me.pixCallout.TabStop = False
'
'OKButton
'
Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.OKButton.BackColor = System.Drawing.SystemColors.Control
Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
Me.OKButton.Location = New System.Drawing.Point(89, 332)
Me.OKButton.Name = "OKButton"
Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OKButton.Size = New System.Drawing.Size(75, 24)
Me.OKButton.TabIndex = 47
Me.OKButton.Text = "Done"
Me.OKButton.UseVisualStyleBackColor = False
'
'grid_pos
'
Me.grid_pos.AllowUserToAddRows = False
Me.grid_pos.AllowUserToDeleteRows = False
Me.grid_pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.grid_pos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
Me.grid_pos.BackgroundColor = System.Drawing.SystemColors.ButtonFace
Me.grid_pos.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.grid_pos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.grid_pos.ColumnHeadersVisible = False
Me.grid_pos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Value, Me.Column2})
Me.grid_pos.Location = New System.Drawing.Point(2, 36)
Me.grid_pos.Name = "grid_pos"
DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.grid_pos.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
Me.grid_pos.RowHeadersVisible = False
Me.grid_pos.Size = New System.Drawing.Size(247, 290)
Me.grid_pos.TabIndex = 48
'
'Value
'
Me.Value.HeaderText = "Name"
Me.Value.Name = "Value"
Me.Value.ReadOnly = True
'
'Column2
'
Me.Column2.HeaderText = "Value"
Me.Column2.Name = "Column2"
'
'DlgFeatureInfo
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.ButtonFace
Me.ClientSize = New System.Drawing.Size(252, 363)
Me.Controls.Add(Me.grid_pos)
Me.Controls.Add(Me.OKButton)
Me.Controls.Add(Me.pixCallout)
Me.Controls.Add(Me.lblName)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
Me.Location = New System.Drawing.Point(184, 250)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "DlgFeatureInfo"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Feature Information"
CType(Me.pixCallout, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.grid_pos, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Protected WithEvents lblName As System.Windows.Forms.Label
    Protected WithEvents pixCallout As System.Windows.Forms.PictureBox
    Protected WithEvents OKButton As System.Windows.Forms.Button
    Protected WithEvents grid_pos As System.Windows.Forms.DataGridView
    Friend WithEvents Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class

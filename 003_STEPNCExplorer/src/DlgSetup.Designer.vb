<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DlgSetup
	Inherits System.Windows.Forms.Form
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
	Protected tips As System.Windows.Forms.ToolTip
	Protected WithEvents cmdCancel As System.Windows.Forms.Button
	Protected WithEvents cmdOK As System.Windows.Forms.Button
	Protected WithEvents txtStockLocationX As System.Windows.Forms.TextBox
	Protected WithEvents txtStockLocationY As System.Windows.Forms.TextBox
	Protected WithEvents txtStockLocationZ As System.Windows.Forms.TextBox
	Protected WithEvents txtAxisZ As System.Windows.Forms.TextBox
	Protected WithEvents txtAxisY As System.Windows.Forms.TextBox
	Protected WithEvents txtAxisX As System.Windows.Forms.TextBox
	Protected WithEvents txtRefZ As System.Windows.Forms.TextBox
	Protected WithEvents txtRefY As System.Windows.Forms.TextBox
	Protected WithEvents txtRefX As System.Windows.Forms.TextBox
	Protected WithEvents lblLocation As System.Windows.Forms.Label
	Protected WithEvents lblAxis As System.Windows.Forms.Label
	Protected WithEvents lblRefAxis As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.tips = New System.Windows.Forms.ToolTip(components)
		Me.txtStockLocationX = New System.Windows.Forms.TextBox
		Me.txtStockLocationY = New System.Windows.Forms.TextBox
		Me.txtStockLocationZ = New System.Windows.Forms.TextBox
		Me.txtAxisZ = New System.Windows.Forms.TextBox
		Me.txtAxisY = New System.Windows.Forms.TextBox
		Me.txtAxisX = New System.Windows.Forms.TextBox
		Me.txtRefZ = New System.Windows.Forms.TextBox
		Me.txtRefY = New System.Windows.Forms.TextBox
		Me.txtRefX = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblLocation = New System.Windows.Forms.Label
		Me.lblAxis = New System.Windows.Forms.Label
		Me.lblRefAxis = New System.Windows.Forms.Label
		Me.tblCoords = New System.Windows.Forms.TableLayoutPanel
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.strip_viewmode = New STEPNCExplorer.ToolStripEx
		Me.tb_pickface = New System.Windows.Forms.ToolStripButton
		Me.tb_rotate = New System.Windows.Forms.ToolStripButton
		Me.tb_pan = New System.Windows.Forms.ToolStripButton
		Me.lstFace = New STEPNCExplorer.CtlFaceManager
		Me.optCoords = New System.Windows.Forms.RadioButton
		Me.optFaces = New System.Windows.Forms.RadioButton
		Me.tblCoords.SuspendLayout()
		Me.strip_viewmode.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtStockLocationX
		'
		Me.txtStockLocationX.AcceptsReturn = True
		Me.txtStockLocationX.BackColor = System.Drawing.SystemColors.Window
		Me.txtStockLocationX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStockLocationX.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtStockLocationX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStockLocationX.Location = New System.Drawing.Point(58, 3)
		Me.txtStockLocationX.MaxLength = 0
		Me.txtStockLocationX.Name = "txtStockLocationX"
		Me.txtStockLocationX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStockLocationX.Size = New System.Drawing.Size(117, 20)
		Me.txtStockLocationX.TabIndex = 1
		Me.tips.SetToolTip(Me.txtStockLocationX, "X coordinate of setup origin")
		'
		'txtStockLocationY
		'
		Me.txtStockLocationY.AcceptsReturn = True
		Me.txtStockLocationY.BackColor = System.Drawing.SystemColors.Window
		Me.txtStockLocationY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStockLocationY.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtStockLocationY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStockLocationY.Location = New System.Drawing.Point(181, 3)
		Me.txtStockLocationY.MaxLength = 0
		Me.txtStockLocationY.Name = "txtStockLocationY"
		Me.txtStockLocationY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStockLocationY.Size = New System.Drawing.Size(117, 20)
		Me.txtStockLocationY.TabIndex = 2
		Me.tips.SetToolTip(Me.txtStockLocationY, "Y coordinate of setup origin")
		'
		'txtStockLocationZ
		'
		Me.txtStockLocationZ.AcceptsReturn = True
		Me.txtStockLocationZ.BackColor = System.Drawing.SystemColors.Window
		Me.txtStockLocationZ.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStockLocationZ.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtStockLocationZ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStockLocationZ.Location = New System.Drawing.Point(304, 3)
		Me.txtStockLocationZ.MaxLength = 0
		Me.txtStockLocationZ.Name = "txtStockLocationZ"
		Me.txtStockLocationZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStockLocationZ.Size = New System.Drawing.Size(117, 20)
		Me.txtStockLocationZ.TabIndex = 3
		Me.tips.SetToolTip(Me.txtStockLocationZ, "Z coordinate of setup origin")
		'
		'txtAxisZ
		'
		Me.txtAxisZ.AcceptsReturn = True
		Me.txtAxisZ.BackColor = System.Drawing.SystemColors.Window
		Me.txtAxisZ.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAxisZ.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtAxisZ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAxisZ.Location = New System.Drawing.Point(304, 29)
		Me.txtAxisZ.MaxLength = 0
		Me.txtAxisZ.Name = "txtAxisZ"
		Me.txtAxisZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAxisZ.Size = New System.Drawing.Size(117, 20)
		Me.txtAxisZ.TabIndex = 7
		Me.tips.SetToolTip(Me.txtAxisZ, "K component of Z axis direction")
		'
		'txtAxisY
		'
		Me.txtAxisY.AcceptsReturn = True
		Me.txtAxisY.BackColor = System.Drawing.SystemColors.Window
		Me.txtAxisY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAxisY.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtAxisY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAxisY.Location = New System.Drawing.Point(181, 29)
		Me.txtAxisY.MaxLength = 0
		Me.txtAxisY.Name = "txtAxisY"
		Me.txtAxisY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAxisY.Size = New System.Drawing.Size(117, 20)
		Me.txtAxisY.TabIndex = 6
		Me.tips.SetToolTip(Me.txtAxisY, "J component of Z axis direction")
		'
		'txtAxisX
		'
		Me.txtAxisX.AcceptsReturn = True
		Me.txtAxisX.BackColor = System.Drawing.SystemColors.Window
		Me.txtAxisX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAxisX.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtAxisX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAxisX.Location = New System.Drawing.Point(58, 29)
		Me.txtAxisX.MaxLength = 0
		Me.txtAxisX.Name = "txtAxisX"
		Me.txtAxisX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAxisX.Size = New System.Drawing.Size(117, 20)
		Me.txtAxisX.TabIndex = 5
		Me.tips.SetToolTip(Me.txtAxisX, "I component of Z axis direction")
		'
		'txtRefZ
		'
		Me.txtRefZ.AcceptsReturn = True
		Me.txtRefZ.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefZ.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefZ.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtRefZ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefZ.Location = New System.Drawing.Point(304, 55)
		Me.txtRefZ.MaxLength = 0
		Me.txtRefZ.Name = "txtRefZ"
		Me.txtRefZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefZ.Size = New System.Drawing.Size(117, 20)
		Me.txtRefZ.TabIndex = 11
		Me.tips.SetToolTip(Me.txtRefZ, "K component of X axis direction")
		'
		'txtRefY
		'
		Me.txtRefY.AcceptsReturn = True
		Me.txtRefY.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefY.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtRefY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefY.Location = New System.Drawing.Point(181, 55)
		Me.txtRefY.MaxLength = 0
		Me.txtRefY.Name = "txtRefY"
		Me.txtRefY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefY.Size = New System.Drawing.Size(117, 20)
		Me.txtRefY.TabIndex = 10
		Me.tips.SetToolTip(Me.txtRefY, "J component of X axis direction")
		'
		'txtRefX
		'
		Me.txtRefX.AcceptsReturn = True
		Me.txtRefX.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefX.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtRefX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefX.Location = New System.Drawing.Point(58, 55)
		Me.txtRefX.MaxLength = 0
		Me.txtRefX.Name = "txtRefX"
		Me.txtRefX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefX.Size = New System.Drawing.Size(117, 20)
		Me.txtRefX.TabIndex = 9
		Me.tips.SetToolTip(Me.txtRefX, "I component of X axis direction")
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(387, 41)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 13
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(387, 10)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 12
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'lblLocation
		'
		Me.lblLocation.BackColor = System.Drawing.SystemColors.Control
		Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLocation.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLocation.Location = New System.Drawing.Point(3, 0)
		Me.lblLocation.Name = "lblLocation"
		Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLocation.Size = New System.Drawing.Size(49, 26)
		Me.lblLocation.TabIndex = 0
		Me.lblLocation.Text = "Location"
		Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblAxis
		'
		Me.lblAxis.BackColor = System.Drawing.SystemColors.Control
		Me.lblAxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAxis.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblAxis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAxis.Location = New System.Drawing.Point(3, 26)
		Me.lblAxis.Name = "lblAxis"
		Me.lblAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAxis.Size = New System.Drawing.Size(49, 26)
		Me.lblAxis.TabIndex = 4
		Me.lblAxis.Text = "Z-axis"
		Me.lblAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblRefAxis
		'
		Me.lblRefAxis.BackColor = System.Drawing.SystemColors.Control
		Me.lblRefAxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefAxis.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblRefAxis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRefAxis.Location = New System.Drawing.Point(3, 52)
		Me.lblRefAxis.Name = "lblRefAxis"
		Me.lblRefAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefAxis.Size = New System.Drawing.Size(49, 26)
		Me.lblRefAxis.TabIndex = 8
		Me.lblRefAxis.Text = "X-axis"
		Me.lblRefAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'tblCoords
		'
		Me.tblCoords.ColumnCount = 4
		Me.tblCoords.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.tblCoords.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.tblCoords.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.tblCoords.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.tblCoords.Controls.Add(Me.lblLocation, 0, 0)
		Me.tblCoords.Controls.Add(Me.lblAxis, 0, 1)
		Me.tblCoords.Controls.Add(Me.lblRefAxis, 0, 2)
		Me.tblCoords.Controls.Add(Me.txtRefZ, 3, 2)
		Me.tblCoords.Controls.Add(Me.txtAxisZ, 3, 1)
		Me.tblCoords.Controls.Add(Me.txtStockLocationZ, 3, 0)
		Me.tblCoords.Controls.Add(Me.txtStockLocationY, 2, 0)
		Me.tblCoords.Controls.Add(Me.txtStockLocationX, 1, 0)
		Me.tblCoords.Controls.Add(Me.txtAxisY, 2, 1)
		Me.tblCoords.Controls.Add(Me.txtRefY, 2, 2)
		Me.tblCoords.Controls.Add(Me.txtAxisX, 1, 1)
		Me.tblCoords.Controls.Add(Me.txtRefX, 1, 2)
		Me.tblCoords.Location = New System.Drawing.Point(38, 193)
		Me.tblCoords.Name = "tblCoords"
		Me.tblCoords.RowCount = 4
		Me.tblCoords.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.tblCoords.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.tblCoords.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.tblCoords.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tblCoords.Size = New System.Drawing.Size(424, 85)
		Me.tblCoords.TabIndex = 14
		'
		'cmdDelete
		'
		Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(387, 72)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
		Me.cmdDelete.TabIndex = 15
		Me.cmdDelete.Text = "Delete"
		Me.cmdDelete.UseVisualStyleBackColor = False
		'
		'strip_viewmode
		'
		Me.strip_viewmode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.strip_viewmode.Dock = System.Windows.Forms.DockStyle.None
		Me.strip_viewmode.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.strip_viewmode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_pickface, Me.tb_rotate, Me.tb_pan})
		Me.strip_viewmode.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
		Me.strip_viewmode.Location = New System.Drawing.Point(299, 33)
		Me.strip_viewmode.Name = "strip_viewmode"
		Me.strip_viewmode.Size = New System.Drawing.Size(24, 71)
		Me.strip_viewmode.TabIndex = 51
		Me.strip_viewmode.Text = "Pick Faces"
		'
		'tb_pickface
		'
		Me.tb_pickface.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tb_pickface.Image = My.Resources.Resources.PickFace
		Me.tb_pickface.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tb_pickface.Name = "tb_pickface"
		Me.tb_pickface.Size = New System.Drawing.Size(22, 20)
		Me.tb_pickface.Text = "Pick Faces"
		'
		'tb_rotate
		'
		Me.tb_rotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tb_rotate.Image = My.Resources.Resources.MoveOrbit
		Me.tb_rotate.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tb_rotate.Name = "tb_rotate"
		Me.tb_rotate.Size = New System.Drawing.Size(22, 20)
		Me.tb_rotate.Text = "Rotate"
		'
		'tb_pan
		'
		Me.tb_pan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tb_pan.Image = My.Resources.Resources.MovePan
		Me.tb_pan.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tb_pan.Name = "tb_pan"
		Me.tb_pan.Size = New System.Drawing.Size(22, 20)
		Me.tb_pan.Text = "Pan"
		'
		'lstFace
		'
		Me.lstFace.EnablePick = False
		Me.lstFace.Label = "Pick Faces"
		Me.lstFace.Location = New System.Drawing.Point(38, 33)
		Me.lstFace.Name = "lstFace"
		Me.lstFace.Size = New System.Drawing.Size(250, 124)
		Me.lstFace.TabIndex = 50
		'
		'optCoords
		'
		Me.optCoords.AutoSize = True
		Me.optCoords.Location = New System.Drawing.Point(12, 170)
		Me.optCoords.Name = "optCoords"
		Me.optCoords.Size = New System.Drawing.Size(126, 17)
		Me.optCoords.TabIndex = 52
		Me.optCoords.TabStop = True
		Me.optCoords.Text = "By Exact Coordinates"
		Me.optCoords.UseVisualStyleBackColor = True
		'
		'optFaces
		'
		Me.optFaces.AutoSize = True
		Me.optFaces.Location = New System.Drawing.Point(12, 10)
		Me.optFaces.Name = "optFaces"
		Me.optFaces.Size = New System.Drawing.Size(205, 17)
		Me.optFaces.TabIndex = 53
		Me.optFaces.TabStop = True
		Me.optFaces.Text = "By Selecting Three Intersecting Faces"
		Me.optFaces.UseVisualStyleBackColor = True
		'
		'DlgSetup
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(480, 295)
		Me.Controls.Add(Me.optFaces)
		Me.Controls.Add(Me.optCoords)
		Me.Controls.Add(Me.strip_viewmode)
		Me.Controls.Add(Me.lstFace)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.tblCoords)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Location = New System.Drawing.Point(3, 19)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DlgSetup"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Workplan Setup Placement"
		Me.tblCoords.ResumeLayout(False)
		Me.tblCoords.PerformLayout()
		Me.strip_viewmode.ResumeLayout(False)
		Me.strip_viewmode.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents tblCoords As System.Windows.Forms.TableLayoutPanel
	Protected WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents strip_viewmode As ToolStripEx
    Friend WithEvents tb_pickface As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_rotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_pan As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstFace As CtlFaceManager
    Friend WithEvents optCoords As System.Windows.Forms.RadioButton
    Friend WithEvents optFaces As System.Windows.Forms.RadioButton
#End Region
End Class

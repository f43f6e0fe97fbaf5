<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DlgMakeTol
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
	Protected WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Protected WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgMakeTol))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.CancelButton_Renamed = New System.Windows.Forms.Button
Me.OKButton = New System.Windows.Forms.Button
Me.txtValue = New System.Windows.Forms.TextBox
Me.Label3 = New System.Windows.Forms.Label
Me.txtPlus = New System.Windows.Forms.TextBox
Me.lblDatums = New System.Windows.Forms.Label
Me.imgs = New System.Windows.Forms.ImageList(Me.components)
Me.mnu_tols = New System.Windows.Forms.ContextMenuStrip(Me.components)
Me.cmd_tolerance = New System.Windows.Forms.Button
Me.txtMinus = New System.Windows.Forms.TextBox
Me.lblMinus = New System.Windows.Forms.Label
Me.lblPlus = New System.Windows.Forms.Label
Me.txtDatums = New System.Windows.Forms.TextBox
Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
Me.lstSplitter = New System.Windows.Forms.SplitContainer
Me.lstOrigin = New STEPNCExplorer.CtlFaceManager
Me.lstTarget = New STEPNCExplorer.CtlFaceManager
Me.strip_viewmode = New STEPNCExplorer.ToolStripEx
Me.tb_pickface = New System.Windows.Forms.ToolStripButton
Me.tb_rotate = New System.Windows.Forms.ToolStripButton
Me.tb_pan = New System.Windows.Forms.ToolStripButton
Me.TableLayoutPanel1.SuspendLayout
Me.lstSplitter.Panel1.SuspendLayout
Me.lstSplitter.Panel2.SuspendLayout
Me.lstSplitter.SuspendLayout
Me.strip_viewmode.SuspendLayout
Me.SuspendLayout
'
'CancelButton_Renamed
'
Me.CancelButton_Renamed.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
Me.CancelButton_Renamed.Location = New System.Drawing.Point(227, 218)
Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
Me.CancelButton_Renamed.TabIndex = 1
Me.CancelButton_Renamed.Text = "Cancel"
Me.CancelButton_Renamed.UseVisualStyleBackColor = false
'
'OKButton
'
Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.OKButton.BackColor = System.Drawing.SystemColors.Control
Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
Me.OKButton.Location = New System.Drawing.Point(123, 218)
Me.OKButton.Name = "OKButton"
Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OKButton.Size = New System.Drawing.Size(81, 25)
Me.OKButton.TabIndex = 0
Me.OKButton.Text = "OK"
Me.OKButton.UseVisualStyleBackColor = false
'
'txtValue
'
Me.txtValue.AcceptsReturn = true
Me.txtValue.BackColor = System.Drawing.SystemColors.Window
Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtValue.Dock = System.Windows.Forms.DockStyle.Fill
Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtValue.Location = New System.Drawing.Point(55, 3)
Me.txtValue.MaxLength = 0
Me.txtValue.Name = "txtValue"
Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtValue.Size = New System.Drawing.Size(174, 20)
Me.txtValue.TabIndex = 0
Me.txtValue.Text = "Text1"
'
'Label3
'
Me.Label3.AutoSize = true
Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
Me.Label3.Location = New System.Drawing.Point(3, 0)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(46, 26)
Me.Label3.TabIndex = 28
Me.Label3.Text = "Value:"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txtPlus
'
Me.txtPlus.AcceptsReturn = true
Me.txtPlus.BackColor = System.Drawing.SystemColors.Window
Me.txtPlus.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtPlus.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtPlus.Location = New System.Drawing.Point(55, 55)
Me.txtPlus.MaxLength = 0
Me.txtPlus.Name = "txtPlus"
Me.txtPlus.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtPlus.Size = New System.Drawing.Size(60, 20)
Me.txtPlus.TabIndex = 2
Me.txtPlus.Text = "Text1"
'
'lblDatums
'
Me.lblDatums.AutoSize = true
Me.lblDatums.Dock = System.Windows.Forms.DockStyle.Fill
Me.lblDatums.Location = New System.Drawing.Point(3, 26)
Me.lblDatums.Name = "lblDatums"
Me.lblDatums.Size = New System.Drawing.Size(46, 26)
Me.lblDatums.TabIndex = 30
Me.lblDatums.Text = "Datums:"
Me.lblDatums.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'imgs
'
Me.imgs.ImageStream = CType(resources.GetObject("imgs.ImageStream"),System.Windows.Forms.ImageListStreamer)
Me.imgs.TransparentColor = System.Drawing.Color.Green
Me.imgs.Images.SetKeyName(0, "")
Me.imgs.Images.SetKeyName(1, "")
Me.imgs.Images.SetKeyName(2, "")
Me.imgs.Images.SetKeyName(3, "")
Me.imgs.Images.SetKeyName(4, "")
Me.imgs.Images.SetKeyName(5, "")
Me.imgs.Images.SetKeyName(6, "")
Me.imgs.Images.SetKeyName(7, "")
Me.imgs.Images.SetKeyName(8, "")
Me.imgs.Images.SetKeyName(9, "")
Me.imgs.Images.SetKeyName(10, "")
Me.imgs.Images.SetKeyName(11, "")
Me.imgs.Images.SetKeyName(12, "")
Me.imgs.Images.SetKeyName(13, "")
Me.imgs.Images.SetKeyName(14, "")
'
'mnu_tols
'
Me.mnu_tols.Name = "mnu_tols"
Me.mnu_tols.Size = New System.Drawing.Size(61, 4)
'
'cmd_tolerance
'
Me.cmd_tolerance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmd_tolerance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmd_tolerance.Location = New System.Drawing.Point(191, 12)
Me.cmd_tolerance.Name = "cmd_tolerance"
Me.cmd_tolerance.Size = New System.Drawing.Size(232, 28)
Me.cmd_tolerance.TabIndex = 2
Me.cmd_tolerance.Text = "Select Tolerance Type"
Me.cmd_tolerance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmd_tolerance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
Me.cmd_tolerance.UseVisualStyleBackColor = true
'
'txtMinus
'
Me.txtMinus.AcceptsReturn = true
Me.txtMinus.BackColor = System.Drawing.SystemColors.Window
Me.txtMinus.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtMinus.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtMinus.Location = New System.Drawing.Point(55, 81)
Me.txtMinus.MaxLength = 0
Me.txtMinus.Name = "txtMinus"
Me.txtMinus.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtMinus.Size = New System.Drawing.Size(60, 20)
Me.txtMinus.TabIndex = 3
Me.txtMinus.Text = "Text1"
'
'lblMinus
'
Me.lblMinus.AutoSize = true
Me.lblMinus.Dock = System.Windows.Forms.DockStyle.Fill
Me.lblMinus.Location = New System.Drawing.Point(3, 78)
Me.lblMinus.Name = "lblMinus"
Me.lblMinus.Size = New System.Drawing.Size(46, 26)
Me.lblMinus.TabIndex = 35
Me.lblMinus.Text = "Lower:"
Me.lblMinus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblPlus
'
Me.lblPlus.AutoSize = true
Me.lblPlus.Dock = System.Windows.Forms.DockStyle.Fill
Me.lblPlus.Location = New System.Drawing.Point(3, 52)
Me.lblPlus.Name = "lblPlus"
Me.lblPlus.Size = New System.Drawing.Size(46, 26)
Me.lblPlus.TabIndex = 34
Me.lblPlus.Text = "Upper:"
Me.lblPlus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txtDatums
'
Me.txtDatums.AcceptsReturn = true
Me.txtDatums.BackColor = System.Drawing.SystemColors.Window
Me.txtDatums.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtDatums.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtDatums.Location = New System.Drawing.Point(55, 29)
Me.txtDatums.MaxLength = 0
Me.txtDatums.Name = "txtDatums"
Me.txtDatums.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtDatums.Size = New System.Drawing.Size(100, 20)
Me.txtDatums.TabIndex = 1
Me.txtDatums.Text = "Text1"
'
'TableLayoutPanel1
'
Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.TableLayoutPanel1.ColumnCount = 2
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
Me.TableLayoutPanel1.Controls.Add(Me.txtMinus, 1, 3)
Me.TableLayoutPanel1.Controls.Add(Me.txtValue, 1, 0)
Me.TableLayoutPanel1.Controls.Add(Me.lblMinus, 0, 3)
Me.TableLayoutPanel1.Controls.Add(Me.lblPlus, 0, 2)
Me.TableLayoutPanel1.Controls.Add(Me.txtPlus, 1, 2)
Me.TableLayoutPanel1.Controls.Add(Me.lblDatums, 0, 1)
Me.TableLayoutPanel1.Controls.Add(Me.txtDatums, 1, 1)
Me.TableLayoutPanel1.Location = New System.Drawing.Point(191, 46)
Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
Me.TableLayoutPanel1.RowCount = 5
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
Me.TableLayoutPanel1.Size = New System.Drawing.Size(232, 133)
Me.TableLayoutPanel1.TabIndex = 3
'
'lstSplitter
'
Me.lstSplitter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.lstSplitter.Location = New System.Drawing.Point(12, 12)
Me.lstSplitter.Name = "lstSplitter"
Me.lstSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
'
'lstSplitter.Panel1
'
Me.lstSplitter.Panel1.Controls.Add(Me.lstOrigin)
'
'lstSplitter.Panel2
'
Me.lstSplitter.Panel2.Controls.Add(Me.lstTarget)
Me.lstSplitter.Size = New System.Drawing.Size(173, 189)
Me.lstSplitter.SplitterDistance = 92
Me.lstSplitter.TabIndex = 6
'
'lstOrigin
'
Me.lstOrigin.Dock = System.Windows.Forms.DockStyle.Fill
Me.lstOrigin.EnablePick = false
Me.lstOrigin.Label = "Pick Faces"
Me.lstOrigin.Location = New System.Drawing.Point(0, 0)
Me.lstOrigin.Name = "lstOrigin"
Me.lstOrigin.Size = New System.Drawing.Size(173, 92)
Me.lstOrigin.TabIndex = 4
'
'lstTarget
'
Me.lstTarget.Dock = System.Windows.Forms.DockStyle.Fill
Me.lstTarget.EnablePick = false
Me.lstTarget.Label = "Pick Faces"
Me.lstTarget.Location = New System.Drawing.Point(0, 0)
Me.lstTarget.Name = "lstTarget"
Me.lstTarget.Size = New System.Drawing.Size(173, 93)
Me.lstTarget.TabIndex = 5
'
'strip_viewmode
'
Me.strip_viewmode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.strip_viewmode.Dock = System.Windows.Forms.DockStyle.None
Me.strip_viewmode.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
Me.strip_viewmode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_pickface, Me.tb_rotate, Me.tb_pan})
Me.strip_viewmode.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
Me.strip_viewmode.Location = New System.Drawing.Point(396, 156)
Me.strip_viewmode.Name = "strip_viewmode"
Me.strip_viewmode.Size = New System.Drawing.Size(24, 71)
Me.strip_viewmode.TabIndex = 52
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
'DlgMakeTol
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.ButtonFace
Me.ClientSize = New System.Drawing.Size(431, 255)
Me.Controls.Add(Me.lstSplitter)
Me.Controls.Add(Me.strip_viewmode)
Me.Controls.Add(Me.TableLayoutPanel1)
Me.Controls.Add(Me.cmd_tolerance)
Me.Controls.Add(Me.CancelButton_Renamed)
Me.Controls.Add(Me.OKButton)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Location = New System.Drawing.Point(184, 250)
Me.MaximizeBox = false
Me.MinimizeBox = false
Me.Name = "DlgMakeTol"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowIcon = false
Me.ShowInTaskbar = false
Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Define Tolerance"
Me.TableLayoutPanel1.ResumeLayout(false)
Me.TableLayoutPanel1.PerformLayout
Me.lstSplitter.Panel1.ResumeLayout(false)
Me.lstSplitter.Panel2.ResumeLayout(false)
Me.lstSplitter.ResumeLayout(false)
Me.strip_viewmode.ResumeLayout(false)
Me.strip_viewmode.PerformLayout
Me.ResumeLayout(false)
Me.PerformLayout

End Sub
    Protected WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Protected WithEvents txtPlus As System.Windows.Forms.TextBox
    Protected WithEvents imgs As System.Windows.Forms.ImageList
    Protected WithEvents mnu_tols As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmd_tolerance As System.Windows.Forms.Button
    Protected WithEvents txtMinus As System.Windows.Forms.TextBox
    Protected WithEvents lblDatums As System.Windows.Forms.Label
    Protected WithEvents lblMinus As System.Windows.Forms.Label
    Protected WithEvents lblPlus As System.Windows.Forms.Label
    Protected WithEvents txtDatums As System.Windows.Forms.TextBox
    Friend WithEvents lstOrigin As STEPNCExplorer.CtlFaceManager
    Friend WithEvents lstTarget As STEPNCExplorer.CtlFaceManager
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lstSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents strip_viewmode As STEPNCExplorer.ToolStripEx
    Friend WithEvents tb_pickface As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_rotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_pan As System.Windows.Forms.ToolStripButton
#End Region 
End Class

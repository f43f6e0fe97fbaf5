<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DlgAlignByFace
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lstSplitter = New System.Windows.Forms.SplitContainer()
        Me.strip_viewmode = New STEPNCExplorer.ToolStripEx()
        Me.tb_pickface = New System.Windows.Forms.ToolStripButton()
        Me.tb_rotate = New System.Windows.Forms.ToolStripButton()
        Me.tb_pan = New System.Windows.Forms.ToolStripButton()
        Me.lstOrigin = New STEPNCExplorer.CtlFaceManager()
        Me.lstTarget = New STEPNCExplorer.CtlFaceManager()
        Me.lstWorkpieces = New STEPNCExplorer.CtlWorkpiecePick()
        Me.lstSplitter.Panel1.SuspendLayout()
        Me.lstSplitter.Panel2.SuspendLayout()
        Me.lstSplitter.SuspendLayout()
        Me.strip_viewmode.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(159, 318)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(55, 318)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'lstSplitter
        '
        Me.lstSplitter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSplitter.Location = New System.Drawing.Point(12, 39)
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
        Me.lstSplitter.Size = New System.Drawing.Size(235, 262)
        Me.lstSplitter.SplitterDistance = 127
        Me.lstSplitter.TabIndex = 6
        '
        'strip_viewmode
        '
        Me.strip_viewmode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.strip_viewmode.Dock = System.Windows.Forms.DockStyle.None
        Me.strip_viewmode.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.strip_viewmode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_pickface, Me.tb_rotate, Me.tb_pan})
        Me.strip_viewmode.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.strip_viewmode.Location = New System.Drawing.Point(262, 12)
        Me.strip_viewmode.Name = "strip_viewmode"
        Me.strip_viewmode.Size = New System.Drawing.Size(24, 71)
        Me.strip_viewmode.TabIndex = 52
        Me.strip_viewmode.Text = "Pick Faces"
        '
        'tb_pickface
        '
        Me.tb_pickface.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pickface.Image = Global.STEPNCExplorer.My.Resources.Resources.PickFace
        Me.tb_pickface.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pickface.Name = "tb_pickface"
        Me.tb_pickface.Size = New System.Drawing.Size(22, 20)
        Me.tb_pickface.Text = "Pick Faces"
        '
        'tb_rotate
        '
        Me.tb_rotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_rotate.Image = Global.STEPNCExplorer.My.Resources.Resources.MoveOrbit
        Me.tb_rotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_rotate.Name = "tb_rotate"
        Me.tb_rotate.Size = New System.Drawing.Size(22, 20)
        Me.tb_rotate.Text = "Rotate"
        '
        'tb_pan
        '
        Me.tb_pan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pan.Image = Global.STEPNCExplorer.My.Resources.Resources.MovePan
        Me.tb_pan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pan.Name = "tb_pan"
        Me.tb_pan.Size = New System.Drawing.Size(22, 20)
        Me.tb_pan.Text = "Pan"
        '
        'lstOrigin
        '
        Me.lstOrigin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOrigin.EnablePick = False
        Me.lstOrigin.Label = "Pick Faces"
        Me.lstOrigin.Location = New System.Drawing.Point(0, 0)
        Me.lstOrigin.Name = "lstOrigin"
        Me.lstOrigin.Size = New System.Drawing.Size(235, 127)
        Me.lstOrigin.TabIndex = 4
        '
        'lstTarget
        '
        Me.lstTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTarget.EnablePick = False
        Me.lstTarget.Label = "Pick Faces"
        Me.lstTarget.Location = New System.Drawing.Point(0, 0)
        Me.lstTarget.Name = "lstTarget"
        Me.lstTarget.Size = New System.Drawing.Size(235, 131)
        Me.lstTarget.TabIndex = 5
        '
        'lstWorkpieces
        '
        Me.lstWorkpieces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstWorkpieces.FormattingEnabled = True
        Me.lstWorkpieces.Location = New System.Drawing.Point(12, 12)
        Me.lstWorkpieces.Name = "lstWorkpieces"
        Me.lstWorkpieces.SelectedWorkpiece = 0
        Me.lstWorkpieces.Size = New System.Drawing.Size(234, 21)
        Me.lstWorkpieces.TabIndex = 53
        '
        'DlgAlignByFace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(295, 355)
        Me.Controls.Add(Me.lstWorkpieces)
        Me.Controls.Add(Me.strip_viewmode)
        Me.Controls.Add(Me.lstSplitter)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgAlignByFace"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Align Workpieces by Face"
        Me.lstSplitter.Panel1.ResumeLayout(False)
        Me.lstSplitter.Panel2.ResumeLayout(False)
        Me.lstSplitter.ResumeLayout(False)
        Me.strip_viewmode.ResumeLayout(False)
        Me.strip_viewmode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstOrigin As STEPNCExplorer.CtlFaceManager
    Friend WithEvents lstTarget As STEPNCExplorer.CtlFaceManager
    Friend WithEvents lstSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents strip_viewmode As STEPNCExplorer.ToolStripEx
    Friend WithEvents tb_pickface As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_rotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_pan As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstWorkpieces As STEPNCExplorer.CtlWorkpiecePick
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMakeProbe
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
    Protected WithEvents cmdCancel As System.Windows.Forms.Button
    Protected WithEvents cmdOK As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lstFace = New STEPNCExplorer.CtlFaceManager
        Me.grpPoints = New System.Windows.Forms.GroupBox
        Me.lblU = New System.Windows.Forms.Label
        Me.txtU = New System.Windows.Forms.TextBox
        Me.lblV = New System.Windows.Forms.Label
        Me.txtV = New System.Windows.Forms.TextBox
        Me.grpApproach = New System.Windows.Forms.GroupBox
        Me.optNormal = New System.Windows.Forms.RadioButton
        Me.optZAxis = New System.Windows.Forms.RadioButton
        Me.grpDistance = New System.Windows.Forms.GroupBox
        Me.lblStart = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.lblClear = New System.Windows.Forms.Label
        Me.txtClear = New System.Windows.Forms.TextBox
        Me.strip_viewmode = New STEPNCExplorer.ToolStripEx
        Me.tb_pickface = New System.Windows.Forms.ToolStripButton
        Me.tb_rotate = New System.Windows.Forms.ToolStripButton
        Me.tb_pan = New System.Windows.Forms.ToolStripButton
        Me.grpPoints.SuspendLayout()
        Me.grpApproach.SuspendLayout()
        Me.grpDistance.SuspendLayout()
        Me.strip_viewmode.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(227, 245)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(122, 245)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lstFace
        '
        Me.lstFace.EnablePick = False
        Me.lstFace.Label = "Pick Faces to Probe"
        Me.lstFace.Location = New System.Drawing.Point(12, 9)
        Me.lstFace.Name = "lstFace"
        Me.lstFace.Size = New System.Drawing.Size(168, 222)
        Me.lstFace.TabIndex = 0
        '
        'grpPoints
        '
        Me.grpPoints.Controls.Add(Me.lblU)
        Me.grpPoints.Controls.Add(Me.txtU)
        Me.grpPoints.Controls.Add(Me.lblV)
        Me.grpPoints.Controls.Add(Me.txtV)
        Me.grpPoints.Location = New System.Drawing.Point(192, 8)
        Me.grpPoints.Name = "grpPoints"
        Me.grpPoints.Size = New System.Drawing.Size(178, 72)
        Me.grpPoints.TabIndex = 1
        Me.grpPoints.TabStop = False
        Me.grpPoints.Text = "Points per Face"
        '
        'lblU
        '
        Me.lblU.AutoSize = True
        Me.lblU.Location = New System.Drawing.Point(9, 22)
        Me.lblU.Name = "lblU"
        Me.lblU.Size = New System.Drawing.Size(18, 13)
        Me.lblU.TabIndex = 0
        Me.lblU.Text = "U:"
        '
        'txtU
        '
        Me.txtU.Location = New System.Drawing.Point(70, 19)
        Me.txtU.Name = "txtU"
        Me.txtU.Size = New System.Drawing.Size(60, 20)
        Me.txtU.TabIndex = 1
        Me.txtU.Text = "3"
        '
        'lblV
        '
        Me.lblV.AutoSize = True
        Me.lblV.Location = New System.Drawing.Point(9, 46)
        Me.lblV.Name = "lblV"
        Me.lblV.Size = New System.Drawing.Size(17, 13)
        Me.lblV.TabIndex = 2
        Me.lblV.Text = "V:"
        '
        'txtV
        '
        Me.txtV.Location = New System.Drawing.Point(70, 43)
        Me.txtV.Name = "txtV"
        Me.txtV.Size = New System.Drawing.Size(60, 20)
        Me.txtV.TabIndex = 3
        Me.txtV.Text = "3"
        '
        'grpApproach
        '
        Me.grpApproach.Controls.Add(Me.optNormal)
        Me.grpApproach.Controls.Add(Me.optZAxis)
        Me.grpApproach.Location = New System.Drawing.Point(192, 86)
        Me.grpApproach.Name = "grpApproach"
        Me.grpApproach.Size = New System.Drawing.Size(178, 68)
        Me.grpApproach.TabIndex = 2
        Me.grpApproach.TabStop = False
        Me.grpApproach.Text = "Approach"
        '
        'optNormal
        '
        Me.optNormal.AutoSize = True
        Me.optNormal.Checked = True
        Me.optNormal.Location = New System.Drawing.Point(9, 19)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(113, 17)
        Me.optNormal.TabIndex = 0
        Me.optNormal.TabStop = True
        Me.optNormal.Text = "Along face normal"
        Me.optNormal.UseVisualStyleBackColor = True
        '
        'optZAxis
        '
        Me.optZAxis.AutoSize = True
        Me.optZAxis.Location = New System.Drawing.Point(9, 42)
        Me.optZAxis.Name = "optZAxis"
        Me.optZAxis.Size = New System.Drawing.Size(86, 17)
        Me.optZAxis.TabIndex = 1
        Me.optZAxis.Text = "Along Z axis"
        Me.optZAxis.UseVisualStyleBackColor = True
        '
        'grpDistance
        '
        Me.grpDistance.Controls.Add(Me.lblStart)
        Me.grpDistance.Controls.Add(Me.txtStart)
        Me.grpDistance.Controls.Add(Me.lblClear)
        Me.grpDistance.Controls.Add(Me.txtClear)
        Me.grpDistance.Location = New System.Drawing.Point(192, 160)
        Me.grpDistance.Name = "grpDistance"
        Me.grpDistance.Size = New System.Drawing.Size(178, 72)
        Me.grpDistance.TabIndex = 3
        Me.grpDistance.TabStop = False
        Me.grpDistance.Text = "Distances"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(9, 22)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(32, 13)
        Me.lblStart.TabIndex = 0
        Me.lblStart.Text = "Start:"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(70, 19)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(60, 20)
        Me.txtStart.TabIndex = 1
        Me.txtStart.Text = "1"
        '
        'lblClear
        '
        Me.lblClear.AutoSize = True
        Me.lblClear.Location = New System.Drawing.Point(9, 46)
        Me.lblClear.Name = "lblClear"
        Me.lblClear.Size = New System.Drawing.Size(58, 13)
        Me.lblClear.TabIndex = 2
        Me.lblClear.Text = "Clearance:"
        '
        'txtClear
        '
        Me.txtClear.Location = New System.Drawing.Point(70, 43)
        Me.txtClear.Name = "txtClear"
        Me.txtClear.Size = New System.Drawing.Size(60, 20)
        Me.txtClear.TabIndex = 3
        Me.txtClear.Text = "5"
        '
        'strip_viewmode
        '
        Me.strip_viewmode.Dock = System.Windows.Forms.DockStyle.None
        Me.strip_viewmode.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.strip_viewmode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_pickface, Me.tb_rotate, Me.tb_pan})
        Me.strip_viewmode.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.strip_viewmode.Location = New System.Drawing.Point(391, 9)
        Me.strip_viewmode.Name = "strip_viewmode"
        Me.strip_viewmode.Size = New System.Drawing.Size(24, 71)
        Me.strip_viewmode.TabIndex = 6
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
        'DlgMakeProbe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 282)
        Me.Controls.Add(Me.strip_viewmode)
        Me.Controls.Add(Me.lstFace)
        Me.Controls.Add(Me.grpPoints)
        Me.Controls.Add(Me.grpApproach)
        Me.Controls.Add(Me.grpDistance)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMakeProbe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Probe Plan"
        Me.grpPoints.ResumeLayout(False)
        Me.grpPoints.PerformLayout()
        Me.grpApproach.ResumeLayout(False)
        Me.grpApproach.PerformLayout()
        Me.grpDistance.ResumeLayout(False)
        Me.grpDistance.PerformLayout()
        Me.strip_viewmode.ResumeLayout(False)
        Me.strip_viewmode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstFace As STEPNCExplorer.CtlFaceManager
    Friend WithEvents grpPoints As System.Windows.Forms.GroupBox
    Friend WithEvents lblU As System.Windows.Forms.Label
    Friend WithEvents txtU As System.Windows.Forms.TextBox
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents txtV As System.Windows.Forms.TextBox
    Friend WithEvents grpApproach As System.Windows.Forms.GroupBox
    Friend WithEvents optNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optZAxis As System.Windows.Forms.RadioButton
    Friend WithEvents grpDistance As System.Windows.Forms.GroupBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblClear As System.Windows.Forms.Label
    Friend WithEvents txtClear As System.Windows.Forms.TextBox
    Friend WithEvents strip_viewmode As STEPNCExplorer.ToolStripEx
    Friend WithEvents tb_pickface As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_rotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_pan As System.Windows.Forms.ToolStripButton
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgWorkpiece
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
	Protected WithEvents txtPartMaterial As System.Windows.Forms.TextBox
	Protected WithEvents txtWPCylDia As System.Windows.Forms.TextBox
	Protected WithEvents txtWPCylLen As System.Windows.Forms.TextBox
	Protected WithEvents txtPartUnit As System.Windows.Forms.TextBox
	Protected WithEvents txtWPHeight As System.Windows.Forms.TextBox
	Protected WithEvents txtWPWidth As System.Windows.Forms.TextBox
	Protected WithEvents txtWPLength As System.Windows.Forms.TextBox
	Protected WithEvents picWP As System.Windows.Forms.PictureBox
	Protected WithEvents lblWPShape As System.Windows.Forms.Label
	Protected WithEvents lblWPUnit As System.Windows.Forms.Label
	Protected WithEvents fraWP As System.Windows.Forms.GroupBox
	Protected WithEvents imgList As System.Windows.Forms.ImageList
	Protected WithEvents txtStkCylLen As System.Windows.Forms.TextBox
	Protected WithEvents txtStkCylDia As System.Windows.Forms.TextBox
	Protected WithEvents txtRawUnit As System.Windows.Forms.TextBox
	Protected WithEvents txtStkLength As System.Windows.Forms.TextBox
	Protected WithEvents txtStkWidth As System.Windows.Forms.TextBox
	Protected WithEvents txtStkHeight As System.Windows.Forms.TextBox
	Protected WithEvents picStock As System.Windows.Forms.PictureBox
	Protected WithEvents lblStkShape As System.Windows.Forms.Label
	Protected WithEvents fraStock As System.Windows.Forms.GroupBox
	Protected WithEvents cmdOK As System.Windows.Forms.Button
	Protected WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgWorkpiece))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPartMaterial = New System.Windows.Forms.TextBox
        Me.fraWP = New System.Windows.Forms.GroupBox
        Me.txtWPCylDia = New System.Windows.Forms.TextBox
        Me.txtWPCylLen = New System.Windows.Forms.TextBox
        Me.txtPartUnit = New System.Windows.Forms.TextBox
        Me.txtWPHeight = New System.Windows.Forms.TextBox
        Me.txtWPWidth = New System.Windows.Forms.TextBox
        Me.txtWPLength = New System.Windows.Forms.TextBox
        Me.picWP = New System.Windows.Forms.PictureBox
        Me.lblWPShape = New System.Windows.Forms.Label
        Me.lblWPUnit = New System.Windows.Forms.Label
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.fraStock = New System.Windows.Forms.GroupBox
        Me.txtStkCylLen = New System.Windows.Forms.TextBox
        Me.txtStkCylDia = New System.Windows.Forms.TextBox
        Me.txtRawUnit = New System.Windows.Forms.TextBox
        Me.txtStkLength = New System.Windows.Forms.TextBox
        Me.txtStkWidth = New System.Windows.Forms.TextBox
        Me.txtStkHeight = New System.Windows.Forms.TextBox
        Me.picStock = New System.Windows.Forms.PictureBox
        Me.lblStkShape = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me._lblMaterial_1 = New System.Windows.Forms.Label
        Me.txtRawMaterial = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraWP.SuspendLayout()
        CType(Me.picWP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraStock.SuspendLayout()
        CType(Me.picStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPartMaterial
        '
        Me.txtPartMaterial.AcceptsReturn = True
        Me.txtPartMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartMaterial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartMaterial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartMaterial.Location = New System.Drawing.Point(56, 137)
        Me.txtPartMaterial.MaxLength = 0
        Me.txtPartMaterial.Name = "txtPartMaterial"
        Me.txtPartMaterial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartMaterial.Size = New System.Drawing.Size(121, 20)
        Me.txtPartMaterial.TabIndex = 16
        '
        'fraWP
        '
        Me.fraWP.BackColor = System.Drawing.SystemColors.Control
        Me.fraWP.Controls.Add(Me.txtPartMaterial)
        Me.fraWP.Controls.Add(Me._lblMaterial_1)
        Me.fraWP.Controls.Add(Me.txtWPCylDia)
        Me.fraWP.Controls.Add(Me.txtWPCylLen)
        Me.fraWP.Controls.Add(Me.txtPartUnit)
        Me.fraWP.Controls.Add(Me.txtWPHeight)
        Me.fraWP.Controls.Add(Me.txtWPWidth)
        Me.fraWP.Controls.Add(Me.txtWPLength)
        Me.fraWP.Controls.Add(Me.picWP)
        Me.fraWP.Controls.Add(Me.lblWPShape)
        Me.fraWP.Controls.Add(Me.lblWPUnit)
        Me.fraWP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWP.Location = New System.Drawing.Point(208, 8)
        Me.fraWP.Name = "fraWP"
        Me.fraWP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWP.Size = New System.Drawing.Size(185, 172)
        Me.fraWP.TabIndex = 9
        Me.fraWP.TabStop = False
        Me.fraWP.Text = "Workpiece"
        '
        'txtWPCylDia
        '
        Me.txtWPCylDia.AcceptsReturn = True
        Me.txtWPCylDia.BackColor = System.Drawing.SystemColors.Window
        Me.txtWPCylDia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWPCylDia.Enabled = False
        Me.txtWPCylDia.ForeColor = System.Drawing.Color.Blue
        Me.txtWPCylDia.Location = New System.Drawing.Point(8, 48)
        Me.txtWPCylDia.MaxLength = 0
        Me.txtWPCylDia.Name = "txtWPCylDia"
        Me.txtWPCylDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWPCylDia.Size = New System.Drawing.Size(49, 20)
        Me.txtWPCylDia.TabIndex = 22
        '
        'txtWPCylLen
        '
        Me.txtWPCylLen.AcceptsReturn = True
        Me.txtWPCylLen.BackColor = System.Drawing.SystemColors.Window
        Me.txtWPCylLen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWPCylLen.Enabled = False
        Me.txtWPCylLen.ForeColor = System.Drawing.Color.Blue
        Me.txtWPCylLen.Location = New System.Drawing.Point(64, 88)
        Me.txtWPCylLen.MaxLength = 0
        Me.txtWPCylLen.Name = "txtWPCylLen"
        Me.txtWPCylLen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWPCylLen.Size = New System.Drawing.Size(49, 20)
        Me.txtWPCylLen.TabIndex = 21
        '
        'txtPartUnit
        '
        Me.txtPartUnit.AcceptsReturn = True
        Me.txtPartUnit.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartUnit.Enabled = False
        Me.txtPartUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartUnit.Location = New System.Drawing.Point(56, 112)
        Me.txtPartUnit.MaxLength = 0
        Me.txtPartUnit.Name = "txtPartUnit"
        Me.txtPartUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartUnit.Size = New System.Drawing.Size(121, 20)
        Me.txtPartUnit.TabIndex = 17
        '
        'txtWPHeight
        '
        Me.txtWPHeight.AcceptsReturn = True
        Me.txtWPHeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWPHeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWPHeight.Enabled = False
        Me.txtWPHeight.ForeColor = System.Drawing.Color.Blue
        Me.txtWPHeight.Location = New System.Drawing.Point(24, 16)
        Me.txtWPHeight.MaxLength = 0
        Me.txtWPHeight.Name = "txtWPHeight"
        Me.txtWPHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWPHeight.Size = New System.Drawing.Size(49, 20)
        Me.txtWPHeight.TabIndex = 12
        '
        'txtWPWidth
        '
        Me.txtWPWidth.AcceptsReturn = True
        Me.txtWPWidth.BackColor = System.Drawing.SystemColors.Window
        Me.txtWPWidth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWPWidth.Enabled = False
        Me.txtWPWidth.ForeColor = System.Drawing.Color.Blue
        Me.txtWPWidth.Location = New System.Drawing.Point(24, 80)
        Me.txtWPWidth.MaxLength = 0
        Me.txtWPWidth.Name = "txtWPWidth"
        Me.txtWPWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWPWidth.Size = New System.Drawing.Size(49, 20)
        Me.txtWPWidth.TabIndex = 11
        '
        'txtWPLength
        '
        Me.txtWPLength.AcceptsReturn = True
        Me.txtWPLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtWPLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWPLength.Enabled = False
        Me.txtWPLength.ForeColor = System.Drawing.Color.Blue
        Me.txtWPLength.Location = New System.Drawing.Point(120, 48)
        Me.txtWPLength.MaxLength = 0
        Me.txtWPLength.Name = "txtWPLength"
        Me.txtWPLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWPLength.Size = New System.Drawing.Size(49, 20)
        Me.txtWPLength.TabIndex = 10
        '
        'picWP
        '
        Me.picWP.BackColor = System.Drawing.SystemColors.Control
        Me.picWP.Cursor = System.Windows.Forms.Cursors.Default
        Me.picWP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picWP.Image = CType(resources.GetObject("picWP.Image"), System.Drawing.Image)
        Me.picWP.Location = New System.Drawing.Point(64, 32)
        Me.picWP.Name = "picWP"
        Me.picWP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picWP.Size = New System.Drawing.Size(54, 54)
        Me.picWP.TabIndex = 13
        Me.picWP.TabStop = False
        '
        'lblWPShape
        '
        Me.lblWPShape.BackColor = System.Drawing.SystemColors.Control
        Me.lblWPShape.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPShape.Location = New System.Drawing.Point(88, 16)
        Me.lblWPShape.Name = "lblWPShape"
        Me.lblWPShape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPShape.Size = New System.Drawing.Size(89, 17)
        Me.lblWPShape.TabIndex = 23
        Me.lblWPShape.Text = "Label1"
        Me.lblWPShape.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPUnit
        '
        Me.lblWPUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblWPUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPUnit.Location = New System.Drawing.Point(25, 112)
        Me.lblWPUnit.Name = "lblWPUnit"
        Me.lblWPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPUnit.Size = New System.Drawing.Size(29, 17)
        Me.lblWPUnit.TabIndex = 18
        Me.lblWPUnit.Text = "Unit:"
        Me.lblWPUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Green
        Me.imgList.Images.SetKeyName(0, "workpiece_none.gif")
        Me.imgList.Images.SetKeyName(1, "workpiece_block.gif")
        Me.imgList.Images.SetKeyName(2, "workpiece_cyl.gif")
        Me.imgList.Images.SetKeyName(3, "workpiece_shape.gif")
        '
        'fraStock
        '
        Me.fraStock.BackColor = System.Drawing.SystemColors.Control
        Me.fraStock.Controls.Add(Me.Label2)
        Me.fraStock.Controls.Add(Me.txtRawMaterial)
        Me.fraStock.Controls.Add(Me.Label1)
        Me.fraStock.Controls.Add(Me.txtStkCylLen)
        Me.fraStock.Controls.Add(Me.txtStkCylDia)
        Me.fraStock.Controls.Add(Me.txtRawUnit)
        Me.fraStock.Controls.Add(Me.txtStkLength)
        Me.fraStock.Controls.Add(Me.txtStkWidth)
        Me.fraStock.Controls.Add(Me.txtStkHeight)
        Me.fraStock.Controls.Add(Me.picStock)
        Me.fraStock.Controls.Add(Me.lblStkShape)
        Me.fraStock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStock.Location = New System.Drawing.Point(8, 8)
        Me.fraStock.Name = "fraStock"
        Me.fraStock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStock.Size = New System.Drawing.Size(185, 172)
        Me.fraStock.TabIndex = 2
        Me.fraStock.TabStop = False
        Me.fraStock.Text = "Stock"
        '
        'txtStkCylLen
        '
        Me.txtStkCylLen.AcceptsReturn = True
        Me.txtStkCylLen.BackColor = System.Drawing.SystemColors.Window
        Me.txtStkCylLen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStkCylLen.Enabled = False
        Me.txtStkCylLen.ForeColor = System.Drawing.Color.Blue
        Me.txtStkCylLen.Location = New System.Drawing.Point(64, 88)
        Me.txtStkCylLen.MaxLength = 0
        Me.txtStkCylLen.Name = "txtStkCylLen"
        Me.txtStkCylLen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStkCylLen.Size = New System.Drawing.Size(49, 20)
        Me.txtStkCylLen.TabIndex = 25
        '
        'txtStkCylDia
        '
        Me.txtStkCylDia.AcceptsReturn = True
        Me.txtStkCylDia.BackColor = System.Drawing.SystemColors.Window
        Me.txtStkCylDia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStkCylDia.Enabled = False
        Me.txtStkCylDia.ForeColor = System.Drawing.Color.Blue
        Me.txtStkCylDia.Location = New System.Drawing.Point(8, 48)
        Me.txtStkCylDia.MaxLength = 0
        Me.txtStkCylDia.Name = "txtStkCylDia"
        Me.txtStkCylDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStkCylDia.Size = New System.Drawing.Size(49, 20)
        Me.txtStkCylDia.TabIndex = 20
        '
        'txtRawUnit
        '
        Me.txtRawUnit.AcceptsReturn = True
        Me.txtRawUnit.BackColor = System.Drawing.SystemColors.Window
        Me.txtRawUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRawUnit.Enabled = False
        Me.txtRawUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRawUnit.Location = New System.Drawing.Point(58, 111)
        Me.txtRawUnit.MaxLength = 0
        Me.txtRawUnit.Name = "txtRawUnit"
        Me.txtRawUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRawUnit.Size = New System.Drawing.Size(121, 20)
        Me.txtRawUnit.TabIndex = 8
        '
        'txtStkLength
        '
        Me.txtStkLength.AcceptsReturn = True
        Me.txtStkLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtStkLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStkLength.Enabled = False
        Me.txtStkLength.ForeColor = System.Drawing.Color.Blue
        Me.txtStkLength.Location = New System.Drawing.Point(120, 48)
        Me.txtStkLength.MaxLength = 0
        Me.txtStkLength.Name = "txtStkLength"
        Me.txtStkLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStkLength.Size = New System.Drawing.Size(49, 20)
        Me.txtStkLength.TabIndex = 6
        '
        'txtStkWidth
        '
        Me.txtStkWidth.AcceptsReturn = True
        Me.txtStkWidth.BackColor = System.Drawing.SystemColors.Window
        Me.txtStkWidth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStkWidth.Enabled = False
        Me.txtStkWidth.ForeColor = System.Drawing.Color.Blue
        Me.txtStkWidth.Location = New System.Drawing.Point(24, 80)
        Me.txtStkWidth.MaxLength = 0
        Me.txtStkWidth.Name = "txtStkWidth"
        Me.txtStkWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStkWidth.Size = New System.Drawing.Size(49, 20)
        Me.txtStkWidth.TabIndex = 4
        '
        'txtStkHeight
        '
        Me.txtStkHeight.AcceptsReturn = True
        Me.txtStkHeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtStkHeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStkHeight.Enabled = False
        Me.txtStkHeight.ForeColor = System.Drawing.Color.Blue
        Me.txtStkHeight.Location = New System.Drawing.Point(24, 16)
        Me.txtStkHeight.MaxLength = 0
        Me.txtStkHeight.Name = "txtStkHeight"
        Me.txtStkHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStkHeight.Size = New System.Drawing.Size(49, 20)
        Me.txtStkHeight.TabIndex = 3
        '
        'picStock
        '
        Me.picStock.BackColor = System.Drawing.SystemColors.Control
        Me.picStock.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picStock.Image = CType(resources.GetObject("picStock.Image"), System.Drawing.Image)
        Me.picStock.Location = New System.Drawing.Point(64, 32)
        Me.picStock.Name = "picStock"
        Me.picStock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStock.Size = New System.Drawing.Size(54, 54)
        Me.picStock.TabIndex = 5
        Me.picStock.TabStop = False
        '
        'lblStkShape
        '
        Me.lblStkShape.BackColor = System.Drawing.SystemColors.Control
        Me.lblStkShape.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStkShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStkShape.Location = New System.Drawing.Point(80, 16)
        Me.lblStkShape.Name = "lblStkShape"
        Me.lblStkShape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStkShape.Size = New System.Drawing.Size(97, 17)
        Me.lblStkShape.TabIndex = 24
        Me.lblStkShape.Text = "Label1"
        Me.lblStkShape.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(400, 16)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(400, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        '_lblMaterial_1
        '
        Me._lblMaterial_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaterial_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaterial_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblMaterial_1.Location = New System.Drawing.Point(5, 137)
        Me._lblMaterial_1.Name = "_lblMaterial_1"
        Me._lblMaterial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaterial_1.Size = New System.Drawing.Size(49, 20)
        Me._lblMaterial_1.TabIndex = 24
        Me._lblMaterial_1.Text = "Material:"
        Me._lblMaterial_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRawMaterial
        '
        Me.txtRawMaterial.AcceptsReturn = True
        Me.txtRawMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRawMaterial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRawMaterial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRawMaterial.Location = New System.Drawing.Point(58, 137)
        Me.txtRawMaterial.MaxLength = 0
        Me.txtRawMaterial.Name = "txtRawMaterial"
        Me.txtRawMaterial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRawMaterial.Size = New System.Drawing.Size(121, 20)
        Me.txtRawMaterial.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 20)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Material:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(27, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(29, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Unit:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DlgWorkpiece
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(489, 193)
        Me.Controls.Add(Me.fraWP)
        Me.Controls.Add(Me.fraStock)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(184, 247)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgWorkpiece"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Workpiece Properties"
        Me.fraWP.ResumeLayout(False)
        Me.fraWP.PerformLayout()
        CType(Me.picWP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraStock.ResumeLayout(False)
        Me.fraStock.PerformLayout()
        CType(Me.picStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents _lblMaterial_1 As System.Windows.Forms.Label
    Protected WithEvents txtRawMaterial As System.Windows.Forms.TextBox
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents Label2 As System.Windows.Forms.Label
#End Region 
End Class

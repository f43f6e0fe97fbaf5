<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlWorkpieceParams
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtlWorkpieceParams))
        Me.txtMaterial = New System.Windows.Forms.TextBox()
        Me.txtShape = New System.Windows.Forms.Label()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.picWP = New System.Windows.Forms.PictureBox()
        Me.txtX = New System.Windows.Forms.Label()
        Me.txtZ = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.Label()
        CType(Me.picWP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMaterial
        '
        Me.txtMaterial.AcceptsReturn = True
        Me.txtMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaterial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaterial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaterial.Location = New System.Drawing.Point(61, 27)
        Me.txtMaterial.MaxLength = 0
        Me.txtMaterial.Name = "txtMaterial"
        Me.txtMaterial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaterial.Size = New System.Drawing.Size(223, 20)
        Me.txtMaterial.TabIndex = 29
        '
        'txtShape
        '
        Me.txtShape.AutoSize = True
        Me.txtShape.BackColor = System.Drawing.SystemColors.Control
        Me.txtShape.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtShape.Location = New System.Drawing.Point(73, 60)
        Me.txtShape.Name = "txtShape"
        Me.txtShape.Size = New System.Drawing.Size(39, 13)
        Me.txtShape.TabIndex = 32
        Me.txtShape.Text = "Label1"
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
        'picWP
        '
        Me.picWP.BackColor = System.Drawing.SystemColors.Control
        Me.picWP.Cursor = System.Windows.Forms.Cursors.Default
        Me.picWP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picWP.Image = CType(resources.GetObject("picWP.Image"), System.Drawing.Image)
        Me.picWP.Location = New System.Drawing.Point(13, 60)
        Me.picWP.Name = "picWP"
        Me.picWP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picWP.Size = New System.Drawing.Size(54, 54)
        Me.picWP.TabIndex = 28
        Me.picWP.TabStop = False
        '
        'txtX
        '
        Me.txtX.AutoSize = True
        Me.txtX.Location = New System.Drawing.Point(73, 82)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(36, 13)
        Me.txtX.TabIndex = 34
        Me.txtX.Text = "length"
        Me.txtX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZ
        '
        Me.txtZ.AutoSize = True
        Me.txtZ.Location = New System.Drawing.Point(73, 124)
        Me.txtZ.Name = "txtZ"
        Me.txtZ.Size = New System.Drawing.Size(32, 13)
        Me.txtZ.TabIndex = 35
        Me.txtZ.Text = "width"
        Me.txtZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtY
        '
        Me.txtY.AutoSize = True
        Me.txtY.Location = New System.Drawing.Point(73, 103)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(36, 13)
        Me.txtY.TabIndex = 36
        Me.txtY.Text = "height"
        Me.txtY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Material"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Name"
        '
        'txtName
        '
        Me.txtName.AutoSize = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Control
        Me.txtName.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Location = New System.Drawing.Point(58, 10)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(18, 13)
        Me.txtName.TabIndex = 39
        Me.txtName.Text = "txt"
        '
        'CtlWorkpieceParams
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.txtZ)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.txtMaterial)
        Me.Controls.Add(Me.txtShape)
        Me.Controls.Add(Me.picWP)
        Me.Name = "CtlWorkpieceParams"
        Me.Size = New System.Drawing.Size(295, 148)
        CType(Me.picWP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents txtMaterial As System.Windows.Forms.TextBox
    Protected WithEvents txtShape As System.Windows.Forms.Label
    Protected WithEvents imgList As System.Windows.Forms.ImageList
    Protected WithEvents picWP As System.Windows.Forms.PictureBox
    Friend WithEvents txtX As System.Windows.Forms.Label
    Friend WithEvents txtZ As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.Label
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents Label2 As System.Windows.Forms.Label
    Protected WithEvents txtName As System.Windows.Forms.Label

End Class

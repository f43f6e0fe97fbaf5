<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMachineMount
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.numY = New System.Windows.Forms.NumericUpDown()
        Me.numZ = New System.Windows.Forms.NumericUpDown()
        Me.numX = New System.Windows.Forms.NumericUpDown()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblFeed = New System.Windows.Forms.Label()
        Me.lblAxis = New System.Windows.Forms.Label()
        Me.lblRefAxis = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.numY, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.numZ, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numX, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFeed, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAxis, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRefAxis, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(286, 107)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'numY
        '
        Me.numY.DecimalPlaces = 2
        Me.numY.Location = New System.Drawing.Point(60, 55)
        Me.numY.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numY.Name = "numY"
        Me.numY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numY.Size = New System.Drawing.Size(223, 20)
        Me.numY.TabIndex = 21
        '
        'numZ
        '
        Me.numZ.DecimalPlaces = 2
        Me.numZ.Location = New System.Drawing.Point(60, 81)
        Me.numZ.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numZ.Name = "numZ"
        Me.numZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numZ.Size = New System.Drawing.Size(223, 20)
        Me.numZ.TabIndex = 20
        '
        'numX
        '
        Me.numX.DecimalPlaces = 2
        Me.numX.Location = New System.Drawing.Point(60, 29)
        Me.numX.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numX.Name = "numX"
        Me.numX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numX.Size = New System.Drawing.Size(223, 20)
        Me.numX.TabIndex = 19
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblDesc, 2)
        Me.lblDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesc.Size = New System.Drawing.Size(280, 26)
        Me.lblDesc.TabIndex = 10
        Me.lblDesc.Text = "Mounting Offset for Current Machine"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFeed
        '
        Me.lblFeed.BackColor = System.Drawing.SystemColors.Control
        Me.lblFeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFeed.Location = New System.Drawing.Point(3, 26)
        Me.lblFeed.Name = "lblFeed"
        Me.lblFeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFeed.Size = New System.Drawing.Size(51, 26)
        Me.lblFeed.TabIndex = 0
        Me.lblFeed.Text = "X"
        Me.lblFeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAxis
        '
        Me.lblAxis.BackColor = System.Drawing.SystemColors.Control
        Me.lblAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAxis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAxis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAxis.Location = New System.Drawing.Point(3, 52)
        Me.lblAxis.Name = "lblAxis"
        Me.lblAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAxis.Size = New System.Drawing.Size(51, 26)
        Me.lblAxis.TabIndex = 4
        Me.lblAxis.Text = "Y"
        Me.lblAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRefAxis
        '
        Me.lblRefAxis.BackColor = System.Drawing.SystemColors.Control
        Me.lblRefAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefAxis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRefAxis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefAxis.Location = New System.Drawing.Point(3, 78)
        Me.lblRefAxis.Name = "lblRefAxis"
        Me.lblRefAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefAxis.Size = New System.Drawing.Size(51, 26)
        Me.lblRefAxis.TabIndex = 8
        Me.lblRefAxis.Text = "Z"
        Me.lblRefAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DlgMachineMount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(310, 131)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMachineMount"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Adjust Mounting Location"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.numY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Protected WithEvents lblFeed As System.Windows.Forms.Label
    Protected WithEvents lblAxis As System.Windows.Forms.Label
    Protected WithEvents lblRefAxis As System.Windows.Forms.Label
    Protected WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents numY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents numX As System.Windows.Forms.NumericUpDown
#End Region
End Class

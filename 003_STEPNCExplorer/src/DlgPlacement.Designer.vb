<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DlgPlacement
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtStockLocationX = New System.Windows.Forms.TextBox
        Me.txtStockLocationY = New System.Windows.Forms.TextBox
        Me.txtStockLocationZ = New System.Windows.Forms.TextBox
        Me.txtAxisZ = New System.Windows.Forms.TextBox
        Me.txtAxisY = New System.Windows.Forms.TextBox
        Me.txtAxisX = New System.Windows.Forms.TextBox
        Me.txtRefZ = New System.Windows.Forms.TextBox
        Me.txtRefY = New System.Windows.Forms.TextBox
        Me.txtRefX = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblAxis = New System.Windows.Forms.Label
        Me.lblRefAxis = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(429, 43)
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
        Me.cmdOK.Location = New System.Drawing.Point(429, 12)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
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
        Me.txtStockLocationX.Size = New System.Drawing.Size(108, 19)
        Me.txtStockLocationX.TabIndex = 1
        '
        'txtStockLocationY
        '
        Me.txtStockLocationY.AcceptsReturn = True
        Me.txtStockLocationY.BackColor = System.Drawing.SystemColors.Window
        Me.txtStockLocationY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStockLocationY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStockLocationY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStockLocationY.Location = New System.Drawing.Point(172, 3)
        Me.txtStockLocationY.MaxLength = 0
        Me.txtStockLocationY.Name = "txtStockLocationY"
        Me.txtStockLocationY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStockLocationY.Size = New System.Drawing.Size(108, 19)
        Me.txtStockLocationY.TabIndex = 2
        '
        'txtStockLocationZ
        '
        Me.txtStockLocationZ.AcceptsReturn = True
        Me.txtStockLocationZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtStockLocationZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStockLocationZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStockLocationZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStockLocationZ.Location = New System.Drawing.Point(286, 3)
        Me.txtStockLocationZ.MaxLength = 0
        Me.txtStockLocationZ.Name = "txtStockLocationZ"
        Me.txtStockLocationZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStockLocationZ.Size = New System.Drawing.Size(111, 19)
        Me.txtStockLocationZ.TabIndex = 3
        '
        'txtAxisZ
        '
        Me.txtAxisZ.AcceptsReturn = True
        Me.txtAxisZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtAxisZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAxisZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAxisZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAxisZ.Location = New System.Drawing.Point(286, 28)
        Me.txtAxisZ.MaxLength = 0
        Me.txtAxisZ.Name = "txtAxisZ"
        Me.txtAxisZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAxisZ.Size = New System.Drawing.Size(111, 19)
        Me.txtAxisZ.TabIndex = 7
        '
        'txtAxisY
        '
        Me.txtAxisY.AcceptsReturn = True
        Me.txtAxisY.BackColor = System.Drawing.SystemColors.Window
        Me.txtAxisY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAxisY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAxisY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAxisY.Location = New System.Drawing.Point(172, 28)
        Me.txtAxisY.MaxLength = 0
        Me.txtAxisY.Name = "txtAxisY"
        Me.txtAxisY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAxisY.Size = New System.Drawing.Size(108, 19)
        Me.txtAxisY.TabIndex = 6
        '
        'txtAxisX
        '
        Me.txtAxisX.AcceptsReturn = True
        Me.txtAxisX.BackColor = System.Drawing.SystemColors.Window
        Me.txtAxisX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAxisX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAxisX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAxisX.Location = New System.Drawing.Point(58, 28)
        Me.txtAxisX.MaxLength = 0
        Me.txtAxisX.Name = "txtAxisX"
        Me.txtAxisX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAxisX.Size = New System.Drawing.Size(108, 19)
        Me.txtAxisX.TabIndex = 5
        '
        'txtRefZ
        '
        Me.txtRefZ.AcceptsReturn = True
        Me.txtRefZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefZ.Location = New System.Drawing.Point(286, 53)
        Me.txtRefZ.MaxLength = 0
        Me.txtRefZ.Name = "txtRefZ"
        Me.txtRefZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefZ.Size = New System.Drawing.Size(111, 19)
        Me.txtRefZ.TabIndex = 11
        '
        'txtRefY
        '
        Me.txtRefY.AcceptsReturn = True
        Me.txtRefY.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefY.Location = New System.Drawing.Point(172, 53)
        Me.txtRefY.MaxLength = 0
        Me.txtRefY.Name = "txtRefY"
        Me.txtRefY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefY.Size = New System.Drawing.Size(108, 19)
        Me.txtRefY.TabIndex = 10
        '
        'txtRefX
        '
        Me.txtRefX.AcceptsReturn = True
        Me.txtRefX.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefX.Location = New System.Drawing.Point(58, 53)
        Me.txtRefX.MaxLength = 0
        Me.txtRefX.Name = "txtRefX"
        Me.txtRefX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefX.Size = New System.Drawing.Size(108, 19)
        Me.txtRefX.TabIndex = 9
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
        Me.lblLocation.Size = New System.Drawing.Size(49, 25)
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
        Me.lblAxis.Location = New System.Drawing.Point(3, 25)
        Me.lblAxis.Name = "lblAxis"
        Me.lblAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAxis.Size = New System.Drawing.Size(49, 25)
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
        Me.lblRefAxis.Location = New System.Drawing.Point(3, 50)
        Me.lblRefAxis.Name = "lblRefAxis"
        Me.lblRefAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefAxis.Size = New System.Drawing.Size(49, 25)
        Me.lblRefAxis.TabIndex = 8
        Me.lblRefAxis.Text = "X-axis"
        Me.lblRefAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocation, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAxis, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRefAxis, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRefZ, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAxisZ, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStockLocationZ, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStockLocationY, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStockLocationX, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAxisY, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRefY, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAxisX, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRefX, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 85)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'DlgPlacement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(522, 105)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgPlacement"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Placement -"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PalPosition
    Inherits STEPNCExplorer.Palette

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtBase = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtZpos = New System.Windows.Forms.Label
        Me.lblZ = New System.Windows.Forms.Label
        Me.txtYpos = New System.Windows.Forms.Label
        Me.lblY = New System.Windows.Forms.Label
        Me.txtXpos = New System.Windows.Forms.Label
        Me.lblX = New System.Windows.Forms.Label
        Me.lblI = New System.Windows.Forms.Label
        Me.txtIpos = New System.Windows.Forms.Label
        Me.lblJ = New System.Windows.Forms.Label
        Me.txtJpos = New System.Windows.Forms.Label
        Me.txtKpos = New System.Windows.Forms.Label
        Me.lblK = New System.Windows.Forms.Label
        Me.txtFeed = New System.Windows.Forms.Label
        Me.lblFeed = New System.Windows.Forms.Label
        Me.txtSpindle = New System.Windows.Forms.Label
        Me.lblSpindle = New System.Windows.Forms.Label
        Me.txtDist = New System.Windows.Forms.Label
        Me.lblDist = New System.Windows.Forms.Label
        Me.progbar = New System.Windows.Forms.TrackBar
        Me.ckUseSetups = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.progbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtBase, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.txtZpos, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblZ, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtYpos, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblY, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtXpos, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblX, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblI, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtIpos, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblJ, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtJpos, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtKpos, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblK, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFeed, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFeed, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSpindle, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpindle, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDist, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDist, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.progbar, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.ckUseSetups, 0, 12)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 14
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(207, 272)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtBase
        '
        Me.txtBase.AutoEllipsis = True
        Me.txtBase.AutoSize = True
        Me.txtBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBase.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBase.Location = New System.Drawing.Point(57, 136)
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Size = New System.Drawing.Size(147, 16)
        Me.txtBase.TabIndex = 21
        Me.txtBase.Text = "0.0"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Base:"
        '
        'txtZpos
        '
        Me.txtZpos.AutoEllipsis = True
        Me.txtZpos.AutoSize = True
        Me.txtZpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtZpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZpos.Location = New System.Drawing.Point(57, 32)
        Me.txtZpos.Name = "txtZpos"
        Me.txtZpos.Size = New System.Drawing.Size(147, 16)
        Me.txtZpos.TabIndex = 5
        Me.txtZpos.Text = "0.0"
        '
        'lblZ
        '
        Me.lblZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZ.AutoSize = True
        Me.lblZ.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZ.Location = New System.Drawing.Point(27, 32)
        Me.lblZ.Name = "lblZ"
        Me.lblZ.Size = New System.Drawing.Size(24, 16)
        Me.lblZ.TabIndex = 4
        Me.lblZ.Text = "Z:"
        '
        'txtYpos
        '
        Me.txtYpos.AutoEllipsis = True
        Me.txtYpos.AutoSize = True
        Me.txtYpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtYpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYpos.Location = New System.Drawing.Point(57, 16)
        Me.txtYpos.Name = "txtYpos"
        Me.txtYpos.Size = New System.Drawing.Size(147, 16)
        Me.txtYpos.TabIndex = 3
        Me.txtYpos.Text = "0.0"
        '
        'lblY
        '
        Me.lblY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblY.AutoSize = True
        Me.lblY.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY.Location = New System.Drawing.Point(27, 16)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(24, 16)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'txtXpos
        '
        Me.txtXpos.AutoEllipsis = True
        Me.txtXpos.AutoSize = True
        Me.txtXpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtXpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXpos.Location = New System.Drawing.Point(57, 0)
        Me.txtXpos.Name = "txtXpos"
        Me.txtXpos.Size = New System.Drawing.Size(147, 16)
        Me.txtXpos.TabIndex = 1
        Me.txtXpos.Text = "0.0"
        '
        'lblX
        '
        Me.lblX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblX.AutoSize = True
        Me.lblX.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.Location = New System.Drawing.Point(27, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(24, 16)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'lblI
        '
        Me.lblI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblI.AutoSize = True
        Me.lblI.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.Location = New System.Drawing.Point(27, 58)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(24, 16)
        Me.lblI.TabIndex = 6
        Me.lblI.Text = "I:"
        '
        'txtIpos
        '
        Me.txtIpos.AutoEllipsis = True
        Me.txtIpos.AutoSize = True
        Me.txtIpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtIpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIpos.Location = New System.Drawing.Point(57, 58)
        Me.txtIpos.Name = "txtIpos"
        Me.txtIpos.Size = New System.Drawing.Size(147, 16)
        Me.txtIpos.TabIndex = 7
        Me.txtIpos.Text = "0.0"
        '
        'lblJ
        '
        Me.lblJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJ.AutoSize = True
        Me.lblJ.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJ.Location = New System.Drawing.Point(27, 74)
        Me.lblJ.Name = "lblJ"
        Me.lblJ.Size = New System.Drawing.Size(24, 16)
        Me.lblJ.TabIndex = 8
        Me.lblJ.Text = "J:"
        '
        'txtJpos
        '
        Me.txtJpos.AutoEllipsis = True
        Me.txtJpos.AutoSize = True
        Me.txtJpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtJpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJpos.Location = New System.Drawing.Point(57, 74)
        Me.txtJpos.Name = "txtJpos"
        Me.txtJpos.Size = New System.Drawing.Size(147, 16)
        Me.txtJpos.TabIndex = 9
        Me.txtJpos.Text = "0.0"
        '
        'txtKpos
        '
        Me.txtKpos.AutoEllipsis = True
        Me.txtKpos.AutoSize = True
        Me.txtKpos.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtKpos.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKpos.Location = New System.Drawing.Point(57, 90)
        Me.txtKpos.Name = "txtKpos"
        Me.txtKpos.Size = New System.Drawing.Size(147, 16)
        Me.txtKpos.TabIndex = 11
        Me.txtKpos.Text = "0.0"
        '
        'lblK
        '
        Me.lblK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblK.AutoSize = True
        Me.lblK.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.Location = New System.Drawing.Point(27, 90)
        Me.lblK.Name = "lblK"
        Me.lblK.Size = New System.Drawing.Size(24, 16)
        Me.lblK.TabIndex = 10
        Me.lblK.Text = "K:"
        '
        'txtFeed
        '
        Me.txtFeed.AutoEllipsis = True
        Me.txtFeed.AutoSize = True
        Me.txtFeed.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFeed.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeed.Location = New System.Drawing.Point(57, 116)
        Me.txtFeed.Name = "txtFeed"
        Me.txtFeed.Size = New System.Drawing.Size(147, 16)
        Me.txtFeed.TabIndex = 13
        Me.txtFeed.Text = "0.0"
        '
        'lblFeed
        '
        Me.lblFeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed.AutoSize = True
        Me.lblFeed.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed.Location = New System.Drawing.Point(3, 116)
        Me.lblFeed.Name = "lblFeed"
        Me.lblFeed.Size = New System.Drawing.Size(48, 16)
        Me.lblFeed.TabIndex = 12
        Me.lblFeed.Text = "Feed:"
        '
        'txtSpindle
        '
        Me.txtSpindle.AutoEllipsis = True
        Me.txtSpindle.AutoSize = True
        Me.txtSpindle.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSpindle.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpindle.Location = New System.Drawing.Point(57, 156)
        Me.txtSpindle.Name = "txtSpindle"
        Me.txtSpindle.Size = New System.Drawing.Size(147, 16)
        Me.txtSpindle.TabIndex = 15
        Me.txtSpindle.Text = "0.0"
        '
        'lblSpindle
        '
        Me.lblSpindle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpindle.AutoSize = True
        Me.lblSpindle.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpindle.Location = New System.Drawing.Point(11, 156)
        Me.lblSpindle.Name = "lblSpindle"
        Me.lblSpindle.Size = New System.Drawing.Size(40, 16)
        Me.lblSpindle.TabIndex = 14
        Me.lblSpindle.Text = "RPM:"
        '
        'txtDist
        '
        Me.txtDist.AutoEllipsis = True
        Me.txtDist.AutoSize = True
        Me.txtDist.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDist.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDist.Location = New System.Drawing.Point(57, 176)
        Me.txtDist.Name = "txtDist"
        Me.txtDist.Size = New System.Drawing.Size(147, 16)
        Me.txtDist.TabIndex = 17
        Me.txtDist.Text = "0.0"
        '
        'lblDist
        '
        Me.lblDist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDist.AutoSize = True
        Me.lblDist.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDist.Location = New System.Drawing.Point(3, 176)
        Me.lblDist.Name = "lblDist"
        Me.lblDist.Size = New System.Drawing.Size(48, 16)
        Me.lblDist.TabIndex = 16
        Me.lblDist.Text = "Dist:"
        '
        'progbar
        '
        Me.progbar.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.progbar, 2)
        Me.progbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.progbar.Location = New System.Drawing.Point(3, 233)
        Me.progbar.Maximum = 100
        Me.progbar.Name = "progbar"
        Me.progbar.Size = New System.Drawing.Size(201, 36)
        Me.progbar.TabIndex = 19
        Me.progbar.TickFrequency = 5
        Me.progbar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.progbar, "Adjust position within the current toolpath")
        '
        'ckUseSetups
        '
        Me.ckUseSetups.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.ckUseSetups, 2)
        Me.ckUseSetups.Location = New System.Drawing.Point(3, 199)
        Me.ckUseSetups.Name = "ckUseSetups"
        Me.ckUseSetups.Size = New System.Drawing.Size(133, 17)
        Me.ckUseSetups.TabIndex = 22
        Me.ckUseSetups.Text = "Apply Setup Transform"
        Me.ToolTip1.SetToolTip(Me.ckUseSetups, "Show the tool position with all setup transformations applied.   When not checked" & _
                ", show the raw toolpath coordinates.")
        Me.ckUseSetups.UseVisualStyleBackColor = True
        '
        'PalPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(207, 272)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PalPosition"
        Me.Text = "Toolpath Position"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.progbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Protected WithEvents lblX As System.Windows.Forms.Label
    Protected WithEvents lblY As System.Windows.Forms.Label
    Protected WithEvents lblZ As System.Windows.Forms.Label
    Protected WithEvents txtXpos As System.Windows.Forms.Label
    Protected WithEvents txtYpos As System.Windows.Forms.Label
    Protected WithEvents txtZpos As System.Windows.Forms.Label
    Protected WithEvents lblI As System.Windows.Forms.Label
    Protected WithEvents txtIpos As System.Windows.Forms.Label
    Protected WithEvents lblJ As System.Windows.Forms.Label
    Protected WithEvents txtJpos As System.Windows.Forms.Label
    Protected WithEvents txtKpos As System.Windows.Forms.Label
    Protected WithEvents lblK As System.Windows.Forms.Label
    Protected WithEvents lblFeed As System.Windows.Forms.Label
    Protected WithEvents txtFeed As System.Windows.Forms.Label
    Protected WithEvents txtSpindle As System.Windows.Forms.Label
    Protected WithEvents lblSpindle As System.Windows.Forms.Label
    Protected WithEvents txtDist As System.Windows.Forms.Label
    Protected WithEvents lblDist As System.Windows.Forms.Label
    Protected WithEvents txtBase As System.Windows.Forms.Label
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents progbar As System.Windows.Forms.TrackBar
    Friend WithEvents ckUseSetups As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class

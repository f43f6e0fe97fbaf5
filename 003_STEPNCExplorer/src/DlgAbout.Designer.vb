<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.OKButton = New System.Windows.Forms.Button
        Me.tbLicense = New System.Windows.Forms.TextBox
        Me.txtProduct = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tbCopyright = New System.Windows.Forms.TextBox
        Me.txtVersion = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(377, 204)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "&OK"
        '
        'tbLicense
        '
        Me.tbLicense.BackColor = System.Drawing.SystemColors.Control
        Me.tbLicense.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbLicense.Location = New System.Drawing.Point(12, 171)
        Me.tbLicense.Multiline = True
        Me.tbLicense.Name = "tbLicense"
        Me.tbLicense.ReadOnly = True
        Me.tbLicense.Size = New System.Drawing.Size(353, 54)
        Me.tbLicense.TabIndex = 3
        Me.tbLicense.Text = "Licensed To:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Foo Bar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bazcorp"
        '
        'txtProduct
        '
        Me.txtProduct.AutoSize = True
        Me.txtProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProduct.Location = New System.Drawing.Point(92, 9)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.Size = New System.Drawing.Size(143, 24)
        Me.txtProduct.TabIndex = 4
        Me.txtProduct.Text = "Product Name"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.drabetro_lg
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(74, 156)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'tbCopyright
        '
        Me.tbCopyright.BackColor = System.Drawing.SystemColors.Control
        Me.tbCopyright.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbCopyright.Location = New System.Drawing.Point(96, 59)
        Me.tbCopyright.Multiline = True
        Me.tbCopyright.Name = "tbCopyright"
        Me.tbCopyright.ReadOnly = True
        Me.tbCopyright.Size = New System.Drawing.Size(353, 106)
        Me.tbCopyright.TabIndex = 6
        Me.tbCopyright.Text = "Copyright foo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by Bar"
        '
        'txtVersion
        '
        Me.txtVersion.AutoSize = True
        Me.txtVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.Location = New System.Drawing.Point(92, 32)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(78, 24)
        Me.txtVersion.TabIndex = 7
        Me.txtVersion.Text = "version"
        '
        'DlgAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 239)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.tbCopyright)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtProduct)
        Me.Controls.Add(Me.tbLicense)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgAbout"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About STEP-NC Machine"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents tbLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtProduct As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tbCopyright As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.Label
End Class

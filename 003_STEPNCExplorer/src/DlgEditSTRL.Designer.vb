<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgEditSTRL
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
    Protected WithEvents lblFor As System.Windows.Forms.Label
    Protected WithEvents lblExec As System.Windows.Forms.Label
    Protected WithEvents lblSTRL As System.Windows.Forms.Label
    Protected WithEvents txtSTRL As System.Windows.Forms.TextBox
    Protected WithEvents cmdOK As System.Windows.Forms.Button
    Protected WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFor = New System.Windows.Forms.Label
        Me.lblExec = New System.Windows.Forms.Label
        Me.lblSTRL = New System.Windows.Forms.Label
        Me.txtSTRL = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblFor
        '
        Me.lblFor.AutoSize = True
        Me.lblFor.Location = New System.Drawing.Point(12, 12)
        Me.lblFor.Name = "lblFor"
        Me.lblFor.Size = New System.Drawing.Size(63, 13)
        Me.lblFor.TabIndex = 0
        Me.lblFor.Text = "Executable:"
        '
        'lblExec
        '
        Me.lblExec.AutoEllipsis = True
        Me.lblExec.Location = New System.Drawing.Point(81, 12)
        Me.lblExec.Name = "lblExec"
        Me.lblExec.Size = New System.Drawing.Size(371, 13)
        Me.lblExec.TabIndex = 1
        '
        'lblSTRL
        '
        Me.lblSTRL.AutoSize = True
        Me.lblSTRL.Location = New System.Drawing.Point(12, 38)
        Me.lblSTRL.Name = "lblSTRL"
        Me.lblSTRL.Size = New System.Drawing.Size(59, 13)
        Me.lblSTRL.TabIndex = 2
        Me.lblSTRL.Text = "STRL Link:"
        '
        'txtSTRL
        '
        Me.txtSTRL.Location = New System.Drawing.Point(12, 56)
        Me.txtSTRL.Name = "txtSTRL"
        Me.txtSTRL.Size = New System.Drawing.Size(440, 20)
        Me.txtSTRL.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(284, 90)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(371, 90)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'DlgEditSTRL
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(464, 127)
        Me.Controls.Add(Me.lblFor)
        Me.Controls.Add(Me.lblExec)
        Me.Controls.Add(Me.lblSTRL)
        Me.Controls.Add(Me.txtSTRL)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgEditSTRL"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit STRL Link"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOptimize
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
    Protected WithEvents lblBase As System.Windows.Forms.Label
    Protected WithEvents lblBaseTime As System.Windows.Forms.Label
    Protected WithEvents lblOpt As System.Windows.Forms.Label
    Protected WithEvents lblOptTime As System.Windows.Forms.Label
    Protected WithEvents lblOverride As System.Windows.Forms.Label
    Protected WithEvents txtOverride As System.Windows.Forms.TextBox
    Protected WithEvents lblPercent As System.Windows.Forms.Label
    Protected WithEvents chkOnlyCross As System.Windows.Forms.CheckBox
    Protected WithEvents cmdOK As System.Windows.Forms.Button
    Protected WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFor = New System.Windows.Forms.Label
        Me.lblExec = New System.Windows.Forms.Label
        Me.lblBase = New System.Windows.Forms.Label
        Me.lblBaseTime = New System.Windows.Forms.Label
        Me.lblOpt = New System.Windows.Forms.Label
        Me.lblOptTime = New System.Windows.Forms.Label
        Me.lblOverride = New System.Windows.Forms.Label
        Me.txtOverride = New System.Windows.Forms.TextBox
        Me.lblPercent = New System.Windows.Forms.Label
        Me.chkOnlyCross = New System.Windows.Forms.CheckBox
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
        Me.lblExec.Location = New System.Drawing.Point(120, 12)
        Me.lblExec.Name = "lblExec"
        Me.lblExec.Size = New System.Drawing.Size(180, 13)
        Me.lblExec.TabIndex = 1
        '
        'lblBase
        '
        Me.lblBase.AutoSize = True
        Me.lblBase.Location = New System.Drawing.Point(12, 34)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Size = New System.Drawing.Size(60, 13)
        Me.lblBase.TabIndex = 2
        Me.lblBase.Text = "Base Time:"
        '
        'lblBaseTime
        '
        Me.lblBaseTime.AutoSize = True
        Me.lblBaseTime.Location = New System.Drawing.Point(120, 34)
        Me.lblBaseTime.Name = "lblBaseTime"
        Me.lblBaseTime.Size = New System.Drawing.Size(0, 13)
        Me.lblBaseTime.TabIndex = 3
        '
        'lblOpt
        '
        Me.lblOpt.AutoSize = True
        Me.lblOpt.Location = New System.Drawing.Point(12, 56)
        Me.lblOpt.Name = "lblOpt"
        Me.lblOpt.Size = New System.Drawing.Size(83, 13)
        Me.lblOpt.TabIndex = 4
        Me.lblOpt.Text = "Optimized Time:"
        '
        'lblOptTime
        '
        Me.lblOptTime.AutoSize = True
        Me.lblOptTime.Location = New System.Drawing.Point(120, 56)
        Me.lblOptTime.Name = "lblOptTime"
        Me.lblOptTime.Size = New System.Drawing.Size(0, 13)
        Me.lblOptTime.TabIndex = 5
        '
        'lblOverride
        '
        Me.lblOverride.AutoSize = True
        Me.lblOverride.Location = New System.Drawing.Point(12, 87)
        Me.lblOverride.Name = "lblOverride"
        Me.lblOverride.Size = New System.Drawing.Size(74, 13)
        Me.lblOverride.TabIndex = 6
        Me.lblOverride.Text = "Feed Override:"
        '
        'txtOverride
        '
        Me.txtOverride.Location = New System.Drawing.Point(120, 84)
        Me.txtOverride.Name = "txtOverride"
        Me.txtOverride.Size = New System.Drawing.Size(80, 20)
        Me.txtOverride.TabIndex = 7
        Me.txtOverride.Text = "100"
        Me.txtOverride.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(204, 87)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 8
        Me.lblPercent.Text = "%"
        '
        'chkOnlyCross
        '
        Me.chkOnlyCross.AutoSize = True
        Me.chkOnlyCross.Location = New System.Drawing.Point(15, 114)
        Me.chkOnlyCross.Name = "chkOnlyCross"
        Me.chkOnlyCross.Size = New System.Drawing.Size(228, 17)
        Me.chkOnlyCross.TabIndex = 9
        Me.chkOnlyCross.Text = "Only where there is cross section data"
        Me.chkOnlyCross.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(132, 145)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(219, 145)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'DlgOptimize
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(312, 182)
        Me.Controls.Add(Me.lblFor)
        Me.Controls.Add(Me.lblExec)
        Me.Controls.Add(Me.lblBase)
        Me.Controls.Add(Me.lblBaseTime)
        Me.Controls.Add(Me.lblOpt)
        Me.Controls.Add(Me.lblOptTime)
        Me.Controls.Add(Me.lblOverride)
        Me.Controls.Add(Me.txtOverride)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.chkOnlyCross)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgOptimize"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optimize Feeds"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

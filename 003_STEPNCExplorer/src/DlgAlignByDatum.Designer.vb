<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DlgAlignByDatum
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
    Protected WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Protected WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.lstOriginWP = New STEPNCExplorer.CtlWorkpiecePick
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lstTargetWP = New STEPNCExplorer.CtlWorkpiecePick
        Me.lblDatums = New System.Windows.Forms.Label
        Me.txtOriginDat = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTargetDat = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(164, 235)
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
        Me.OKButton.Location = New System.Drawing.Point(60, 235)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'lstOriginWP
        '
        Me.lstOriginWP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstOriginWP.FormattingEnabled = True
        Me.lstOriginWP.Location = New System.Drawing.Point(6, 19)
        Me.lstOriginWP.Name = "lstOriginWP"
        Me.lstOriginWP.SelectedWorkpiece = 0
        Me.lstOriginWP.Size = New System.Drawing.Size(269, 21)
        Me.lstOriginWP.TabIndex = 54
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblDatums)
        Me.GroupBox1.Controls.Add(Me.txtOriginDat)
        Me.GroupBox1.Controls.Add(Me.lstOriginWP)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 96)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Workpiece to Move"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtTargetDat)
        Me.GroupBox2.Controls.Add(Me.lstTargetWP)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(281, 96)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Workpiece to Align With"
        '
        'lstTargetWP
        '
        Me.lstTargetWP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTargetWP.FormattingEnabled = True
        Me.lstTargetWP.Location = New System.Drawing.Point(6, 19)
        Me.lstTargetWP.Name = "lstTargetWP"
        Me.lstTargetWP.SelectedWorkpiece = 0
        Me.lstTargetWP.Size = New System.Drawing.Size(269, 21)
        Me.lstTargetWP.TabIndex = 54
        '
        'lblDatums
        '
        Me.lblDatums.AutoSize = True
        Me.lblDatums.Location = New System.Drawing.Point(6, 49)
        Me.lblDatums.Name = "lblDatums"
        Me.lblDatums.Size = New System.Drawing.Size(46, 13)
        Me.lblDatums.TabIndex = 56
        Me.lblDatums.Text = "Datums:"
        Me.lblDatums.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOriginDat
        '
        Me.txtOriginDat.AcceptsReturn = True
        Me.txtOriginDat.BackColor = System.Drawing.SystemColors.Window
        Me.txtOriginDat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOriginDat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOriginDat.Location = New System.Drawing.Point(58, 46)
        Me.txtOriginDat.MaxLength = 0
        Me.txtOriginDat.Name = "txtOriginDat"
        Me.txtOriginDat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOriginDat.Size = New System.Drawing.Size(100, 20)
        Me.txtOriginDat.TabIndex = 55
        Me.txtOriginDat.Text = "Text1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Datums:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTargetDat
        '
        Me.txtTargetDat.AcceptsReturn = True
        Me.txtTargetDat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetDat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetDat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetDat.Location = New System.Drawing.Point(58, 46)
        Me.txtTargetDat.MaxLength = 0
        Me.txtTargetDat.Name = "txtTargetDat"
        Me.txtTargetDat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetDat.Size = New System.Drawing.Size(100, 20)
        Me.txtTargetDat.TabIndex = 57
        Me.txtTargetDat.Text = "Text1"
        '
        'DlgAlignByDatum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(305, 272)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgAlignByDatum"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Align Workpieces by Datum"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
    Friend WithEvents lstOriginWP As CtlWorkpiecePick
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstTargetWP As STEPNCExplorer.CtlWorkpiecePick
    Protected WithEvents lblDatums As System.Windows.Forms.Label
    Protected WithEvents txtOriginDat As System.Windows.Forms.TextBox
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents txtTargetDat As System.Windows.Forms.TextBox
End Class

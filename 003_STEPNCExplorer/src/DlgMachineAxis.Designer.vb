<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMachineAxis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.table = New System.Windows.Forms.TableLayoutPanel
        Me.lblDesc = New System.Windows.Forms.Label
        Me.table.SuspendLayout()
        Me.SuspendLayout()
        '
        'table
        '
        Me.table.AutoScroll = True
        Me.table.ColumnCount = 2
        Me.table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.table.Controls.Add(Me.lblDesc, 0, 0)
        Me.table.Dock = System.Windows.Forms.DockStyle.Fill
        Me.table.Location = New System.Drawing.Point(0, 0)
        Me.table.Name = "table"
        Me.table.RowCount = 5
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.table.Size = New System.Drawing.Size(217, 237)
        Me.table.TabIndex = 15
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.SystemColors.Control
        Me.table.SetColumnSpan(Me.lblDesc, 2)
        Me.lblDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesc.Size = New System.Drawing.Size(211, 26)
        Me.lblDesc.TabIndex = 10
        Me.lblDesc.Text = "Mounting Offset for Current Machine"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DlgMachineAxis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(217, 237)
        Me.Controls.Add(Me.table)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMachineAxis"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Adjust Machine Model"
        Me.table.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents table As System.Windows.Forms.TableLayoutPanel
    Protected WithEvents lblDesc As System.Windows.Forms.Label
End Class

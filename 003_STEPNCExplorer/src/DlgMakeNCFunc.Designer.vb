<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMakeNCFunc
    Inherits System.Windows.Forms.Form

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.pickInsert = New System.Windows.Forms.ComboBox
        Me.pickExecs = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.txtExtFn = New System.Windows.Forms.TextBox
        Me.optHome = New System.Windows.Forms.RadioButton
        Me.optPPrint = New System.Windows.Forms.RadioButton
        Me.optExtFn = New System.Windows.Forms.RadioButton
        Me.optOptStop = New System.Windows.Forms.RadioButton
        Me.optProgStop = New System.Windows.Forms.RadioButton
        Me.txtPPrint = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLabel = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 246)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'pickInsert
        '
        Me.pickInsert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pickInsert.Items.AddRange(New Object() {"Insert Before", "Insert After", "Insert at Start", "Insert at End"})
        Me.pickInsert.Location = New System.Drawing.Point(12, 207)
        Me.pickInsert.Name = "pickInsert"
        Me.pickInsert.Size = New System.Drawing.Size(97, 21)
        Me.pickInsert.TabIndex = 9
        '
        'pickExecs
        '
        Me.pickExecs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pickExecs.Location = New System.Drawing.Point(115, 208)
        Me.pickExecs.Name = "pickExecs"
        Me.pickExecs.Size = New System.Drawing.Size(302, 20)
        Me.pickExecs.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtExtFn, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.optHome, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.optPPrint, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optExtFn, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.optOptStop, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.optProgStop, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPPrint, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(399, 123)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'txtExtFn
        '
        Me.txtExtFn.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtExtFn.Location = New System.Drawing.Point(141, 29)
        Me.txtExtFn.Name = "txtExtFn"
        Me.txtExtFn.Size = New System.Drawing.Size(255, 20)
        Me.txtExtFn.TabIndex = 6
        '
        'optHome
        '
        Me.optHome.AutoSize = True
        Me.optHome.Location = New System.Drawing.Point(3, 101)
        Me.optHome.Name = "optHome"
        Me.optHome.Size = New System.Drawing.Size(70, 17)
        Me.optHome.TabIndex = 4
        Me.optHome.Text = "Go Home"
        Me.optHome.UseVisualStyleBackColor = True
        '
        'optPPrint
        '
        Me.optPPrint.AutoSize = True
        Me.optPPrint.Location = New System.Drawing.Point(3, 3)
        Me.optPPrint.Name = "optPPrint"
        Me.optPPrint.Size = New System.Drawing.Size(105, 17)
        Me.optPPrint.TabIndex = 0
        Me.optPPrint.Text = "Display Message"
        Me.optPPrint.UseVisualStyleBackColor = True
        '
        'optExtFn
        '
        Me.optExtFn.AutoSize = True
        Me.optExtFn.Location = New System.Drawing.Point(3, 29)
        Me.optExtFn.Name = "optExtFn"
        Me.optExtFn.Size = New System.Drawing.Size(132, 17)
        Me.optExtFn.TabIndex = 1
        Me.optExtFn.Text = "Extended NC Function"
        Me.optExtFn.UseVisualStyleBackColor = True
        '
        'optOptStop
        '
        Me.optOptStop.AutoSize = True
        Me.optOptStop.Location = New System.Drawing.Point(3, 55)
        Me.optOptStop.Name = "optOptStop"
        Me.optOptStop.Size = New System.Drawing.Size(89, 17)
        Me.optOptStop.TabIndex = 2
        Me.optOptStop.Text = "Optional Stop"
        Me.optOptStop.UseVisualStyleBackColor = True
        '
        'optProgStop
        '
        Me.optProgStop.AutoSize = True
        Me.optProgStop.Location = New System.Drawing.Point(3, 78)
        Me.optProgStop.Name = "optProgStop"
        Me.optProgStop.Size = New System.Drawing.Size(89, 17)
        Me.optProgStop.TabIndex = 3
        Me.optProgStop.Text = "Program Stop"
        Me.optProgStop.UseVisualStyleBackColor = True
        '
        'txtPPrint
        '
        Me.txtPPrint.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPPrint.Location = New System.Drawing.Point(141, 3)
        Me.txtPPrint.Name = "txtPPrint"
        Me.txtPPrint.Size = New System.Drawing.Size(255, 20)
        Me.txtPPrint.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 148)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Function Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "NC Function Label:"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(115, 12)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(302, 20)
        Me.txtLabel.TabIndex = 13
        '
        'DlgMakeNCFunc
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 287)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pickInsert)
        Me.Controls.Add(Me.pickExecs)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMakeNCFunc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insert NC Function"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Protected WithEvents pickInsert As System.Windows.Forms.ComboBox
    Friend WithEvents pickExecs As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtExtFn As System.Windows.Forms.TextBox
    Friend WithEvents optHome As System.Windows.Forms.RadioButton
    Friend WithEvents optPPrint As System.Windows.Forms.RadioButton
    Friend WithEvents optExtFn As System.Windows.Forms.RadioButton
    Friend WithEvents optOptStop As System.Windows.Forms.RadioButton
    Friend WithEvents optProgStop As System.Windows.Forms.RadioButton
    Friend WithEvents txtPPrint As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents txtLabel As System.Windows.Forms.TextBox

End Class

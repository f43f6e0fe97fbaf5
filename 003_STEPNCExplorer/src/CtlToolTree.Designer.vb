<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlToolTree
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.treeVals = New System.Windows.Forms.TreeView
        Me.mnu_pop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_editcur = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_editnom = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_edname = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_import_tool = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_export_tool = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_addprop_menu = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_deletetool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_pop.SuspendLayout()
        Me.SuspendLayout()
        '
        'treeVals
        '
        Me.treeVals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeVals.ForeColor = System.Drawing.SystemColors.WindowText
        Me.treeVals.HideSelection = False
        Me.treeVals.Location = New System.Drawing.Point(0, 0)
        Me.treeVals.Margin = New System.Windows.Forms.Padding(0)
        Me.treeVals.Name = "treeVals"
        Me.treeVals.Size = New System.Drawing.Size(234, 444)
        Me.treeVals.TabIndex = 0
        '
        'mnu_pop
        '
        Me.mnu_pop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_editcur, Me.pop_editnom, Me.pop_edname, Me.pop_import_tool, Me.pop_export_tool, Me.pop_addprop_menu, Me.pop_deletetool})
        Me.mnu_pop.Name = "mnu_pop"
        Me.mnu_pop.Size = New System.Drawing.Size(206, 180)
        '
        'pop_editcur
        '
        Me.pop_editcur.Name = "pop_editcur"
        Me.pop_editcur.Size = New System.Drawing.Size(205, 22)
        Me.pop_editcur.Text = "Edit Current Value"
        '
        'pop_editnom
        '
        Me.pop_editnom.Name = "pop_editnom"
        Me.pop_editnom.Size = New System.Drawing.Size(205, 22)
        Me.pop_editnom.Text = "Edit Nominal Value"
        '
        'pop_edname
        '
        Me.pop_edname.Name = "pop_edname"
        Me.pop_edname.Size = New System.Drawing.Size(205, 22)
        Me.pop_edname.Text = "Edit Name"
        '
        'pop_import_tool
        '
        Me.pop_import_tool.Name = "pop_import_tool"
        Me.pop_import_tool.Size = New System.Drawing.Size(205, 22)
        Me.pop_import_tool.Text = "Import Tool Shape ..."
        '
        'pop_export_tool
        '
        Me.pop_export_tool.Name = "pop_export_tool"
        Me.pop_export_tool.Size = New System.Drawing.Size(205, 22)
        Me.pop_export_tool.Text = "Export Tool Shape ..."
        '
        'pop_addprop_menu
        '
        Me.pop_addprop_menu.Name = "pop_addprop_menu"
        Me.pop_addprop_menu.Size = New System.Drawing.Size(205, 22)
        Me.pop_addprop_menu.Text = "Add/Edit Tool Parameter"
        '
        'pop_deletetool
        '
        Me.pop_deletetool.Name = "pop_deletetool"
        Me.pop_deletetool.Size = New System.Drawing.Size(205, 22)
        Me.pop_deletetool.Text = "Delete Tool"
        '
        'CtlToolTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.treeVals)
        Me.Name = "CtlToolTree"
        Me.Size = New System.Drawing.Size(234, 444)
        Me.mnu_pop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents treeVals As System.Windows.Forms.TreeView
    Protected WithEvents mnu_pop As System.Windows.Forms.ContextMenuStrip
    Protected WithEvents pop_editcur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_editnom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_import_tool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_export_tool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_edname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_addprop_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_deletetool As System.Windows.Forms.ToolStripMenuItem

End Class

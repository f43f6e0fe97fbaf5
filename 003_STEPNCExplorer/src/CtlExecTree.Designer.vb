<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlExecTree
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
        Me.mnu_pop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_follow_strl = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_enablemode = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ncfuncs = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_import_workpieces = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_import_workstep = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_import_csect = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_replace_paths = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_replace_max5 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_sep = New System.Windows.Forms.ToolStripSeparator
        Me.pop_base_feed = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_optimize_feeds = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_add_ncfunc = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_add_wkplan = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_to_selective = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_to_workplan = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_edit_name = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_edit_strl = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_edit_setup = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_edit_faces = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_delete = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_workpieceprops = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_machparams = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_properties = New System.Windows.Forms.ToolStripMenuItem
        Me.scrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tb_container = New System.Windows.Forms.ToolStripContainer
        Me.treeVals = New STEPNCExplorer.TreeViewEx
        Me.tb = New System.Windows.Forms.ToolStrip
        Me.tb_editable = New System.Windows.Forms.ToolStripButton
        Me.tb_enable = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_new = New System.Windows.Forms.ToolStripDropDownButton
        Me.tb_new_wkplan = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_new_ws = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_new_ncfunc = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_edit_setup = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_delete = New System.Windows.Forms.ToolStripButton
        Me.tb_down = New System.Windows.Forms.ToolStripButton
        Me.tb_up = New System.Windows.Forms.ToolStripButton
        Me.pop_import_toolparams = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_pop.SuspendLayout()
        Me.tb_container.ContentPanel.SuspendLayout()
        Me.tb_container.TopToolStripPanel.SuspendLayout()
        Me.tb_container.SuspendLayout()
        Me.tb.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnu_pop
        '
        Me.mnu_pop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_follow_strl, Me.pop_enablemode, Me.pop_ncfuncs, Me.ImportToolStripMenuItem, Me.pop_sep, Me.pop_base_feed, Me.pop_optimize_feeds, Me.pop_add_ncfunc, Me.pop_add_wkplan, Me.pop_to_selective, Me.pop_to_workplan, Me.pop_edit_name, Me.pop_edit_strl, Me.pop_edit_setup, Me.pop_edit_faces, Me.pop_delete, Me.pop_workpieceprops, Me.pop_machparams, Me.pop_properties})
        Me.mnu_pop.Name = "mnu_pop"
        Me.mnu_pop.Size = New System.Drawing.Size(277, 500)
        '
        'pop_follow_strl
        '
        Me.pop_follow_strl.Name = "pop_follow_strl"
        Me.pop_follow_strl.Size = New System.Drawing.Size(276, 26)
        Me.pop_follow_strl.Text = "Follow STRL Link"
        '
        'pop_enablemode
        '
        Me.pop_enablemode.Image = My.Resources.Resources.icon_enable
        Me.pop_enablemode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_enablemode.Name = "pop_enablemode"
        Me.pop_enablemode.Size = New System.Drawing.Size(276, 26)
        Me.pop_enablemode.Text = "Enable/Disable Items"
        '
        'pop_ncfuncs
        '
        Me.pop_ncfuncs.Name = "pop_ncfuncs"
        Me.pop_ncfuncs.Size = New System.Drawing.Size(276, 26)
        Me.pop_ncfuncs.Text = "Show NC Functions"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_import_workpieces, Me.pop_import_workstep, Me.pop_import_toolparams, Me.pop_import_csect, Me.pop_replace_paths, Me.pop_replace_max5})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.ImportToolStripMenuItem.Text = "Import "
        '
        'pop_import_workpieces
        '
        Me.pop_import_workpieces.Image = My.Resources.Resources.icon_workpiece
        Me.pop_import_workpieces.Name = "pop_import_workpieces"
        Me.pop_import_workpieces.Size = New System.Drawing.Size(289, 22)
        Me.pop_import_workpieces.Text = "Import Workpieces from STRL"
        '
        'pop_import_workstep
        '
        Me.pop_import_workstep.Image = My.Resources.Resources.icon_ws_mill
        Me.pop_import_workstep.Name = "pop_import_workstep"
        Me.pop_import_workstep.Size = New System.Drawing.Size(289, 22)
        Me.pop_import_workstep.Text = "Import Workingstep from STRL"
        '
        'pop_import_csect
        '
        Me.pop_import_csect.Name = "pop_import_csect"
        Me.pop_import_csect.Size = New System.Drawing.Size(289, 22)
        Me.pop_import_csect.Text = "Import Cross Section Data ..."
        '
        'pop_replace_paths
        '
        Me.pop_replace_paths.Name = "pop_replace_paths"
        Me.pop_replace_paths.Size = New System.Drawing.Size(289, 22)
        Me.pop_replace_paths.Text = "Import/Replace Toolpaths (AP238 cc1) ..."
        '
        'pop_replace_max5
        '
        Me.pop_replace_max5.Name = "pop_replace_max5"
        Me.pop_replace_max5.Size = New System.Drawing.Size(289, 22)
        Me.pop_replace_max5.Text = "Import/Replace Toolpaths (MAX5) ..."
        '
        'pop_sep
        '
        Me.pop_sep.Name = "pop_sep"
        Me.pop_sep.Size = New System.Drawing.Size(273, 6)
        '
        'pop_base_feed
        '
        Me.pop_base_feed.Name = "pop_base_feed"
        Me.pop_base_feed.Size = New System.Drawing.Size(276, 26)
        Me.pop_base_feed.Text = "Base Feed Only (Disable Speed Curve)"
        Me.pop_base_feed.ToolTipText = "Disable any optimized speed curves given with toolpaths and use base feeds only."
        '
        'pop_optimize_feeds
        '
        Me.pop_optimize_feeds.Name = "pop_optimize_feeds"
        Me.pop_optimize_feeds.Size = New System.Drawing.Size(276, 26)
        Me.pop_optimize_feeds.Text = "Optimize Feeds ..."
        '
        'pop_add_ncfunc
        '
        Me.pop_add_ncfunc.Image = My.Resources.Resources.icon_ncfunc_new
        Me.pop_add_ncfunc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_add_ncfunc.Name = "pop_add_ncfunc"
        Me.pop_add_ncfunc.Size = New System.Drawing.Size(276, 26)
        Me.pop_add_ncfunc.Text = "Insert NC Function ..."
        '
        'pop_add_wkplan
        '
        Me.pop_add_wkplan.Image = My.Resources.Resources.icon_folder_new
        Me.pop_add_wkplan.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_add_wkplan.Name = "pop_add_wkplan"
        Me.pop_add_wkplan.Size = New System.Drawing.Size(276, 26)
        Me.pop_add_wkplan.Text = "Insert Workplan"
        '
        'pop_to_selective
        '
        Me.pop_to_selective.Image = My.Resources.Resources.icon_select_closed
        Me.pop_to_selective.Name = "pop_to_selective"
        Me.pop_to_selective.Size = New System.Drawing.Size(276, 26)
        Me.pop_to_selective.Text = "Change to Selective"
        '
        'pop_to_workplan
        '
        Me.pop_to_workplan.Image = My.Resources.Resources.icon_folder_closed
        Me.pop_to_workplan.Name = "pop_to_workplan"
        Me.pop_to_workplan.Size = New System.Drawing.Size(276, 26)
        Me.pop_to_workplan.Text = "Change to Workplan"
        '
        'pop_edit_name
        '
        Me.pop_edit_name.Name = "pop_edit_name"
        Me.pop_edit_name.Size = New System.Drawing.Size(276, 26)
        Me.pop_edit_name.Text = "Edit Name ..."
        '
        'pop_edit_strl
        '
        Me.pop_edit_strl.Name = "pop_edit_strl"
        Me.pop_edit_strl.Size = New System.Drawing.Size(276, 26)
        Me.pop_edit_strl.Text = "Edit STRL ..."
        '
        'pop_edit_setup
        '
        Me.pop_edit_setup.Image = My.Resources.Resources.icon_setup_closed
        Me.pop_edit_setup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_edit_setup.Name = "pop_edit_setup"
        Me.pop_edit_setup.Size = New System.Drawing.Size(276, 26)
        Me.pop_edit_setup.Text = "Edit Setup Placement ..."
        '
        'pop_edit_faces
        '
        Me.pop_edit_faces.Image = My.Resources.Resources.AddFace
        Me.pop_edit_faces.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_edit_faces.Name = "pop_edit_faces"
        Me.pop_edit_faces.Size = New System.Drawing.Size(276, 26)
        Me.pop_edit_faces.Text = "Edit Faces ..."
        '
        'pop_delete
        '
        Me.pop_delete.Image = My.Resources.Resources.DeleteItem
        Me.pop_delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pop_delete.Name = "pop_delete"
        Me.pop_delete.Size = New System.Drawing.Size(276, 26)
        Me.pop_delete.Text = "Delete"
        '
        'pop_workpieceprops
        '
        Me.pop_workpieceprops.Name = "pop_workpieceprops"
        Me.pop_workpieceprops.Size = New System.Drawing.Size(276, 26)
        Me.pop_workpieceprops.Text = "Workpiece Properties ..."
        '
        'pop_machparams
        '
        Me.pop_machparams.Name = "pop_machparams"
        Me.pop_machparams.Size = New System.Drawing.Size(276, 26)
        Me.pop_machparams.Text = "Machine Parameters ..."
        '
        'pop_properties
        '
        Me.pop_properties.Name = "pop_properties"
        Me.pop_properties.Size = New System.Drawing.Size(276, 26)
        Me.pop_properties.Text = "Properties"
        '
        'scrollTimer
        '
        '
        'tb_container
        '
        '
        'tb_container.ContentPanel
        '
        Me.tb_container.ContentPanel.Controls.Add(Me.treeVals)
        Me.tb_container.ContentPanel.Size = New System.Drawing.Size(234, 243)
        Me.tb_container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_container.Location = New System.Drawing.Point(0, 0)
        Me.tb_container.Name = "tb_container"
        Me.tb_container.Size = New System.Drawing.Size(234, 270)
        Me.tb_container.TabIndex = 1
        Me.tb_container.Text = "ToolStripContainer1"
        '
        'tb_container.TopToolStripPanel
        '
        Me.tb_container.TopToolStripPanel.Controls.Add(Me.tb)
        '
        'treeVals
        '
        Me.treeVals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeVals.HideSelection = False
        Me.treeVals.Location = New System.Drawing.Point(0, 0)
        Me.treeVals.Margin = New System.Windows.Forms.Padding(0)
        Me.treeVals.Name = "treeVals"
        Me.treeVals.Size = New System.Drawing.Size(234, 243)
        Me.treeVals.TabIndex = 0
        '
        'tb
        '
        Me.tb.Dock = System.Windows.Forms.DockStyle.None
        Me.tb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tb.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_editable, Me.tb_enable, Me.ToolStripSeparator2, Me.tb_new, Me.tb_delete, Me.tb_down, Me.tb_up})
        Me.tb.Location = New System.Drawing.Point(0, 0)
        Me.tb.Name = "tb"
        Me.tb.Size = New System.Drawing.Size(234, 27)
        Me.tb.Stretch = True
        Me.tb.TabIndex = 0
        '
        'tb_editable
        '
        Me.tb_editable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_editable.Image = My.Resources.Resources.icon_editlock
        Me.tb_editable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_editable.Name = "tb_editable"
        Me.tb_editable.Size = New System.Drawing.Size(24, 24)
        Me.tb_editable.Text = "Edit Workplan"
        '
        'tb_enable
        '
        Me.tb_enable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_enable.Image = My.Resources.Resources.icon_enable
        Me.tb_enable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_enable.Name = "tb_enable"
        Me.tb_enable.Size = New System.Drawing.Size(24, 24)
        Me.tb_enable.Text = "Enable"
        Me.tb_enable.ToolTipText = "Enable/Disable Workingsteps"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'tb_new
        '
        Me.tb_new.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_new_wkplan, Me.tb_new_ws, Me.tb_new_ncfunc, Me.ToolStripSeparator3, Me.tb_edit_setup})
        Me.tb_new.Image = My.Resources.Resources.icon_ops_new
        Me.tb_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_new.Name = "tb_new"
        Me.tb_new.Size = New System.Drawing.Size(60, 24)
        Me.tb_new.Text = "Edit"
        '
        'tb_new_wkplan
        '
        Me.tb_new_wkplan.Image = My.Resources.Resources.icon_folder_new
        Me.tb_new_wkplan.Name = "tb_new_wkplan"
        Me.tb_new_wkplan.Size = New System.Drawing.Size(202, 26)
        Me.tb_new_wkplan.Text = "Insert Workplan"
        '
        'tb_new_ws
        '
        Me.tb_new_ws.Image = My.Resources.Resources.icon_ws_mill_new
        Me.tb_new_ws.Name = "tb_new_ws"
        Me.tb_new_ws.Size = New System.Drawing.Size(202, 26)
        Me.tb_new_ws.Text = "Insert Workingstep"
        '
        'tb_new_ncfunc
        '
        Me.tb_new_ncfunc.Image = My.Resources.Resources.icon_ncfunc_new
        Me.tb_new_ncfunc.Name = "tb_new_ncfunc"
        Me.tb_new_ncfunc.Size = New System.Drawing.Size(202, 26)
        Me.tb_new_ncfunc.Text = "Insert NC Function"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'tb_edit_setup
        '
        Me.tb_edit_setup.Image = My.Resources.Resources.icon_setup_closed
        Me.tb_edit_setup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tb_edit_setup.Name = "tb_edit_setup"
        Me.tb_edit_setup.Size = New System.Drawing.Size(202, 26)
        Me.tb_edit_setup.Text = "Edit Setup Placement ..."
        '
        'tb_delete
        '
        Me.tb_delete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tb_delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_delete.Image = My.Resources.Resources.DeleteItem
        Me.tb_delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tb_delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_delete.Name = "tb_delete"
        Me.tb_delete.Size = New System.Drawing.Size(23, 24)
        Me.tb_delete.Text = "Delete Item"
        Me.tb_delete.ToolTipText = "Delete Item"
        '
        'tb_down
        '
        Me.tb_down.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tb_down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_down.Image = My.Resources.Resources.MoveDown
        Me.tb_down.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tb_down.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_down.Name = "tb_down"
        Me.tb_down.Size = New System.Drawing.Size(23, 24)
        Me.tb_down.Text = "Move Item Down"
        '
        'tb_up
        '
        Me.tb_up.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tb_up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_up.Image = My.Resources.Resources.MoveUp
        Me.tb_up.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tb_up.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_up.Name = "tb_up"
        Me.tb_up.Size = New System.Drawing.Size(23, 24)
        Me.tb_up.Text = "Move Item Up"
        '
        'pop_import_toolparams
        '
        Me.pop_import_toolparams.Name = "pop_import_toolparams"
        Me.pop_import_toolparams.Size = New System.Drawing.Size(289, 22)
        Me.pop_import_toolparams.Text = "Import Tool Parameters from STRL"
        '
        'CtlExecTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tb_container)
        Me.Name = "CtlExecTree"
        Me.Size = New System.Drawing.Size(234, 270)
        Me.mnu_pop.ResumeLayout(False)
        Me.tb_container.ContentPanel.ResumeLayout(False)
        Me.tb_container.TopToolStripPanel.ResumeLayout(False)
        Me.tb_container.TopToolStripPanel.PerformLayout()
        Me.tb_container.ResumeLayout(False)
        Me.tb_container.PerformLayout()
        Me.tb.ResumeLayout(False)
        Me.tb.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents treeVals As STEPNCExplorer.TreeViewEx
    Protected WithEvents mnu_pop As System.Windows.Forms.ContextMenuStrip
    Protected WithEvents pop_ncfuncs As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_delete As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_properties As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_edit_faces As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_edit_name As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_enablemode As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_base_feed As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents pop_replace_max5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pop_edit_setup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scrollTimer As System.Windows.Forms.Timer
    Friend WithEvents tb_container As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tb As System.Windows.Forms.ToolStrip
    Friend WithEvents tb_editable As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_new As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tb_new_wkplan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_new_ncfunc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tb_down As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_up As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tb_enable As System.Windows.Forms.ToolStripButton
    Friend WithEvents pop_add_ncfunc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_add_wkplan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tb_edit_setup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_to_selective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_to_workplan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_replace_paths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_edit_strl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_follow_strl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_new_ws As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_import_workpieces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_import_workstep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_import_csect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_optimize_feeds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_workpieceprops As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_machparams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_import_toolparams As System.Windows.Forms.ToolStripMenuItem

End Class

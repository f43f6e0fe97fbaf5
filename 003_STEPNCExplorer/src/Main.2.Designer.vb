Partial Class Main
    Inherits System.Windows.Forms.Form

    Protected WithEvents mnu_import_catia_plate As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_fanuc As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_fixture As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_haas As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_iso13399 As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_proe As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_rawpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_siemens As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_tool As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_ugs As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_using_script As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_workpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_mru_files As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_clear_results As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_create As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_reset_tols As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_reset_toolprop As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_sep1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents mnu_sep2 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents mnu_sep3 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents mnu_setup As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_placement As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_placement_fixture As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_placement_rawpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_placement_workpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_sheet As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_sheet_save As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_sheet_show As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_startpoint As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_setup_wpprops As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_sim_backward As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_sim_forward As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_sim_start As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_simulate As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_tol As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_tol_apply_advice As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_tol_mkdatum As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_tol_mktex As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_tol_mktol As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_view_cross_section As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_view_ncfuncs As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_view_sim As System.Windows.Forms.ToolStripMenuItem
End Class

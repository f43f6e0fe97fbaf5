Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnu_probe_export_initial As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_import_result As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_export_result As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents mnu_probe_unit As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_unit_asis As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_unit_inch As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_probe_unit_mm As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_ap238cc1 As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_view_feeds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_motionmenu As System.Windows.Forms.ToolStripDropDownButton
    Protected WithEvents cap_winmain As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents cap_winmodel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents cap_dolive As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents cap_domoves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cap_go As System.Windows.Forms.ToolStripDropDownButton
    Protected WithEvents cap_menu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cap_status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cap_stop As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnu_setup_placement_alignface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_setup_placement_aligndatum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_view_collide As System.Windows.Forms.ToolStripButton
    Protected WithEvents mnu_help_latest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_help_free As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_setup_params As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_setup_toolcust As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_help_manuals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents tb_view_feeds As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_view_execprops As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_file_savestrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavStrip As STEPNCExplorer.ToolStripEx
    Friend WithEvents nav_back As System.Windows.Forms.ToolStripButton
    Friend WithEvents nav_designs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents nav_fwd As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_view_filetb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nav_text As STEPNCExplorer.ToolStripSpringTextBox
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_file_copystrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_import_opfix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nav_go As System.Windows.Forms.ToolStripButton

End Class

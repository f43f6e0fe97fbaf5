Partial Class Main
    Inherits System.Windows.Forms.Form

    Protected Friend WithEvents ctlExplore As CtlSTEPNCExplore
    Protected WithEvents MenuStrip1 As STEPNCExplorer.MenuStripEx
    Protected WithEvents ToolStrip1 As STEPNCExplorer.ToolStripEx
    Protected WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Protected WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Protected WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Protected WithEvents mnu_code_dmis As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_dmis_manual As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_esab As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_fanuc As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_haas As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_heidenhain_ac As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_heidenhain_bc As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_mdsi As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_okuma As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_siemens As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_code_siemens810 As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_dflt_unit As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_dflt_unit_inch As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_dflt_unit_mm As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_fixture As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_iso13399 As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_other As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_rawpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_tool As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_toolstatus As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_using_script As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_export_workpiece As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file_exit As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file_new As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file_open As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file_save As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_file_saveas As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_help As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_help_about As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_help_history As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_help_sti As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnu_import_catia As System.Windows.Forms.ToolStripMenuItem
End Class

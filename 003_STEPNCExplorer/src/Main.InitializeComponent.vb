Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.tb_statusbar = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cap_status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cap_go = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cap_stop = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cap_menu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cap_winmain = New System.Windows.Forms.ToolStripMenuItem()
        Me.cap_winmodel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cap_dolive = New System.Windows.Forms.ToolStripMenuItem()
        Me.cap_domoves = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctlExplore = New STEPNCExplorer.CtlSTEPNCExplore()
        Me.MenuStrip1 = New STEPNCExplorer.MenuStripEx()
        Me.mnu_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_file_new = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_file_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_workpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_rawpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_fixture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_tool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_asis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_tobe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_delta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_opfix = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_iso13399 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_using_script = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_import_catia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_catia_plate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_proe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_ugs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_max5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_fanuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_haas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_import_siemens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_file_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_file_saveas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_file_savestrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_file_copystrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_fanuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_siemens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_siemens810 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_siemens_traori = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_okuma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_mdsi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_haas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_esab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_dmis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_dmis_manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_heidenhain_ac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_heidenhain_bc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_code_apt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_code_custom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_other = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_workpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_rawpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_fixture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_tool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_toolstatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_iso13399 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_using_script = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_export_ap238cc1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_mru_files = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_file_exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_toolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_filetb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_statusbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_view_zoomin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_zoomout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_zoomall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_zoomtool = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_view_ncfuncs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_sim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_view_toolpos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_feeds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_cross_section = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_view_execprops = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_dflt_unit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_dflt_unit_inch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_dflt_unit_mm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement_workpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement_rawpiece = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement_fixture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement_alignface = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_placement_aligndatum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_startpoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_wpprops = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_sheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_sheet_show = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_sheet_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_params = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_setup_toolcust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_simulate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sim_start = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sim_forward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sim_backward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_tol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_tol_mkdatum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_tol_mktol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_tol_mktex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_reset_tols = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_reset_toolprop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_tol_apply_advice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_clear_results = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_create = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_probe_unit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_unit_asis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_unit_mm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_unit_inch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_export_initial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_import_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_probe_export_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_about = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_free = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_history = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_manuals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_latest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_help_sti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New STEPNCExplorer.ToolStripEx()
        Me.tb_new = New System.Windows.Forms.ToolStripButton()
        Me.tb_open = New System.Windows.Forms.ToolStripButton()
        Me.tb_save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_zoomin = New System.Windows.Forms.ToolStripButton()
        Me.tb_zoomout = New System.Windows.Forms.ToolStripButton()
        Me.tb_zoomall = New System.Windows.Forms.ToolStripButton()
        Me.tb_zoomtool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_orbit = New System.Windows.Forms.ToolStripButton()
        Me.tb_pan = New System.Windows.Forms.ToolStripButton()
        Me.tb_pickbody = New System.Windows.Forms.ToolStripButton()
        Me.tb_pickface = New System.Windows.Forms.ToolStripButton()
        Me.tb_pickedge = New System.Windows.Forms.ToolStripButton()
        Me.tb_movetool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_viewmenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tb_view_iso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_front = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_back = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_right = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_left = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_top = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_bottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_view_ortho = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_view_perspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tb_motionmenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tb_view_collide = New System.Windows.Forms.ToolStripButton()
        Me.tb_view_toolpos = New System.Windows.Forms.ToolStripButton()
        Me.tb_view_feeds = New System.Windows.Forms.ToolStripButton()
        Me.tb_view_csect = New System.Windows.Forms.ToolStripButton()
        Me.tb_view_sim = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_help = New System.Windows.Forms.ToolStripButton()
        Me.NavStrip = New STEPNCExplorer.ToolStripEx()
        Me.nav_back = New System.Windows.Forms.ToolStripButton()
        Me.nav_designs = New System.Windows.Forms.ToolStripDropDownButton()
        Me.nav_fwd = New System.Windows.Forms.ToolStripButton()
        Me.nav_text = New STEPNCExplorer.ToolStripSpringTextBox()
        Me.nav_go = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.tb_statusbar.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.NavStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.tb_statusbar)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ctlExplore)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(764, 406)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(764, 504)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.NavStrip)
        '
        'tb_statusbar
        '
        Me.tb_statusbar.Dock = System.Windows.Forms.DockStyle.None
        Me.tb_statusbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status, Me.cap_status, Me.cap_go, Me.cap_stop, Me.cap_menu})
        Me.tb_statusbar.Location = New System.Drawing.Point(0, 0)
        Me.tb_statusbar.Name = "tb_statusbar"
        Me.tb_statusbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tb_statusbar.Size = New System.Drawing.Size(764, 24)
        Me.tb_statusbar.TabIndex = 0
        '
        'status
        '
        Me.status.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.status.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(680, 19)
        Me.status.Spring = True
        Me.status.Text = "Ready"
        Me.status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cap_status
        '
        Me.cap_status.Image = My.Resources.Resources.Record
        Me.cap_status.Name = "cap_status"
        Me.cap_status.Size = New System.Drawing.Size(81, 19)
        Me.cap_status.Text = "model, live"
        Me.cap_status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cap_status.Visible = False
        '
        'cap_go
        '
        Me.cap_go.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cap_go.Image = My.Resources.Resources.RecordStart
        Me.cap_go.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cap_go.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cap_go.Name = "cap_go"
        Me.cap_go.ShowDropDownArrow = False
        Me.cap_go.Size = New System.Drawing.Size(36, 22)
        Me.cap_go.Text = "Record/Pause"
        Me.cap_go.Visible = False
        '
        'cap_stop
        '
        Me.cap_stop.Image = My.Resources.Resources.RecordStop
        Me.cap_stop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cap_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cap_stop.Name = "cap_stop"
        Me.cap_stop.ShowDropDownArrow = False
        Me.cap_stop.Size = New System.Drawing.Size(55, 22)
        Me.cap_stop.Text = "Done"
        Me.cap_stop.Visible = False
        '
        'cap_menu
        '
        Me.cap_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cap_winmain, Me.cap_winmodel, Me.ToolStripSeparator11, Me.cap_dolive, Me.cap_domoves})
        Me.cap_menu.Image = My.Resources.Resources.Record
        Me.cap_menu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cap_menu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cap_menu.Name = "cap_menu"
        Me.cap_menu.Size = New System.Drawing.Size(69, 22)
        Me.cap_menu.Text = "Movie"
        '
        'cap_winmain
        '
        Me.cap_winmain.Name = "cap_winmain"
        Me.cap_winmain.Size = New System.Drawing.Size(193, 22)
        Me.cap_winmain.Text = "Full Window"
        '
        'cap_winmodel
        '
        Me.cap_winmodel.Name = "cap_winmodel"
        Me.cap_winmodel.Size = New System.Drawing.Size(193, 22)
        Me.cap_winmodel.Text = "Geometry Model Only"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(190, 6)
        '
        'cap_dolive
        '
        Me.cap_dolive.Name = "cap_dolive"
        Me.cap_dolive.Size = New System.Drawing.Size(193, 22)
        Me.cap_dolive.Text = "Capture Real-time ..."
        '
        'cap_domoves
        '
        Me.cap_domoves.Name = "cap_domoves"
        Me.cap_domoves.Size = New System.Drawing.Size(193, 22)
        Me.cap_domoves.Text = "Capture Tool Moves ..."
        Me.cap_domoves.ToolTipText = "Capture a frame everytime the tool moves during workingstep simulation.    This a" & _
            "llows for smooth animation of complex scenes. "
        '
        'ctlExplore
        '
        Me.ctlExplore.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctlExplore.DfltUnit = 0
        Me.ctlExplore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlExplore.Location = New System.Drawing.Point(0, 0)
        Me.ctlExplore.Name = "ctlExplore"
        Me.ctlExplore.ShowNCFuncs = False
        Me.ctlExplore.Size = New System.Drawing.Size(764, 406)
        Me.ctlExplore.TabIndex = 0
        Me.ctlExplore.ViewMode = STEPNCExplorer.CtlSTEPNCExplore.VIEW_ROTATE
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_file, Me.ViewToolStripMenuItem, Me.mnu_setup, Me.mnu_simulate, Me.mnu_tol, Me.mnu_probe, Me.mnu_help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(764, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "Menu"
        '
        'mnu_file
        '
        Me.mnu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_file_new, Me.mnu_file_open, Me.RefreshToolStripMenuItem, Me.mnu_import, Me.mnu_sep1, Me.mnu_file_save, Me.mnu_file_saveas, Me.mnu_file_savestrl, Me.mnu_file_copystrl, Me.mnu_export, Me.mnu_export_other, Me.mnu_sep2, Me.mnu_mru_files, Me.ToolStripSeparator8, Me.mnu_file_exit})
        Me.mnu_file.Name = "mnu_file"
        Me.mnu_file.Size = New System.Drawing.Size(37, 20)
        Me.mnu_file.Text = "&File"
        '
        'mnu_file_new
        '
        Me.mnu_file_new.Image = CType(resources.GetObject("mnu_file_new.Image"), System.Drawing.Image)
        Me.mnu_file_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnu_file_new.Name = "mnu_file_new"
        Me.mnu_file_new.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnu_file_new.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_new.Text = "&New"
        '
        'mnu_file_open
        '
        Me.mnu_file_open.Image = CType(resources.GetObject("mnu_file_open.Image"), System.Drawing.Image)
        Me.mnu_file_open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnu_file_open.Name = "mnu_file_open"
        Me.mnu_file_open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnu_file_open.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_open.Text = "&Open ..."
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'mnu_import
        '
        Me.mnu_import.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_import_workpiece, Me.mnu_import_rawpiece, Me.mnu_import_fixture, Me.mnu_import_tool, Me.mnu_import_asis, Me.mnu_import_tobe, Me.mnu_import_delta, Me.mnu_import_opfix, Me.mnu_import_iso13399, Me.mnu_import_using_script, Me.ToolStripSeparator6, Me.mnu_import_catia, Me.mnu_import_catia_plate, Me.mnu_import_proe, Me.mnu_import_ugs, Me.mnu_import_max5, Me.mnu_import_fanuc, Me.mnu_import_haas, Me.mnu_import_siemens})
        Me.mnu_import.Name = "mnu_import"
        Me.mnu_import.Size = New System.Drawing.Size(274, 22)
        Me.mnu_import.Text = "Import"
        '
        'mnu_import_workpiece
        '
        Me.mnu_import_workpiece.Name = "mnu_import_workpiece"
        Me.mnu_import_workpiece.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_workpiece.Text = "Workpiece ..."
        Me.mnu_import_workpiece.ToolTipText = "Import STEP file as the final (to-be) part shape for the main workplan"
        '
        'mnu_import_rawpiece
        '
        Me.mnu_import_rawpiece.Name = "mnu_import_rawpiece"
        Me.mnu_import_rawpiece.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_rawpiece.Text = "Rawpiece ..."
        Me.mnu_import_rawpiece.ToolTipText = "Import STEP file as the initial (as-is) part shape for the main workplan"
        '
        'mnu_import_fixture
        '
        Me.mnu_import_fixture.Name = "mnu_import_fixture"
        Me.mnu_import_fixture.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_fixture.Text = "Fixture ..."
        '
        'mnu_import_tool
        '
        Me.mnu_import_tool.Name = "mnu_import_tool"
        Me.mnu_import_tool.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_tool.Text = "Tool Shape ..."
        '
        'mnu_import_asis
        '
        Me.mnu_import_asis.Name = "mnu_import_asis"
        Me.mnu_import_asis.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_asis.Text = "As-Is Shape for Operation ..."
        Me.mnu_import_asis.ToolTipText = "Import STEP file as the initial (as-is) part shape for the current operation"
        '
        'mnu_import_tobe
        '
        Me.mnu_import_tobe.Name = "mnu_import_tobe"
        Me.mnu_import_tobe.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_tobe.Tag = "Import STEP file as the final (to-be) part shape for the current operation"
        Me.mnu_import_tobe.Text = "To-Be Shape for Operation ..."
        Me.mnu_import_tobe.ToolTipText = "Import STEP file as the resulting (to-be) shape of (to-be) the current operation"
        '
        'mnu_import_delta
        '
        Me.mnu_import_delta.Name = "mnu_import_delta"
        Me.mnu_import_delta.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_delta.Text = "Delta Shape for Operation ..."
        Me.mnu_import_delta.ToolTipText = "Import STEP file as the removed (delta) shape for the current operation"
        '
        'mnu_import_opfix
        '
        Me.mnu_import_opfix.Name = "mnu_import_opfix"
        Me.mnu_import_opfix.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_opfix.Text = "Fixture Shape for Operation ..."
        '
        'mnu_import_iso13399
        '
        Me.mnu_import_iso13399.Name = "mnu_import_iso13399"
        Me.mnu_import_iso13399.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_iso13399.Text = "ISO 13399 Data ..."
        '
        'mnu_import_using_script
        '
        Me.mnu_import_using_script.Name = "mnu_import_using_script"
        Me.mnu_import_using_script.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_using_script.Text = "Using Create Script ..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'mnu_import_catia
        '
        Me.mnu_import_catia.Name = "mnu_import_catia"
        Me.mnu_import_catia.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_catia.Text = "CATIA (APT) ..."
        '
        'mnu_import_catia_plate
        '
        Me.mnu_import_catia_plate.Name = "mnu_import_catia_plate"
        Me.mnu_import_catia_plate.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_catia_plate.Text = "CATIA (APT, plate) ..."
        '
        'mnu_import_proe
        '
        Me.mnu_import_proe.Name = "mnu_import_proe"
        Me.mnu_import_proe.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_proe.Text = "ProEngineer (APT) ..."
        '
        'mnu_import_ugs
        '
        Me.mnu_import_ugs.Name = "mnu_import_ugs"
        Me.mnu_import_ugs.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_ugs.Text = "UGS NX (APT) ..."
        '
        'mnu_import_max5
        '
        Me.mnu_import_max5.Name = "mnu_import_max5"
        Me.mnu_import_max5.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_max5.Text = "MAX 5 (APT) ..."
        Me.mnu_import_max5.Visible = False
        '
        'mnu_import_fanuc
        '
        Me.mnu_import_fanuc.Name = "mnu_import_fanuc"
        Me.mnu_import_fanuc.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_fanuc.Text = "Fanuc ..."
        '
        'mnu_import_haas
        '
        Me.mnu_import_haas.Name = "mnu_import_haas"
        Me.mnu_import_haas.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_haas.Text = "Haas ..."
        '
        'mnu_import_siemens
        '
        Me.mnu_import_siemens.Name = "mnu_import_siemens"
        Me.mnu_import_siemens.Size = New System.Drawing.Size(230, 22)
        Me.mnu_import_siemens.Text = "Siemens ..."
        '
        'mnu_sep1
        '
        Me.mnu_sep1.Name = "mnu_sep1"
        Me.mnu_sep1.Size = New System.Drawing.Size(271, 6)
        '
        'mnu_file_save
        '
        Me.mnu_file_save.Image = CType(resources.GetObject("mnu_file_save.Image"), System.Drawing.Image)
        Me.mnu_file_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnu_file_save.Name = "mnu_file_save"
        Me.mnu_file_save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnu_file_save.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_save.Text = "&Save"
        '
        'mnu_file_saveas
        '
        Me.mnu_file_saveas.Name = "mnu_file_saveas"
        Me.mnu_file_saveas.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_saveas.Text = "Save &As ..."
        '
        'mnu_file_savestrl
        '
        Me.mnu_file_savestrl.Name = "mnu_file_savestrl"
        Me.mnu_file_savestrl.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_savestrl.Text = "Save with Position as STRL"
        '
        'mnu_file_copystrl
        '
        Me.mnu_file_copystrl.Name = "mnu_file_copystrl"
        Me.mnu_file_copystrl.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnu_file_copystrl.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_copystrl.Text = "&Copy STRL to Clipboard"
        '
        'mnu_export
        '
        Me.mnu_export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_code_fanuc, Me.mnu_code_siemens, Me.mnu_code_siemens810, Me.mnu_code_siemens_traori, Me.mnu_code_okuma, Me.mnu_code_mdsi, Me.mnu_code_haas, Me.mnu_code_esab, Me.mnu_code_dmis, Me.mnu_code_dmis_manual, Me.mnu_code_heidenhain_ac, Me.mnu_code_heidenhain_bc, Me.mnu_code_apt, Me.ToolStripSeparator9, Me.mnu_code_custom})
        Me.mnu_export.Name = "mnu_export"
        Me.mnu_export.Size = New System.Drawing.Size(274, 22)
        Me.mnu_export.Text = "Export code"
        '
        'mnu_code_fanuc
        '
        Me.mnu_code_fanuc.Name = "mnu_code_fanuc"
        Me.mnu_code_fanuc.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_fanuc.Text = "Fanuc ..."
        '
        'mnu_code_siemens
        '
        Me.mnu_code_siemens.Name = "mnu_code_siemens"
        Me.mnu_code_siemens.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_siemens.Text = "Siemens ..."
        '
        'mnu_code_siemens810
        '
        Me.mnu_code_siemens810.Name = "mnu_code_siemens810"
        Me.mnu_code_siemens810.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_siemens810.Text = "Siemens 810 ..."
        '
        'mnu_code_siemens_traori
        '
        Me.mnu_code_siemens_traori.Name = "mnu_code_siemens_traori"
        Me.mnu_code_siemens_traori.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_siemens_traori.Text = "Siemens (TRAORI) ..."
        '
        'mnu_code_okuma
        '
        Me.mnu_code_okuma.Name = "mnu_code_okuma"
        Me.mnu_code_okuma.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_okuma.Text = "Okuma ..."
        '
        'mnu_code_mdsi
        '
        Me.mnu_code_mdsi.Name = "mnu_code_mdsi"
        Me.mnu_code_mdsi.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_mdsi.Text = "MDSI ..."
        '
        'mnu_code_haas
        '
        Me.mnu_code_haas.Name = "mnu_code_haas"
        Me.mnu_code_haas.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_haas.Text = "Haas ..."
        '
        'mnu_code_esab
        '
        Me.mnu_code_esab.Name = "mnu_code_esab"
        Me.mnu_code_esab.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_esab.Text = "ESAB ..."
        '
        'mnu_code_dmis
        '
        Me.mnu_code_dmis.Name = "mnu_code_dmis"
        Me.mnu_code_dmis.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_dmis.Text = "DMIS ..."
        '
        'mnu_code_dmis_manual
        '
        Me.mnu_code_dmis_manual.Name = "mnu_code_dmis_manual"
        Me.mnu_code_dmis_manual.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_dmis_manual.Text = "DMIS Manual ..."
        '
        'mnu_code_heidenhain_ac
        '
        Me.mnu_code_heidenhain_ac.Name = "mnu_code_heidenhain_ac"
        Me.mnu_code_heidenhain_ac.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_heidenhain_ac.Text = "Heidenhain (AC) ..."
        '
        'mnu_code_heidenhain_bc
        '
        Me.mnu_code_heidenhain_bc.Name = "mnu_code_heidenhain_bc"
        Me.mnu_code_heidenhain_bc.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_heidenhain_bc.Text = "Heidenhain (BC) ..."
        '
        'mnu_code_apt
        '
        Me.mnu_code_apt.Name = "mnu_code_apt"
        Me.mnu_code_apt.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_apt.Text = "APT ..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(179, 6)
        '
        'mnu_code_custom
        '
        Me.mnu_code_custom.Name = "mnu_code_custom"
        Me.mnu_code_custom.Size = New System.Drawing.Size(182, 22)
        Me.mnu_code_custom.Text = "Custom ..."
        '
        'mnu_export_other
        '
        Me.mnu_export_other.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_export_workpiece, Me.mnu_export_rawpiece, Me.mnu_export_fixture, Me.mnu_export_tool, Me.mnu_export_toolstatus, Me.mnu_export_iso13399, Me.mnu_export_using_script, Me.mnu_export_ap238cc1})
        Me.mnu_export_other.Name = "mnu_export_other"
        Me.mnu_export_other.Size = New System.Drawing.Size(274, 22)
        Me.mnu_export_other.Text = "Export other"
        '
        'mnu_export_workpiece
        '
        Me.mnu_export_workpiece.Name = "mnu_export_workpiece"
        Me.mnu_export_workpiece.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_workpiece.Text = "Workpiece ..."
        '
        'mnu_export_rawpiece
        '
        Me.mnu_export_rawpiece.Name = "mnu_export_rawpiece"
        Me.mnu_export_rawpiece.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_rawpiece.Text = "Rawpiece ..."
        '
        'mnu_export_fixture
        '
        Me.mnu_export_fixture.Name = "mnu_export_fixture"
        Me.mnu_export_fixture.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_fixture.Text = "Fixture ..."
        '
        'mnu_export_tool
        '
        Me.mnu_export_tool.Name = "mnu_export_tool"
        Me.mnu_export_tool.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_tool.Text = "Tool Shape ..."
        '
        'mnu_export_toolstatus
        '
        Me.mnu_export_toolstatus.Name = "mnu_export_toolstatus"
        Me.mnu_export_toolstatus.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_toolstatus.Text = "Tool Status XML ..."
        '
        'mnu_export_iso13399
        '
        Me.mnu_export_iso13399.Name = "mnu_export_iso13399"
        Me.mnu_export_iso13399.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_iso13399.Text = "ISO 13399 Data ..."
        '
        'mnu_export_using_script
        '
        Me.mnu_export_using_script.Name = "mnu_export_using_script"
        Me.mnu_export_using_script.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_using_script.Text = "Create Script ..."
        '
        'mnu_export_ap238cc1
        '
        Me.mnu_export_ap238cc1.Name = "mnu_export_ap238cc1"
        Me.mnu_export_ap238cc1.Size = New System.Drawing.Size(210, 22)
        Me.mnu_export_ap238cc1.Text = "AP238 CC1 (paths only) ..."
        '
        'mnu_sep2
        '
        Me.mnu_sep2.Name = "mnu_sep2"
        Me.mnu_sep2.Size = New System.Drawing.Size(271, 6)
        '
        'mnu_mru_files
        '
        Me.mnu_mru_files.Enabled = False
        Me.mnu_mru_files.Name = "mnu_mru_files"
        Me.mnu_mru_files.Size = New System.Drawing.Size(274, 22)
        Me.mnu_mru_files.Text = "Recent Files"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(271, 6)
        '
        'mnu_file_exit
        '
        Me.mnu_file_exit.Name = "mnu_file_exit"
        Me.mnu_file_exit.Size = New System.Drawing.Size(274, 22)
        Me.mnu_file_exit.Text = "E&xit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_view_toolbar, Me.mnu_view_filetb, Me.mnu_view_statusbar, Me.mnu_sep3, Me.mnu_view_zoomin, Me.mnu_view_zoomout, Me.mnu_view_zoomall, Me.mnu_view_zoomtool, Me.ToolStripSeparator4, Me.mnu_view_ncfuncs, Me.mnu_view_sim, Me.ToolStripSeparator12, Me.mnu_view_toolpos, Me.mnu_view_feeds, Me.mnu_view_cross_section, Me.mnu_view_execprops})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'mnu_view_toolbar
        '
        Me.mnu_view_toolbar.Name = "mnu_view_toolbar"
        Me.mnu_view_toolbar.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_toolbar.Text = "Main Toolbar"
        '
        'mnu_view_filetb
        '
        Me.mnu_view_filetb.Name = "mnu_view_filetb"
        Me.mnu_view_filetb.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_filetb.Text = "Files Toolbar"
        '
        'mnu_view_statusbar
        '
        Me.mnu_view_statusbar.Name = "mnu_view_statusbar"
        Me.mnu_view_statusbar.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_statusbar.Text = "Status Bar"
        '
        'mnu_sep3
        '
        Me.mnu_sep3.Name = "mnu_sep3"
        Me.mnu_sep3.Size = New System.Drawing.Size(194, 6)
        '
        'mnu_view_zoomin
        '
        Me.mnu_view_zoomin.Image = CType(resources.GetObject("mnu_view_zoomin.Image"), System.Drawing.Image)
        Me.mnu_view_zoomin.Name = "mnu_view_zoomin"
        Me.mnu_view_zoomin.ShortcutKeyDisplayString = ""
        Me.mnu_view_zoomin.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnu_view_zoomin.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_zoomin.Text = "Zoom In"
        '
        'mnu_view_zoomout
        '
        Me.mnu_view_zoomout.Image = CType(resources.GetObject("mnu_view_zoomout.Image"), System.Drawing.Image)
        Me.mnu_view_zoomout.Name = "mnu_view_zoomout"
        Me.mnu_view_zoomout.ShortcutKeyDisplayString = ""
        Me.mnu_view_zoomout.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnu_view_zoomout.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_zoomout.Text = "Zoom Out"
        '
        'mnu_view_zoomall
        '
        Me.mnu_view_zoomall.Image = CType(resources.GetObject("mnu_view_zoomall.Image"), System.Drawing.Image)
        Me.mnu_view_zoomall.Name = "mnu_view_zoomall"
        Me.mnu_view_zoomall.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_zoomall.Text = "Zoom All"
        '
        'mnu_view_zoomtool
        '
        Me.mnu_view_zoomtool.Image = CType(resources.GetObject("mnu_view_zoomtool.Image"), System.Drawing.Image)
        Me.mnu_view_zoomtool.Name = "mnu_view_zoomtool"
        Me.mnu_view_zoomtool.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_zoomtool.Text = "Tool Position"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(194, 6)
        '
        'mnu_view_ncfuncs
        '
        Me.mnu_view_ncfuncs.Name = "mnu_view_ncfuncs"
        Me.mnu_view_ncfuncs.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_ncfuncs.Text = "Show NC Functions"
        '
        'mnu_view_sim
        '
        Me.mnu_view_sim.Image = My.Resources.Resources.ShowSim
        Me.mnu_view_sim.Name = "mnu_view_sim"
        Me.mnu_view_sim.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_sim.Text = "Simulation"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(194, 6)
        '
        'mnu_view_toolpos
        '
        Me.mnu_view_toolpos.Image = My.Resources.Resources.ToolPane
        Me.mnu_view_toolpos.Name = "mnu_view_toolpos"
        Me.mnu_view_toolpos.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_toolpos.Text = "Tool Position"
        '
        'mnu_view_feeds
        '
        Me.mnu_view_feeds.Image = My.Resources.Resources.PaneFeeds
        Me.mnu_view_feeds.Name = "mnu_view_feeds"
        Me.mnu_view_feeds.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_feeds.Text = "Feeds and Speeds"
        '
        'mnu_view_cross_section
        '
        Me.mnu_view_cross_section.Image = My.Resources.Resources.CSectPane
        Me.mnu_view_cross_section.Name = "mnu_view_cross_section"
        Me.mnu_view_cross_section.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_cross_section.Text = "Toolpath Cross Section"
        '
        'mnu_view_execprops
        '
        Me.mnu_view_execprops.Image = My.Resources.Resources.PaneProps
        Me.mnu_view_execprops.Name = "mnu_view_execprops"
        Me.mnu_view_execprops.Size = New System.Drawing.Size(197, 22)
        Me.mnu_view_execprops.Text = "Workingstep Properties"
        '
        'mnu_setup
        '
        Me.mnu_setup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_dflt_unit, Me.mnu_setup_placement, Me.mnu_setup_startpoint, Me.mnu_setup_wpprops, Me.mnu_setup_sheet, Me.mnu_setup_params, Me.mnu_setup_toolcust})
        Me.mnu_setup.Name = "mnu_setup"
        Me.mnu_setup.Size = New System.Drawing.Size(49, 20)
        Me.mnu_setup.Text = "Setup"
        '
        'mnu_dflt_unit
        '
        Me.mnu_dflt_unit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_dflt_unit_inch, Me.mnu_dflt_unit_mm})
        Me.mnu_dflt_unit.Name = "mnu_dflt_unit"
        Me.mnu_dflt_unit.Size = New System.Drawing.Size(201, 22)
        Me.mnu_dflt_unit.Text = "Default Unit"
        '
        'mnu_dflt_unit_inch
        '
        Me.mnu_dflt_unit_inch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnu_dflt_unit_inch.Name = "mnu_dflt_unit_inch"
        Me.mnu_dflt_unit_inch.Size = New System.Drawing.Size(128, 22)
        Me.mnu_dflt_unit_inch.Text = "Inch"
        '
        'mnu_dflt_unit_mm
        '
        Me.mnu_dflt_unit_mm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnu_dflt_unit_mm.Name = "mnu_dflt_unit_mm"
        Me.mnu_dflt_unit_mm.Size = New System.Drawing.Size(128, 22)
        Me.mnu_dflt_unit_mm.Text = "Millimeter"
        '
        'mnu_setup_placement
        '
        Me.mnu_setup_placement.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_setup_placement_workpiece, Me.mnu_setup_placement_rawpiece, Me.mnu_setup_placement_fixture, Me.mnu_setup_placement_alignface, Me.mnu_setup_placement_aligndatum})
        Me.mnu_setup_placement.Name = "mnu_setup_placement"
        Me.mnu_setup_placement.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_placement.Text = "Placement"
        '
        'mnu_setup_placement_workpiece
        '
        Me.mnu_setup_placement_workpiece.Name = "mnu_setup_placement_workpiece"
        Me.mnu_setup_placement_workpiece.Size = New System.Drawing.Size(168, 22)
        Me.mnu_setup_placement_workpiece.Text = "Workpiece ..."
        '
        'mnu_setup_placement_rawpiece
        '
        Me.mnu_setup_placement_rawpiece.Name = "mnu_setup_placement_rawpiece"
        Me.mnu_setup_placement_rawpiece.Size = New System.Drawing.Size(168, 22)
        Me.mnu_setup_placement_rawpiece.Text = "Rawpiece ..."
        '
        'mnu_setup_placement_fixture
        '
        Me.mnu_setup_placement_fixture.Name = "mnu_setup_placement_fixture"
        Me.mnu_setup_placement_fixture.Size = New System.Drawing.Size(168, 22)
        Me.mnu_setup_placement_fixture.Text = "Fixture ..."
        '
        'mnu_setup_placement_alignface
        '
        Me.mnu_setup_placement_alignface.Name = "mnu_setup_placement_alignface"
        Me.mnu_setup_placement_alignface.Size = New System.Drawing.Size(168, 22)
        Me.mnu_setup_placement_alignface.Text = "Align by faces ..."
        '
        'mnu_setup_placement_aligndatum
        '
        Me.mnu_setup_placement_aligndatum.Name = "mnu_setup_placement_aligndatum"
        Me.mnu_setup_placement_aligndatum.Size = New System.Drawing.Size(168, 22)
        Me.mnu_setup_placement_aligndatum.Text = "Align by datum ..."
        '
        'mnu_setup_startpoint
        '
        Me.mnu_setup_startpoint.Name = "mnu_setup_startpoint"
        Me.mnu_setup_startpoint.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_startpoint.Text = "Machining Start Point ..."
        '
        'mnu_setup_wpprops
        '
        Me.mnu_setup_wpprops.Name = "mnu_setup_wpprops"
        Me.mnu_setup_wpprops.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_wpprops.Text = "Workpiece Properties ..."
        '
        'mnu_setup_sheet
        '
        Me.mnu_setup_sheet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_setup_sheet_show, Me.mnu_setup_sheet_save})
        Me.mnu_setup_sheet.Name = "mnu_setup_sheet"
        Me.mnu_setup_sheet.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_sheet.Text = "Setup Sheet"
        '
        'mnu_setup_sheet_show
        '
        Me.mnu_setup_sheet_show.Name = "mnu_setup_sheet_show"
        Me.mnu_setup_sheet_show.Size = New System.Drawing.Size(110, 22)
        Me.mnu_setup_sheet_show.Text = "Show"
        '
        'mnu_setup_sheet_save
        '
        Me.mnu_setup_sheet_save.Name = "mnu_setup_sheet_save"
        Me.mnu_setup_sheet_save.Size = New System.Drawing.Size(110, 22)
        Me.mnu_setup_sheet_save.Text = "Save ..."
        '
        'mnu_setup_params
        '
        Me.mnu_setup_params.Name = "mnu_setup_params"
        Me.mnu_setup_params.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_params.Text = "Machine Parameters ..."
        '
        'mnu_setup_toolcust
        '
        Me.mnu_setup_toolcust.Name = "mnu_setup_toolcust"
        Me.mnu_setup_toolcust.Size = New System.Drawing.Size(201, 22)
        Me.mnu_setup_toolcust.Text = "Custom Tool Settings ..."
        '
        'mnu_simulate
        '
        Me.mnu_simulate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_sim_start, Me.mnu_sim_forward, Me.mnu_sim_backward})
        Me.mnu_simulate.Name = "mnu_simulate"
        Me.mnu_simulate.Size = New System.Drawing.Size(65, 20)
        Me.mnu_simulate.Text = "Simulate"
        '
        'mnu_sim_start
        '
        Me.mnu_sim_start.Name = "mnu_sim_start"
        Me.mnu_sim_start.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.mnu_sim_start.Size = New System.Drawing.Size(205, 22)
        Me.mnu_sim_start.Text = "Start/Stop"
        '
        'mnu_sim_forward
        '
        Me.mnu_sim_forward.Name = "mnu_sim_forward"
        Me.mnu_sim_forward.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.mnu_sim_forward.Size = New System.Drawing.Size(205, 22)
        Me.mnu_sim_forward.Text = "Step Forward"
        '
        'mnu_sim_backward
        '
        Me.mnu_sim_backward.Name = "mnu_sim_backward"
        Me.mnu_sim_backward.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.mnu_sim_backward.Size = New System.Drawing.Size(205, 22)
        Me.mnu_sim_backward.Text = "Step Backward"
        '
        'mnu_tol
        '
        Me.mnu_tol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_tol_mkdatum, Me.mnu_tol_mktol, Me.mnu_tol_mktex, Me.mnu_reset_tols, Me.mnu_reset_toolprop, Me.mnu_tol_apply_advice})
        Me.mnu_tol.Name = "mnu_tol"
        Me.mnu_tol.Size = New System.Drawing.Size(76, 20)
        Me.mnu_tol.Text = "Tolerances"
        '
        'mnu_tol_mkdatum
        '
        Me.mnu_tol_mkdatum.Name = "mnu_tol_mkdatum"
        Me.mnu_tol_mkdatum.Size = New System.Drawing.Size(204, 22)
        Me.mnu_tol_mkdatum.Text = "Define Datum ..."
        '
        'mnu_tol_mktol
        '
        Me.mnu_tol_mktol.Name = "mnu_tol_mktol"
        Me.mnu_tol_mktol.Size = New System.Drawing.Size(204, 22)
        Me.mnu_tol_mktol.Text = "Define Tolerance ..."
        '
        'mnu_tol_mktex
        '
        Me.mnu_tol_mktex.Name = "mnu_tol_mktex"
        Me.mnu_tol_mktex.Size = New System.Drawing.Size(204, 22)
        Me.mnu_tol_mktex.Text = "Define Surface Texture ..."
        '
        'mnu_reset_tols
        '
        Me.mnu_reset_tols.Name = "mnu_reset_tols"
        Me.mnu_reset_tols.Size = New System.Drawing.Size(204, 22)
        Me.mnu_reset_tols.Text = "Reset Tolerances"
        '
        'mnu_reset_toolprop
        '
        Me.mnu_reset_toolprop.Name = "mnu_reset_toolprop"
        Me.mnu_reset_toolprop.Size = New System.Drawing.Size(204, 22)
        Me.mnu_reset_toolprop.Text = "Reset Tool Properties"
        '
        'mnu_tol_apply_advice
        '
        Me.mnu_tol_apply_advice.Name = "mnu_tol_apply_advice"
        Me.mnu_tol_apply_advice.Size = New System.Drawing.Size(204, 22)
        Me.mnu_tol_apply_advice.Text = "Apply All Tool Advice"
        '
        'mnu_probe
        '
        Me.mnu_probe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_probe_clear_results, Me.mnu_probe_create, Me.ToolStripSeparator10, Me.mnu_probe_unit, Me.mnu_probe_export_initial, Me.mnu_probe_import_result, Me.mnu_probe_export_result})
        Me.mnu_probe.Name = "mnu_probe"
        Me.mnu_probe.Size = New System.Drawing.Size(61, 20)
        Me.mnu_probe.Text = "Probing"
        '
        'mnu_probe_clear_results
        '
        Me.mnu_probe_clear_results.Name = "mnu_probe_clear_results"
        Me.mnu_probe_clear_results.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_clear_results.Text = "Clear Probe Results"
        '
        'mnu_probe_create
        '
        Me.mnu_probe_create.Name = "mnu_probe_create"
        Me.mnu_probe_create.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_create.Text = "Create Probe Plan for Surface"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(225, 6)
        '
        'mnu_probe_unit
        '
        Me.mnu_probe_unit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_probe_unit_asis, Me.mnu_probe_unit_mm, Me.mnu_probe_unit_inch})
        Me.mnu_probe_unit.Name = "mnu_probe_unit"
        Me.mnu_probe_unit.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_unit.Text = "Probe Units"
        '
        'mnu_probe_unit_asis
        '
        Me.mnu_probe_unit_asis.Name = "mnu_probe_unit_asis"
        Me.mnu_probe_unit_asis.Size = New System.Drawing.Size(128, 22)
        Me.mnu_probe_unit_asis.Text = "As Is"
        '
        'mnu_probe_unit_mm
        '
        Me.mnu_probe_unit_mm.Name = "mnu_probe_unit_mm"
        Me.mnu_probe_unit_mm.Size = New System.Drawing.Size(128, 22)
        Me.mnu_probe_unit_mm.Text = "Millimeter"
        '
        'mnu_probe_unit_inch
        '
        Me.mnu_probe_unit_inch.Name = "mnu_probe_unit_inch"
        Me.mnu_probe_unit_inch.Size = New System.Drawing.Size(128, 22)
        Me.mnu_probe_unit_inch.Text = "Inch"
        '
        'mnu_probe_export_initial
        '
        Me.mnu_probe_export_initial.Name = "mnu_probe_export_initial"
        Me.mnu_probe_export_initial.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_export_initial.Text = "Export Initial Data ..."
        '
        'mnu_probe_import_result
        '
        Me.mnu_probe_import_result.Name = "mnu_probe_import_result"
        Me.mnu_probe_import_result.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_import_result.Text = "Import Result Data ..."
        '
        'mnu_probe_export_result
        '
        Me.mnu_probe_export_result.Name = "mnu_probe_export_result"
        Me.mnu_probe_export_result.Size = New System.Drawing.Size(228, 22)
        Me.mnu_probe_export_result.Text = "Export Result Data ..."
        '
        'mnu_help
        '
        Me.mnu_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_help_about, Me.mnu_help_free, Me.mnu_help_history, Me.mnu_help_manuals, Me.mnu_help_latest, Me.mnu_help_sti})
        Me.mnu_help.Name = "mnu_help"
        Me.mnu_help.Size = New System.Drawing.Size(44, 20)
        Me.mnu_help.Text = "&Help"
        '
        'mnu_help_about
        '
        Me.mnu_help_about.Name = "mnu_help_about"
        Me.mnu_help_about.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_about.Text = "&About STEP-NC Machine ..."
        '
        'mnu_help_free
        '
        Me.mnu_help_free.Name = "mnu_help_free"
        Me.mnu_help_free.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_free.Text = "About Free Version"
        '
        'mnu_help_history
        '
        Me.mnu_help_history.Image = My.Resources.Resources.ManualsNew
        Me.mnu_help_history.Name = "mnu_help_history"
        Me.mnu_help_history.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_history.Text = "Change History"
        '
        'mnu_help_manuals
        '
        Me.mnu_help_manuals.Image = My.Resources.Resources.Manuals
        Me.mnu_help_manuals.Name = "mnu_help_manuals"
        Me.mnu_help_manuals.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_manuals.Text = "Online Manuals"
        '
        'mnu_help_latest
        '
        Me.mnu_help_latest.Image = My.Resources.Resources.drabetro
        Me.mnu_help_latest.Name = "mnu_help_latest"
        Me.mnu_help_latest.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_latest.Text = "Latest News and Updates"
        '
        'mnu_help_sti
        '
        Me.mnu_help_sti.Image = My.Resources.Resources.drabetro
        Me.mnu_help_sti.Name = "mnu_help_sti"
        Me.mnu_help_sti.Size = New System.Drawing.Size(219, 22)
        Me.mnu_help_sti.Text = "STEP Tools Website"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_new, Me.tb_open, Me.tb_save, Me.ToolStripSeparator1, Me.tb_zoomin, Me.tb_zoomout, Me.tb_zoomall, Me.tb_zoomtool, Me.ToolStripSeparator2, Me.tb_orbit, Me.tb_pan, Me.tb_pickbody, Me.tb_pickface, Me.tb_pickedge, Me.tb_movetool, Me.ToolStripSeparator3, Me.tb_viewmenu, Me.tb_motionmenu, Me.tb_view_collide, Me.tb_view_toolpos, Me.tb_view_feeds, Me.tb_view_csect, Me.tb_view_sim, Me.ToolStripSeparator7, Me.tb_help})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(761, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'tb_new
        '
        Me.tb_new.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_new.Image = CType(resources.GetObject("tb_new.Image"), System.Drawing.Image)
        Me.tb_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_new.Name = "tb_new"
        Me.tb_new.Size = New System.Drawing.Size(23, 22)
        Me.tb_new.Text = "&New"
        '
        'tb_open
        '
        Me.tb_open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_open.Image = CType(resources.GetObject("tb_open.Image"), System.Drawing.Image)
        Me.tb_open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_open.Name = "tb_open"
        Me.tb_open.Size = New System.Drawing.Size(23, 22)
        Me.tb_open.Text = "&Open"
        '
        'tb_save
        '
        Me.tb_save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_save.Image = CType(resources.GetObject("tb_save.Image"), System.Drawing.Image)
        Me.tb_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_save.Name = "tb_save"
        Me.tb_save.Size = New System.Drawing.Size(23, 22)
        Me.tb_save.Text = "&Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_zoomin
        '
        Me.tb_zoomin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_zoomin.Image = CType(resources.GetObject("tb_zoomin.Image"), System.Drawing.Image)
        Me.tb_zoomin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_zoomin.Name = "tb_zoomin"
        Me.tb_zoomin.Size = New System.Drawing.Size(23, 22)
        Me.tb_zoomin.Text = "Zoom In"
        '
        'tb_zoomout
        '
        Me.tb_zoomout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_zoomout.Image = CType(resources.GetObject("tb_zoomout.Image"), System.Drawing.Image)
        Me.tb_zoomout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_zoomout.Name = "tb_zoomout"
        Me.tb_zoomout.Size = New System.Drawing.Size(23, 22)
        Me.tb_zoomout.Text = "Zoom Out"
        '
        'tb_zoomall
        '
        Me.tb_zoomall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_zoomall.Image = CType(resources.GetObject("tb_zoomall.Image"), System.Drawing.Image)
        Me.tb_zoomall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_zoomall.Name = "tb_zoomall"
        Me.tb_zoomall.Size = New System.Drawing.Size(23, 22)
        Me.tb_zoomall.Text = "Zoom to Fit"
        '
        'tb_zoomtool
        '
        Me.tb_zoomtool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_zoomtool.Image = CType(resources.GetObject("tb_zoomtool.Image"), System.Drawing.Image)
        Me.tb_zoomtool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_zoomtool.Name = "tb_zoomtool"
        Me.tb_zoomtool.Size = New System.Drawing.Size(23, 22)
        Me.tb_zoomtool.Text = "Center View on Tool"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tb_orbit
        '
        Me.tb_orbit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_orbit.Image = CType(resources.GetObject("tb_orbit.Image"), System.Drawing.Image)
        Me.tb_orbit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_orbit.Name = "tb_orbit"
        Me.tb_orbit.Size = New System.Drawing.Size(23, 22)
        Me.tb_orbit.Text = "Rotate View"
        '
        'tb_pan
        '
        Me.tb_pan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pan.Image = CType(resources.GetObject("tb_pan.Image"), System.Drawing.Image)
        Me.tb_pan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pan.Name = "tb_pan"
        Me.tb_pan.Size = New System.Drawing.Size(23, 22)
        Me.tb_pan.Text = "Pan View"
        '
        'tb_pickbody
        '
        Me.tb_pickbody.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pickbody.Image = CType(resources.GetObject("tb_pickbody.Image"), System.Drawing.Image)
        Me.tb_pickbody.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pickbody.Name = "tb_pickbody"
        Me.tb_pickbody.Size = New System.Drawing.Size(23, 22)
        Me.tb_pickbody.Text = "Select Solid"
        '
        'tb_pickface
        '
        Me.tb_pickface.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pickface.Image = CType(resources.GetObject("tb_pickface.Image"), System.Drawing.Image)
        Me.tb_pickface.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pickface.Name = "tb_pickface"
        Me.tb_pickface.Size = New System.Drawing.Size(23, 22)
        Me.tb_pickface.Text = "Select Face"
        '
        'tb_pickedge
        '
        Me.tb_pickedge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_pickedge.Image = CType(resources.GetObject("tb_pickedge.Image"), System.Drawing.Image)
        Me.tb_pickedge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_pickedge.Name = "tb_pickedge"
        Me.tb_pickedge.Size = New System.Drawing.Size(23, 22)
        Me.tb_pickedge.Text = "Select Edge"
        '
        'tb_movetool
        '
        Me.tb_movetool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_movetool.Image = CType(resources.GetObject("tb_movetool.Image"), System.Drawing.Image)
        Me.tb_movetool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_movetool.Name = "tb_movetool"
        Me.tb_movetool.Size = New System.Drawing.Size(23, 22)
        Me.tb_movetool.Text = "Move Tool Position"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tb_viewmenu
        '
        Me.tb_viewmenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_view_iso, Me.tb_view_front, Me.tb_view_back, Me.tb_view_right, Me.tb_view_left, Me.tb_view_top, Me.tb_view_bottom, Me.ToolStripSeparator5, Me.tb_view_ortho, Me.tb_view_perspect})
        Me.tb_viewmenu.Image = My.Resources.Resources.ViewAny
        Me.tb_viewmenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_viewmenu.Name = "tb_viewmenu"
        Me.tb_viewmenu.Size = New System.Drawing.Size(66, 22)
        Me.tb_viewmenu.Text = "Views"
        '
        'tb_view_iso
        '
        Me.tb_view_iso.Image = My.Resources.Resources.ViewIso
        Me.tb_view_iso.Name = "tb_view_iso"
        Me.tb_view_iso.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_iso.Tag = "ISO"
        Me.tb_view_iso.Text = "Isometric"
        '
        'tb_view_front
        '
        Me.tb_view_front.Image = My.Resources.Resources.ViewFront
        Me.tb_view_front.Name = "tb_view_front"
        Me.tb_view_front.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_front.Tag = "FRONT"
        Me.tb_view_front.Text = "Front View (+X)"
        '
        'tb_view_back
        '
        Me.tb_view_back.Image = My.Resources.Resources.ViewBack
        Me.tb_view_back.Name = "tb_view_back"
        Me.tb_view_back.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_back.Tag = "BACK"
        Me.tb_view_back.Text = "Back View (-X)"
        '
        'tb_view_right
        '
        Me.tb_view_right.Image = My.Resources.Resources.ViewRight
        Me.tb_view_right.Name = "tb_view_right"
        Me.tb_view_right.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_right.Tag = "RIGHT"
        Me.tb_view_right.Text = "Right View (+Y)"
        '
        'tb_view_left
        '
        Me.tb_view_left.Image = My.Resources.Resources.ViewLeft
        Me.tb_view_left.Name = "tb_view_left"
        Me.tb_view_left.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_left.Tag = "LEFT"
        Me.tb_view_left.Text = "Left View (-Y)"
        '
        'tb_view_top
        '
        Me.tb_view_top.Image = My.Resources.Resources.ViewTop
        Me.tb_view_top.Name = "tb_view_top"
        Me.tb_view_top.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_top.Tag = "TOP"
        Me.tb_view_top.Text = "Top View (+Z)"
        '
        'tb_view_bottom
        '
        Me.tb_view_bottom.Image = My.Resources.Resources.ViewBottom
        Me.tb_view_bottom.Name = "tb_view_bottom"
        Me.tb_view_bottom.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_bottom.Tag = "BOTTOM"
        Me.tb_view_bottom.Text = "Bottom View (-Z)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        '
        'tb_view_ortho
        '
        Me.tb_view_ortho.Image = My.Resources.Resources.ViewAny
        Me.tb_view_ortho.Name = "tb_view_ortho"
        Me.tb_view_ortho.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_ortho.Text = "Orthographic"
        '
        'tb_view_perspect
        '
        Me.tb_view_perspect.Image = My.Resources.Resources.ViewPerspective
        Me.tb_view_perspect.Name = "tb_view_perspect"
        Me.tb_view_perspect.Size = New System.Drawing.Size(165, 22)
        Me.tb_view_perspect.Text = "Perspective"
        '
        'tb_motionmenu
        '
        Me.tb_motionmenu.Image = My.Resources.Resources.Motion
        Me.tb_motionmenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_motionmenu.Name = "tb_motionmenu"
        Me.tb_motionmenu.Size = New System.Drawing.Size(75, 22)
        Me.tb_motionmenu.Text = "Motion"
        '
        'tb_view_collide
        '
        Me.tb_view_collide.Image = My.Resources.Resources.Collision
        Me.tb_view_collide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_view_collide.Name = "tb_view_collide"
        Me.tb_view_collide.Size = New System.Drawing.Size(73, 22)
        Me.tb_view_collide.Text = "Collision"
        Me.tb_view_collide.ToolTipText = "Collision Checking for Machine Simulation"
        '
        'tb_view_toolpos
        '
        Me.tb_view_toolpos.Image = My.Resources.Resources.ToolPane
        Me.tb_view_toolpos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_view_toolpos.Name = "tb_view_toolpos"
        Me.tb_view_toolpos.Size = New System.Drawing.Size(70, 22)
        Me.tb_view_toolpos.Text = "Position"
        Me.tb_view_toolpos.ToolTipText = "Show Tool Position Window"
        '
        'tb_view_feeds
        '
        Me.tb_view_feeds.Image = My.Resources.Resources.PaneFeeds
        Me.tb_view_feeds.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_view_feeds.Name = "tb_view_feeds"
        Me.tb_view_feeds.Size = New System.Drawing.Size(57, 22)
        Me.tb_view_feeds.Text = "Feeds"
        Me.tb_view_feeds.ToolTipText = "Show Feed/Speed Window"
        '
        'tb_view_csect
        '
        Me.tb_view_csect.Image = My.Resources.Resources.CSectPane
        Me.tb_view_csect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_view_csect.Name = "tb_view_csect"
        Me.tb_view_csect.Size = New System.Drawing.Size(98, 22)
        Me.tb_view_csect.Text = "Cross Section"
        Me.tb_view_csect.ToolTipText = "Show Toolpath Cross Section Window"
        '
        'tb_view_sim
        '
        Me.tb_view_sim.Image = My.Resources.Resources.ShowSim
        Me.tb_view_sim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_view_sim.Name = "tb_view_sim"
        Me.tb_view_sim.Size = New System.Drawing.Size(84, 22)
        Me.tb_view_sim.Text = "Simulation"
        Me.tb_view_sim.ToolTipText = "Show Simulation"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tb_help
        '
        Me.tb_help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_help.Image = CType(resources.GetObject("tb_help.Image"), System.Drawing.Image)
        Me.tb_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_help.Name = "tb_help"
        Me.tb_help.Size = New System.Drawing.Size(23, 22)
        Me.tb_help.Text = "He&lp"
        Me.tb_help.ToolTipText = "About STEP-NC Machine"
        '
        'NavStrip
        '
        Me.NavStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.NavStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.nav_back, Me.nav_designs, Me.nav_fwd, Me.nav_text, Me.nav_go})
        Me.NavStrip.Location = New System.Drawing.Point(0, 49)
        Me.NavStrip.Name = "NavStrip"
        Me.NavStrip.Size = New System.Drawing.Size(764, 25)
        Me.NavStrip.Stretch = True
        Me.NavStrip.TabIndex = 2
        '
        'nav_back
        '
        Me.nav_back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.nav_back.Image = CType(resources.GetObject("nav_back.Image"), System.Drawing.Image)
        Me.nav_back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.nav_back.Name = "nav_back"
        Me.nav_back.Size = New System.Drawing.Size(47, 22)
        Me.nav_back.Text = "< Back"
        '
        'nav_designs
        '
        Me.nav_designs.Image = My.Resources.Resources.icon_project
        Me.nav_designs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.nav_designs.Name = "nav_designs"
        Me.nav_designs.Size = New System.Drawing.Size(91, 22)
        Me.nav_designs.Text = "Open Files"
        '
        'nav_fwd
        '
        Me.nav_fwd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.nav_fwd.Image = CType(resources.GetObject("nav_fwd.Image"), System.Drawing.Image)
        Me.nav_fwd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.nav_fwd.Name = "nav_fwd"
        Me.nav_fwd.Size = New System.Drawing.Size(65, 22)
        Me.nav_fwd.Text = "Forward >"
        '
        'nav_text
        '
        Me.nav_text.Name = "nav_text"
        Me.nav_text.Size = New System.Drawing.Size(495, 25)
        Me.nav_text.Text = "Go to STRL"
        '
        'nav_go
        '
        Me.nav_go.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.nav_go.Image = My.Resources.Resources.GoURL
        Me.nav_go.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.nav_go.Name = "nav_go"
        Me.nav_go.Size = New System.Drawing.Size(23, 22)
        Me.nav_go.Text = "ToolStripButton1"
        Me.nav_go.ToolTipText = "Go to STRL/URL"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 504)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "STEP-NC Machine"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.tb_statusbar.ResumeLayout(False)
        Me.tb_statusbar.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.NavStrip.ResumeLayout(False)
        Me.NavStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

Option Strict On
Option Explicit On
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Global Declarations"


#End Region

#Region "Form"

    ''' <summary>
    ''' The recent-files menu is built from the stored list before anything else, and the control
    ''' gets the status label before Initialize so it has a place to report during start-up. The
    ''' free notice is shown modally only when its own setting asks for it.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MruMenu = New MRU.MruStripMenu(mnu_mru_files, AddressOf MruFile_Click)
        MruMenu.LoadFromRegistry(UserSettings.KeyName("Recent Files"))
        ctlExplore.StatusLabel = status
        ctlExplore.Initialize()
        If My.Forms.DlgFreeNotice.ShowAtStartup() Then My.Forms.DlgFreeNotice.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Only a Cancel answer to the save prompt stops the close. On any other answer the
    ''' recent-files list is written back; a cancelled close leaves the stored list as it was.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ctlExplore.PromptToSaveChanges() = MsgBoxResult.Cancel Then
            e.Cancel = True
        Else
            MruMenu.SaveToRegistry(UserSettings.KeyName("Recent Files"))
        End If
    End Sub

#End Region

#Region "Status, Title and Palettes"

    ''' <summary>
    ''' An empty string clears the label, which is how the long-running handlers below end their
    ''' status messages.
    ''' </summary>
    Public Sub DoStatus(ByVal strmsg As String)
        status.Text = strmsg
        ' Repainted at once so the message is seen during long synchronous work.
        tb_statusbar.Refresh()
    End Sub

    Public Sub DoTitle(ByVal strName As String)
        ' The title is the given name followed by the application title, so "bracket" becomes
        ' "bracket - " plus the title.
        Me.Text = strName & " - " & My.Application.Info.Title
    End Sub

    ''' <summary>
    ''' Called when a palette closes, so the toolbar buttons repaint their checked state.
    ''' </summary>
    Public Sub RefreshToolbar()
        ToolStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Gives a usable position palette to any caller, building a new one when none exists yet or
    ''' the last one was closed and disposed. TogglePalette works on the same field, so both see one
    ''' instance.
    ''' </summary>
    Public ReadOnly Property PositionPalette() As PalPosition
        Get
            If oPosition Is Nothing OrElse oPosition.IsDisposed Then oPosition = New PalPosition
            Return oPosition
        End Get
    End Property

#End Region


#Region "File Menu"

    ''' <summary>
    ''' Starts as Nothing and is made by TogglePalette the first time the contact button is used,
    ''' like the other palette fields.
    ''' </summary>
    Private oContact As PalContact

    Private Sub New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_new.Click, tb_new.Click
        ' A new project takes its title from the data's file name as it stands, while the open and
        ' save paths below strip the directory and extension.
        ctlExplore.NewProject()
        Me.DoTitle(ctlExplore.Data.strFileName)
    End Sub

    Private Sub Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_open.Click, tb_open.Click
        ' ConfigOpen sets the dialog up again each time because dlgOpen is shared with the import
        ' handlers, which leave their own titles and filters on it.
        Utilities.ConfigOpen(dlgOpen, "stepnc")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            OpenFile(dlgOpen.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Opens a design and puts it first in Recent Files.
    ''' </summary>
    Public Sub OpenFile(ByVal strFile As String)
        ' The control opens the file first; then the path goes to the top of Recent Files and the
        ' title is taken from the data's file name, not from strFile.
        ctlExplore.OpenAsSTEPNC(strFile)
        MruMenu.AddFile(strFile)
        Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
    End Sub

    ''' <summary>
    ''' Callback from the recent-files menu. Only the path is used; the item number is ignored.
    ''' </summary>
    Private Sub MruFile_Click(ByVal number As Integer, ByVal filename As String)
        OpenFile(filename)
    End Sub

    Private Sub Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        ctlExplore.OpenRefresh()
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_save.Click, tb_save.Click
        ' Without loaded data there is nothing to save, so the command does nothing and shows no
        ' message.
        If Not ctlExplore.HasData Then Exit Sub
        ' A project that was never saved has no file yet, so it is saved under a new name.
        If ctlExplore.Data.IsNewProject() Then
            SaveAs_Click(sender, e)
        Else
            ctlExplore.Save()
        End If
    End Sub

    Private Sub SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_saveas.Click
        If Not ctlExplore.HasData Then Exit Sub
        Utilities.ConfigSave(dlgSave, "stepnc")
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ' The chosen name is used for the save, added to Recent Files and shown as the title,
            ' so later plain saves go to it.
            ctlExplore.SaveAs(dlgSave.FileName)
            MruMenu.AddFile(dlgSave.FileName)
            Me.DoTitle(Path.GetFileNameWithoutExtension(dlgSave.FileName))
        End If
    End Sub

    ''' <summary>
    ''' Writes a copy that carries the current position as STRL. Unlike SaveAs it leaves the title
    ''' and Recent Files as they are.
    ''' </summary>
    Private Sub SaveSTRL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_savestrl.Click
        If Not ctlExplore.HasData Then Exit Sub
        Utilities.ConfigSave(dlgSave, "stepnc", "Save with Position as STRL")
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.SaveSTRL(dlgSave.FileName)
        End If
    End Sub

    Private Sub CopySTRL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_copystrl.Click
        Dim strl As String = ctlExplore.STRLCaptureAsText()
        ' Clipboard.SetText does not take an empty string, so an empty capture leaves the
        ' clipboard untouched.
        If strl <> "" Then Clipboard.SetText(strl)
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_file_exit.Click
        Me.Close()
    End Sub

#End Region

#Region "Export Menu"

    ''' <summary>
    ''' Runs each time the menu opens, so every item, submenus included, is enabled exactly when
    ''' data is loaded at that moment.
    ''' </summary>
    Private Sub mnu_export_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export.DropDownOpening
        Dim haveData As Boolean = ctlExplore.HasData
        For Each i As ToolStripItem In mnu_export.DropDownItems
            i.Enabled = haveData
        Next
    End Sub

    ''' <summary>
    ''' The three geometry items and the tool item follow whether that kind of object exists; the
    ''' remaining four need only loaded data.
    ''' </summary>
    Private Sub mnu_export_other_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_other.DropDownOpening
        Dim haveData As Boolean = ctlExplore.HasData
        mnu_export_workpiece.Enabled = ctlExplore.HasWorkpiece()
        mnu_export_rawpiece.Enabled = ctlExplore.HasRawpiece()
        mnu_export_fixture.Enabled = ctlExplore.HasFixture()
        mnu_export_tool.Enabled = ctlExplore.HasTool()
        mnu_export_toolstatus.Enabled = haveData
        mnu_export_iso13399.Enabled = haveData
        mnu_export_using_script.Enabled = haveData
        mnu_export_ap238cc1.Enabled = haveData
    End Sub

    Private Sub ExportCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_code_fanuc.Click, mnu_code_siemens.Click, mnu_code_siemens810.Click, mnu_code_siemens_traori.Click, mnu_code_okuma.Click, mnu_code_mdsi.Click, mnu_code_haas.Click, mnu_code_esab.Click, mnu_code_dmis.Click, mnu_code_dmis_manual.Click, mnu_code_heidenhain_ac.Click, mnu_code_heidenhain_bc.Click, mnu_code_apt.Click, mnu_code_custom.Click
        If Not ctlExplore.HasData Then Exit Sub
        ' The item name gives the style: mnu_code_siemens810 exports "siemens-810"; the custom
        ' style is the empty one, which the dialog asks for.
        Dim style As String = CType(sender, ToolStripItem).Name.Substring("mnu_code_".Length).Replace("_", "-")
        ' The name-to-style rule has one exception: siemens810 has no underscore to turn into a
        ' hyphen, so it is set here. Other names follow the rule, e.g. mnu_code_dmis_manual gives
        ' "dmis-manual".
        If style = "siemens810" Then style = "siemens-810"
        If style = "custom" Then style = ""
        ' The empty custom style is passed on like any other; the control's ExportCode is what
        ' handles it.
        ctlExplore.ExportCode(style)
    End Sub

    Private Sub ExportWorkpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_workpiece.Click
        ' Each geometry export hands ExportWorkpiece the id of that piece of the main workplan,
        ' with its own dialog title.
        ExportWorkpiece(ctlExplore.Data.oFind.GetWorkpieceToBeOfMain(), "Save Workpiece as STEP File")
    End Sub

    Private Sub ExportRawpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_rawpiece.Click
        ExportWorkpiece(ctlExplore.Data.oFind.GetWorkpieceAsIsOfMain(), "Save Rawpiece as STEP File")
    End Sub

    Private Sub ExportFixture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_fixture.Click
        ExportWorkpiece(ctlExplore.Data.oFind.GetWorkpieceFixtureOfMain(), "Save Fixture as STEP File")
    End Sub

    ''' <summary>
    ''' An id of 0 means the piece is absent, so no dialog appears. Otherwise the save dialog starts
    ''' with the workpiece's own name as the file name.
    ''' </summary>
    Private Sub ExportWorkpiece(ByVal nWP As Integer, ByVal title As String)
        If nWP = 0 Then Exit Sub
        Utilities.ConfigSave(dlgSave, "step", title)
        dlgSave.FileName = ctlExplore.Data.oFind.GetWorkpieceName(nWP)
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.Data.oApt.ExportWorkpiece(nWP, dlgSave.FileName)
        End If
    End Sub

    Private Sub ExportTool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_tool.Click
        ' Tool export is left wholly to the control, including any choice of file.
        ctlExplore.ExportTool()
    End Sub

    Private Sub ExportToolStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_toolstatus.Click
        ' Title and filter are set directly rather than through ConfigSave; dlgSave is shared, so
        ' whatever else the last handler set on it stays.
        dlgSave.Title = "Export Tool Status As"
        dlgSave.Filter = "XML Files (*.xml)|*.xml|All Files (*.*)|*.*"
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.Data.oTol.ExportToolStatus(dlgSave.FileName)
        End If
    End Sub

    Private Sub Export13399_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_iso13399.Click
        Dim dlgBrowse As New FolderBrowserDialog
        dlgBrowse.Description = "Select Directory for the Tool Data"
        ' The browser starts at strISO13399Dir, the directory the ISO 13399 import stores on the
        ' data.
        dlgBrowse.SelectedPath = ctlExplore.Data.strISO13399Dir
        If dlgBrowse.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.Data.oApt.SaveISO13399Data(dlgBrowse.SelectedPath)
        End If
    End Sub

    Private Sub ExportScript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_using_script.Click
        dlgSave.Title = "Save Creation Script As"
        dlgSave.Filter = "Script Files (*.xml)|*.xml|All Files (*.*)|*.*"
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ' The script names the design file and the directory its parts are written to.
            ctlExplore.Data.oTol.ExportConfiguration(dlgSave.FileName, ctlExplore.Data.strFileName, Path.GetDirectoryName(dlgSave.FileName))
        End If
    End Sub

    Private Sub ExportCC1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_export_ap238cc1.Click
        Utilities.ConfigSave(dlgSave, "stepnc", "Export AP238 CC1 As")
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.Data.oApt.ExportAP238CC1(dlgSave.FileName)
        End If
    End Sub

#End Region

#Region "View Menu"

    Private Sub ZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_zoomin.Click, tb_zoomin.Click
        ' Zoom in and out use factors 2 and 0.5.
        ctlExplore.Zoom(2)
    End Sub

    Private Sub ZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_zoomout.Click, tb_zoomout.Click
        ctlExplore.Zoom(0.5)
    End Sub

    Private Sub ZoomAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_zoomall.Click, tb_zoomall.Click
        ' ZoomAll and ZoomTool are left to the control.
        ctlExplore.ZoomAll()
    End Sub

    Private Sub ZoomTool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_zoomtool.Click, tb_zoomtool.Click
        ctlExplore.ZoomTool()
    End Sub

    Private Sub ViewMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_orbit.Click, tb_pan.Click, tb_pickbody.Click, tb_pickface.Click, tb_pickedge.Click, tb_movetool.Click
        ' The sender is compared by identity with each of the six buttons, and at most one test
        ' matches. The checked marks are not set here; ctlExplore_ViewModeChanged does that once
        ' the mode actually changes.
        If sender Is tb_orbit Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
        If sender Is tb_pan Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_PAN
        If sender Is tb_pickbody Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_PICK_SHAPE
        If sender Is tb_pickface Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        If sender Is tb_pickedge Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_PICK_EDGE
        If sender Is tb_movetool Then ctlExplore.ViewMode = CtlSTEPNCExplore.VIEW_MOVE_TOOL
    End Sub

    Private Sub ctlExplore_ViewModeChanged(ByVal sender As Object) Handles ctlExplore.ViewModeChanged
        ' Runs for every mode change from any source, dialogs such as DlgMakeProbe included, so
        ' the buttons always show the control's mode; a mode outside these six leaves all of them
        ' unchecked.
        Dim nMode As Integer = ctlExplore.ViewMode
        tb_orbit.Checked = (nMode = CtlSTEPNCExplore.VIEW_ROTATE)
        tb_pan.Checked = (nMode = CtlSTEPNCExplore.VIEW_PAN)
        tb_pickbody.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_SHAPE)
        tb_pickface.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_FACE)
        tb_pickedge.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_EDGE)
        tb_movetool.Checked = (nMode = CtlSTEPNCExplore.VIEW_MOVE_TOOL)
    End Sub

    Private Sub ViewToolbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_toolbar.Click
        ' The click only flips visibility. The checkmark is drawn by the matching Paint handler,
        ' which reads the real state on each repaint instead of storing it.
        ToolStrip1.Visible = Not ToolStrip1.Visible
    End Sub

    Private Sub ViewToolbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_toolbar.Paint
        ' Each Paint handler in this menu recomputes its checkmark from the current state, so the
        ' marks stay right whatever changed that state.
        Utilities.CheckToolStripObject(sender, ToolStrip1.Visible)
    End Sub

    Private Sub ViewFileToolbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_filetb.Click
        NavStrip.Visible = Not NavStrip.Visible
    End Sub

    Private Sub ViewFileToolbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_filetb.Paint
        Utilities.CheckToolStripObject(sender, NavStrip.Visible)
    End Sub

    Private Sub ViewStatusbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_statusbar.Click
        tb_statusbar.Visible = Not tb_statusbar.Visible
    End Sub

    Private Sub ViewStatusbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_statusbar.Paint
        Utilities.CheckToolStripObject(sender, tb_statusbar.Visible)
    End Sub

    Private Sub ViewNCFuncs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_ncfuncs.Click
        ' Toggles the control's own flag; the Paint handler below reads it back for the checkmark.
        ctlExplore.ShowNCFuncs = Not ctlExplore.ShowNCFuncs
    End Sub

    Private Sub ViewNCFuncs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_ncfuncs.Paint
        Utilities.CheckToolStripObject(sender, ctlExplore.ShowNCFuncs)
    End Sub

    Private Sub ViewSim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_sim.Click, tb_view_sim.Click
        ' Menu item and toolbar button share both handlers, so they toggle and show the same
        ' simulation state.
        ctlExplore.ShowSimulation = Not ctlExplore.ShowSimulation
    End Sub

    Private Sub ViewSim_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_sim.Paint, tb_view_sim.Paint
        Utilities.CheckToolStripObject(sender, ctlExplore.ShowSimulation)
    End Sub

    ''' <summary>
    ''' Shows a palette, made anew once an earlier one was closed, or closes it when it shows.
    ''' </summary>
    Private Sub TogglePalette(Of T As {Palette, New})(ByRef pal As T)
        ' A palette that is shown is closed. One that is hidden but still alive is shown again as
        ' it is; only a missing or disposed one is rebuilt.
        If PaletteShown(pal) Then
            pal.ClosePalette()
        Else
            ' pal is ByRef, so a newly built palette replaces the caller's field and later clicks
            ' and Paint checks see it. The New constraint on T is what allows building it here.
            If pal Is Nothing OrElse pal.IsDisposed Then pal = New T
            pal.ShowPalette(ctlExplore)
        End If
    End Sub

    Private Shared Function PaletteShown(ByVal pal As Palette) As Boolean
        ' Nothing or a disposed palette reads as not shown; only a live, visible one counts.
        Return pal IsNot Nothing AndAlso Not pal.IsDisposed AndAlso pal.Visible
    End Function

    Private Sub ViewToolPos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_toolpos.Click, tb_view_toolpos.Click
        ' Each palette button passes its own field, so TogglePalette can rebuild that palette in
        ' place.
        TogglePalette(oPosition)
    End Sub

    Private Sub ViewToolPos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_toolpos.Paint, tb_view_toolpos.Paint
        Utilities.CheckToolStripObject(sender, PaletteShown(oPosition))
    End Sub

    Private Sub ViewFeeds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_feeds.Click, tb_view_feeds.Click
        TogglePalette(oFeeds)
    End Sub

    Private Sub ViewFeeds_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_feeds.Paint, tb_view_feeds.Paint
        Utilities.CheckToolStripObject(sender, PaletteShown(oFeeds))
    End Sub

    Private Sub ViewCrossSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_cross_section.Click, tb_view_csect.Click
        TogglePalette(oCSect)
    End Sub

    Private Sub ViewCrossSection_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_cross_section.Paint, tb_view_csect.Paint
        Utilities.CheckToolStripObject(sender, PaletteShown(oCSect))
    End Sub

    Private Sub ViewExecProps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_view_execprops.Click
        TogglePalette(oExecProps)
    End Sub

    Private Sub ViewExecProps_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_view_execprops.Paint
        Utilities.CheckToolStripObject(sender, PaletteShown(oExecProps))
    End Sub

    Private Sub ViewContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_view_collide.Click
        TogglePalette(oContact)
    End Sub

    Private Sub ViewContact_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tb_view_collide.Paint
        Utilities.CheckToolStripObject(sender, PaletteShown(oContact))
    End Sub

#End Region

#Region "Setup Menu"

    Private Sub DfltUnitInch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_dflt_unit_inch.Click
        ' The inch and millimeter items act as a radio pair: each click sets DfltUnit and each
        ' Paint checks its own item from it.
        ctlExplore.DfltUnit = CtlSTEPNCExplore.UNIT_INCH
    End Sub

    Private Sub DfltUnitInch_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_dflt_unit_inch.Paint
        Utilities.CheckToolStripObject(sender, ctlExplore.DfltUnit = CtlSTEPNCExplore.UNIT_INCH)
    End Sub

    Private Sub DfltUnitMM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_dflt_unit_mm.Click
        ctlExplore.DfltUnit = CtlSTEPNCExplore.UNIT_MM
    End Sub

    Private Sub DfltUnitMM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_dflt_unit_mm.Paint
        Utilities.CheckToolStripObject(sender, ctlExplore.DfltUnit = CtlSTEPNCExplore.UNIT_MM)
    End Sub

    Private Sub PlacementWorkpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_placement_workpiece.Click
        EditPlacement(DlgPlacement.GeomType.Workpiece)
    End Sub

    Private Sub PlacementRawpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_placement_rawpiece.Click
        EditPlacement(DlgPlacement.GeomType.Rawpiece)
    End Sub

    Private Sub PlacementFixture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_placement_fixture.Click
        EditPlacement(DlgPlacement.GeomType.Fixture)
    End Sub

    Private Sub EditPlacement(ByVal type As DlgPlacement.GeomType)
        ' A new placement dialog each time; the placement is committed and geometry views reloaded
        ' only on OK, and the dialog is disposed either way.
        Dim dlg As New DlgPlacement
        dlg.InitializePlacement(ctlExplore.Data, type)
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            dlg.CommitPlacement(ctlExplore.Data, type)
            ctlExplore.Data.NotifyGeometryReload(Me)
        End If
        dlg.Dispose()
    End Sub

    Private Sub PlacementWorkpiece_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_placement_workpiece.Paint
        ' These Paint handlers disable a placement item whose piece is absent, using the same
        ' tests as the export menu.
        mnu_setup_placement_workpiece.Enabled = ctlExplore.HasWorkpiece()
    End Sub

    Private Sub PlacementRawpiece_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_placement_rawpiece.Paint
        mnu_setup_placement_rawpiece.Enabled = ctlExplore.HasRawpiece()
    End Sub

    Private Sub PlacementFixture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_placement_fixture.Paint
        mnu_setup_placement_fixture.Enabled = ctlExplore.HasFixture()
    End Sub

    Private Sub AlignFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_placement_alignface.Click
        ' Modeless like Define Datum, so that faces picked in the view reach it.
        Dim dlg As New DlgAlignByFace
        ' When Initialize returns False the dialog is never shown and is disposed at once.
        If dlg.Initialize(ctlExplore) Then dlg.Show(Me) Else dlg.Dispose()
    End Sub

    Private Sub AlignDatum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_placement_aligndatum.Click
        Dim dlg As New DlgAlignByDatum
        ' Modal, so the dialog can be disposed right after it closes, whether or not Initialize
        ' succeeded.
        If dlg.Initialize(ctlExplore) Then dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub StartPoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_startpoint.Click
        ' Modal start point dialog, disposed after it closes; the Paint handler below disables the
        ' item without loaded data.
        Dim dlg As New DlgStartPoint
        dlg.Initialize(ctlExplore.Data)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub StartPoint_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_startpoint.Paint
        mnu_setup_startpoint.Enabled = ctlExplore.HasData
    End Sub

    Private Sub WorkpieceProps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_wpprops.Click
        Dim dlg As New DlgWorkpiece
        dlg.Initialize(ctlExplore.Data)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub WorkpieceProps_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_wpprops.Paint
        mnu_setup_wpprops.Enabled = ctlExplore.HasData
    End Sub

    Private Sub MachineParams_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_params.Click
        ' Unlike the items guarded in Paint, this command checks for data itself and returns
        ' without a message when none is loaded.
        If Not ctlExplore.HasData Then Exit Sub
        Dim dlg As New DlgMachineParams
        dlg.Initialize(ctlExplore.Data)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub ToolCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_toolcust.Click
        If Not ctlExplore.HasData Then Exit Sub
        Dim dlg As New DlgCustomTools
        dlg.Initialize(ctlExplore.Data)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub SetupSheetShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_sheet_show.Click
        ' The sheet is written to a fixed file in the temp directory, replaced on every show, and
        ' DlgTextView then reads it back from there.
        Dim str As String = Path.Combine(Path.GetTempPath(), "setup_sheet.txt")
        SetupSheet.WriteSetup(ctlExplore.Data.oFind, str)
        Dim dlg As New DlgTextView
        dlg.Text = "Setup Sheet"
        dlg.DisplayFile(str)
        dlg.ShowDialog(Me)
    End Sub

    Private Sub SetupSheetSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setup_sheet_save.Click
        ' The same writer as Show, sent to the chosen file instead of the temp file.
        Utilities.ConfigSave(dlgSave, "txt", "Save Setup Sheet As")
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Refresh()
            SetupSheet.WriteSetup(ctlExplore.Data.oFind, dlgSave.FileName)
        End If
    End Sub

    Private Sub SetupSheet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_setup_sheet_show.Paint, mnu_setup_sheet_save.Paint
        ' One Paint handler serves both sheet items, enabling whichever item raised it only when
        ' data is loaded.
        CType(sender, ToolStripItem).Enabled = ctlExplore.HasData
    End Sub

#End Region

#Region "Simulate Menu"

    Private Sub SimStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_sim_start.Click
        ' One item both starts and stops: it passes the opposite of whether the move simulation is
        ' running now.
        ctlExplore.DoMoveSim(Not ctlExplore.MoveSimRunning())
    End Sub

    Private Sub SimForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_sim_forward.Click
        ' Single steps forward and backward are left to the control.
        ctlExplore.MoveSimFwd()
    End Sub

    Private Sub SimBackward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_sim_backward.Click
        ctlExplore.MoveSimBkwd()
    End Sub

#End Region

#Region "Probing Menu State"

    Private Sub Probe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mnu_probe_create.Paint, mnu_probe_clear_results.Paint
        ' Only the create and clear-results items are grayed without data; the probing import and
        ' export items have no Paint handler here.
        CType(sender, ToolStripItem).Enabled = ctlExplore.HasData
    End Sub

#End Region

#Region "Import Menu"

    Private Sub mnu_import_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import.DropDownOpening
        'Enable items
        Dim haveData As Boolean = ctlExplore.HasData
        ' Geometry, script and APT or controller imports need loaded data. Tool import needs a
        ' tool, and the as-is, to-be and delta imports need an executable.
        mnu_import_workpiece.Enabled = haveData
        mnu_import_rawpiece.Enabled = haveData
        mnu_import_fixture.Enabled = haveData
        ' The import menu is reset on every opening, like the export menu, so the items track the
        ' data as it is then.
        mnu_import_tool.Enabled = ctlExplore.HasTool()
        mnu_import_asis.Enabled = ctlExplore.HasExec()
        mnu_import_tobe.Enabled = ctlExplore.HasExec()
        mnu_import_delta.Enabled = ctlExplore.HasExec()
        mnu_import_iso13399.Enabled = haveData
        mnu_import_using_script.Enabled = haveData
        mnu_import_catia.Enabled = haveData
        mnu_import_catia_plate.Enabled = haveData
        mnu_import_proe.Enabled = haveData
        mnu_import_ugs.Enabled = haveData
        mnu_import_max5.Enabled = haveData
        mnu_import_fanuc.Enabled = haveData
        mnu_import_haas.Enabled = haveData
        mnu_import_siemens.Enabled = haveData
    End Sub

    Private Sub ImportWorkpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_workpiece.Click
        ' ConfigOpen sets the shared dialog up for STEP files with this import's title; the three
        ' geometry imports differ only in the title and the control method called.
        Utilities.ConfigOpen(dlgOpen, "step", "Import Workpiece Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            ' Repaint the form after the dialog closes and before the import runs, so the area the
            ' dialog covered is not left stale during a long load.
            Refresh()
            ctlExplore.ImportWorkpiece(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportRawpiece_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_rawpiece.Click
        Utilities.ConfigOpen(dlgOpen, "step", "Import Rawpiece Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportRawpiece(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportFixture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_fixture.Click
        Utilities.ConfigOpen(dlgOpen, "step", "Import Fixture Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportFixture(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportOpFixture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_opfix.Click
        ' Same dialog title as the fixture import, but the file goes to ImportFixtureForExec
        ' rather than ImportFixture.
        Utilities.ConfigOpen(dlgOpen, "step", "Import Fixture Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportFixtureForExec(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportTool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_tool.Click
        ' As with tool export, the control handles tool import entirely.
        ctlExplore.ImportTool()
    End Sub

    Private Sub ImportAsIs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_asis.Click
        Utilities.ConfigOpen(dlgOpen, "step", "Import As-Is Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportAsIs(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportToBe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_tobe.Click
        Utilities.ConfigOpen(dlgOpen, "step", "Import To-Be Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportToBe(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportDelta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_delta.Click
        Utilities.ConfigOpen(dlgOpen, "step", "Import Delta Geometry")
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            Refresh()
            ctlExplore.ImportDelta(dlgOpen.FileName)
        End If
    End Sub

    Private Sub ImportCatia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_catia.Click

        ' dlgOpen is shared by all handlers, so each one sets its own title and filter before
        ' showing it.
        dlgOpen.Title = "Open CATIA APT-CL File"
        dlgOpen.Filter = "Catia APT-CL Files (*.clfile)|*.clfile|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ' The library reads the file directly, so the full reload notification afterwards is
            ' what brings the views up to date.
            ctlExplore.Data.oApt.ReadCatiaAPTclfile(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If

    End Sub

    Private Sub ImportCatiaPlate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_catia_plate.Click

        ' Same pattern as the import above: the library reads the chosen file, then a full reload
        ' brings the views up to date.
        dlgOpen.Title = "Open CATIA APT Plate File"
        dlgOpen.Filter = "Catia APT-CL Plate Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ReadCatiaAptPlateClfile(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If

    End Sub

    Private Sub ImportProe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_proe.Click
        ' Each toolpath import that follows sets its own title and filter on the shared dialog,
        ' reads through the library and then reloads all views.
        dlgOpen.Title = "Open ProEngineer APT-CL File"
        dlgOpen.Filter = "ProEngineer APT-CL Files (*.ncl)|*.ncl|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ReadProeAPTclfile(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

    Private Sub ImportUGS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_ugs.Click
        dlgOpen.Title = "Open UGS APT-CL File"
        dlgOpen.Filter = "UGS Files (*.cls)|*.cls|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ReadUgsAPTclfile(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

    Private Sub ImportFanuc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_fanuc.Click
        ' The filter lists two extensions, so files ending in either show in the dialog.
        dlgOpen.Title = "Open Fanuc NC File"
        dlgOpen.Filter = "Fanuc Files (*.fanuc;*.nc)|*.fanuc;*.nc|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ImportFanuc(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

    Private Sub ImportHaas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_haas.Click
        dlgOpen.Title = "Open Haas NC File"
        dlgOpen.Filter = "Haas Files (*.nc)|*.nc|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ImportHaas(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

    Private Sub ImportSiemens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_siemens.Click
        dlgOpen.Title = "Open Siemens NC File"
        dlgOpen.Filter = "Siemens Files (*.mpf;*.nc)|*.mpf;*.nc|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oApt.ImportSiemens(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

    Private Sub Import13399_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_iso13399.Click

        ' A new browser is made on each use; creating folders from it is turned off.
        Dim dlgBrowse As New FolderBrowserDialog
        dlgBrowse.Description = "Select Tool Database Directory"
        dlgBrowse.ShowNewFolderButton = False
        ' Starts from the last directory used; with no saved value the browser opens at its
        ' default.
        dlgBrowse.SelectedPath = UserSettings.QueryString("ISO 13399 Tool Data", "Database Path", "")

        If dlgBrowse.ShowDialog() = DialogResult.OK Then
            Me.Refresh()
            ' The status text stays up for the whole load. It is cleared only after the tool
            ' reload notification, and not at all if a step throws.
            DoStatus("Loading ISO 13399 data from " + dlgBrowse.SelectedPath)

            ' The path is saved and stored on the data before loading, so it is remembered even if
            ' the load fails.
            UserSettings.SaveString("ISO 13399 Tool Data", "Database Path", dlgBrowse.SelectedPath)
            ctlExplore.Data.strISO13399Dir = dlgBrowse.SelectedPath
            ctlExplore.Data.oApt.LoadISO13399Data(dlgBrowse.SelectedPath)
            ctlExplore.Data.oTol.ResetTool() 'force tool selection
            ' Tools are reloaded after the new database is in, with tool properties already reset
            ' just above.
            ctlExplore.Data.NotifyToolsReload(Me, True)
            DoStatus("")

        End If
    End Sub

    Private Sub ImportScript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_import_using_script.Click

        ' A script import can change the whole design, so a complete reload follows it.
        dlgOpen.Title = "Select Creation Script"
        dlgOpen.Filter = "Script Files (*.xml)|*.xml|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()
            ctlExplore.Data.oTol.ImportUsingConfiguration(dlgOpen.FileName)
            ctlExplore.Data.NotifyCompleteReload(Me, True, True)
        End If
    End Sub

#End Region

#Region "Tolerance Menu"

    Private Sub MakeTol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_tol_mktol.Click
        ' Without loaded data the command does nothing and gives no message.
        If Not ctlExplore.HasData Then Exit Sub

        Dim dlgMk As New DlgMakeTol
        dlgMk.Initialize(ctlExplore)
        ' Shown modeless and owned by the main window, so several of these dialogs can be open at
        ' once.
        dlgMk.Show(Me)
    End Sub

    Private Sub MakeDatum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_tol_mkdatum.Click
        ' Same modeless pattern as MakeTol: each click opens another datum dialog, owned by the
        ' main window.
        If Not ctlExplore.HasData Then Exit Sub

        Dim dlgMake As New DlgMakeDatum
        dlgMake.Initialize(ctlExplore)
        dlgMake.Show(Me)
    End Sub

    Private Sub MakeTexture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_tol_mktex.Click
        ' Surface texture follows the same modeless pattern.
        If Not ctlExplore.HasData Then Exit Sub

        Dim dlgMake As New DlgMakeSurfTex
        dlgMake.Initialize(ctlExplore)
        dlgMake.Show(Me)
    End Sub

    Private Sub ResetTolerance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_reset_tols.Click
        If Not ctlExplore.HasData Then Exit Sub
        ' The status text shows while values are cleared and is emptied once the tolerance views
        ' have refreshed.
        Me.DoStatus("Clearing tolerance current values")
        ctlExplore.Data.oTol.ResetTolerance()
        ctlExplore.Data.NotifyToleranceRefreshValues(Me, False)
        Me.DoStatus("")
    End Sub

    Private Sub ResetToolProp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_reset_toolprop.Click
        If Not ctlExplore.HasData Then Exit Sub
        Me.DoStatus("Clearing tool property current values")
        ' Clears the tool property current values the same way, then refreshes the tool views.
        ctlExplore.Data.oTol.ResetTool()
        ctlExplore.Data.NotifyToolsRefreshValues(Me, False)
        Me.DoStatus("")
    End Sub

    Private Sub ApplyToolAdvice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_tol_apply_advice.Click
        If Not ctlExplore.HasData Then Exit Sub
        Me.DoStatus("Applying tool advice")
        ' Applies the library's tool advice, then refreshes tool values so the views show what
        ' changed.
        ctlExplore.Data.oTol.TakeToolAdvice()
        ctlExplore.Data.NotifyToolsRefreshValues(Me, False)
        Me.DoStatus("")
    End Sub

#End Region

#Region "Probing Menu"

    Private Sub MakeProbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_create.Click
        If Not ctlExplore.HasData Then Exit Sub

        Dim dlgProbe As New DlgMakeProbe
        ' Shown modeless so faces can be picked in the main view while it is open; DlgMakeProbe
        ' itself puts the view mode back when it closes.
        dlgProbe.Initialize(ctlExplore)
        dlgProbe.Show(Me)
    End Sub

    Private Sub ProbeUnit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_unit.DropDownOpening
        ' Stored probe unit codes are 0 = as-is, 1 = millimeter, 2 = inch, the same codes
        ' ProbeUnitString reads. Any other stored value leaves all three unchecked.
        Dim unit As Integer = UserSettings.QueryDword("CNC Export", "Probe Units", 0)
        mnu_probe_unit_asis.Checked = (unit = 0)
        mnu_probe_unit_mm.Checked = (unit = 1)
        mnu_probe_unit_inch.Checked = (unit = 2)
    End Sub

    Private Sub ProbeUnitAsIs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_unit_asis.Click
        ' The click only stores the code; the checkmarks are set from the stored value the next
        ' time the menu opens.
        UserSettings.SaveDword("CNC Export", "Probe Units", 0)
    End Sub

    Private Sub ProbeUnitMM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_unit_mm.Click
        UserSettings.SaveDword("CNC Export", "Probe Units", 1)
    End Sub

    Private Sub ProbeUnitInch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_unit_inch.Click
        UserSettings.SaveDword("CNC Export", "Probe Units", 2)
    End Sub

    ''' <summary>
    ''' Turns the stored code into the unit string the probe import and export calls take. Any value
    ''' other than 1 or 2 falls back to "asis".
    ''' </summary>
    Private Function ProbeUnitString() As String
        ' Read on every call, so a unit picked in the menu applies to the very next probe import
        ' or export.
        Dim unit As Integer = UserSettings.QueryDword("CNC Export", "Probe Units", 0)
        If unit = 1 Then Return "millimeter"
        If unit = 2 Then Return "inch"
        Return "asis"
    End Function

    Private Sub ProbeExportInitial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_export_initial.Click

        dlgSave.Title = "Export Probing Initial Data As"
        dlgSave.Filter = "Points File (*.csv)|*.csv|Text File (*.txt)|*.txt|All Files (*.*)|*.*||"

        If (dlgSave.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()

            ' The export writes the initial probe points in the unit from ProbeUnitString; it does
            ' not mark the design as changed.
            ctlExplore.Data.oTol.ExportProbeInitialData(dlgSave.FileName, ProbeUnitString())
        End If
    End Sub

    Private Sub ProbeImportResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_import_result.Click

        dlgOpen.Title = "Import Probing Results Data From"
        dlgOpen.Filter = "Points File (*.csv)|*.csv|Text File (*.txt)|*.txt|All Files (*.*)|*.*||"

        If (dlgOpen.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()

            ctlExplore.Data.oTol.ImportProbeResultData(dlgOpen.FileName, ProbeUnitString())
            ' Only the import changes the design, so only it marks the data as changed; the
            ' exports leave it unmarked.
            ctlExplore.Data.Changed()
        End If
    End Sub

    Private Sub ProbeExportResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_probe_export_result.Click

        dlgSave.Title = "Export Probing Results Data As"
        dlgSave.Filter = "Results File (*.dat)|*.dat|Text File (*.txt)|*.txt|All Files (*.*)|*.*||"

        If (dlgSave.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()

            ' The results export also takes the stored unit, the same as the import above.
            ctlExplore.Data.oTol.ExportProbeResultData(dlgSave.FileName, ProbeUnitString())
        End If
    End Sub

#End Region

#Region "Help Menu"

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_help_about.Click, tb_help.Click
        ' About and the free notice are shown through their default form instances, modal to the
        ' main window.
        My.Forms.DlgAbout.ShowDialog(Me)
    End Sub

    Private Sub mnu_help_free_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_help_free.Click
        My.Forms.DlgFreeNotice.ShowDialog(Me)
    End Sub


    Private Sub ChangeHistShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_help_history.Click
        ' NEWS.txt is looked for next to the executable.
        Dim str As String = Application.StartupPath + "\NEWS.txt"

        ' A new text view each time; the file is read when DisplayFile runs, so a missing NEWS.txt
        ' shows the view's own message instead.
        Dim dlg As New DlgTextView
        dlg.Text = "Change History"
        dlg.DisplayFile(str)
        dlg.ShowDialog(Me)
    End Sub

    Private Sub STIProducts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_help_latest.Click
        Help.ShowHelp(Me, "http://www.vendor.example/products/stepncmachine/")
    End Sub

    Private Sub mnu_help_manuals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_help_manuals.Click
        Help.ShowHelp(Me, "http://www.vendor.example/support/stepnc_docs/")
    End Sub

    Private Sub STIHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_help_sti.Click
        Help.ShowHelp(Me, "http://www.vendor.example/")
    End Sub

#End Region

#Region "3D Model Toolbar"

    Private Sub StandardView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_view_top.Click, tb_view_bottom.Click, tb_view_iso.Click, tb_view_front.Click, tb_view_back.Click, tb_view_right.Click, tb_view_left.Click
        ' Each view item's Tag holds the view name passed to StandardView. The cast requires every
        ' listed sender to be a ToolStripMenuItem.
        Dim tsItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ctlExplore.StandardView(CStr(tsItem.Tag))
    End Sub

    Private Sub OrthoView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_view_ortho.Click
        ' A perspective value of 0 means orthographic; the choice is also stored under Settings,
        ' Perspective.
        ctlExplore.ViewCtl.perspective = 0
        UserSettings.SaveBoolean("Settings", "Perspective", False)
    End Sub

    Private Sub PerspectiveView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_view_perspect.Click
        ' Any value other than 0 counts as perspective for the Paint handlers below; this handler
        ' sets 1 and stores True.
        ctlExplore.ViewCtl.perspective = 1
        UserSettings.SaveBoolean("Settings", "Perspective", True)
    End Sub

    Private Sub OrthoView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tb_view_ortho.Paint
        ' Ortho is shown checked exactly when perspective is 0; the perspective handler below uses
        ' the opposite test.
        Dim ispersp As Boolean = (ctlExplore.ViewCtl.perspective = 0)
        ' The same handler serves a toolbar button or a menu item. Any other sender type is left
        ' untouched.
        If TypeOf (sender) Is ToolStripButton Then
            CType(sender, ToolStripButton).Checked = ispersp
        ElseIf TypeOf (sender) Is ToolStripMenuItem Then
            CType(sender, ToolStripMenuItem).Checked = ispersp
        End If
    End Sub

    Private Sub PerspectiveView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tb_view_perspect.Paint
        ' True for any nonzero value, so exactly one of the ortho and perspective items is checked
        ' at a time.
        Dim ispersp As Boolean = (ctlExplore.ViewCtl.perspective <> 0)
        If TypeOf (sender) Is ToolStripButton Then
            CType(sender, ToolStripButton).Checked = ispersp
        ElseIf TypeOf (sender) Is ToolStripMenuItem Then
            CType(sender, ToolStripMenuItem).Checked = ispersp
        End If
    End Sub

    Private Sub MotionDropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_motionmenu.DropDownOpening
        ' Does nothing in design mode, so the view control is only queried at run time.
        If Me.DesignMode Then Exit Sub

        'add in menu items if not present
        If (tb_motionmenu.DropDownItems.Count <> ctlExplore.ViewCtl.GetMachineModeCount() + 2) Then
            ' Rebuild only when the item count disagrees with the machine modes: one mount-adjust
            ' item plus one separator plus one item per mode. For example, 3 modes give 5 items. A
            ' list with the same count but different mode names is not rebuilt.
            tb_motionmenu.DropDownItems.Clear()
            ' The first item opens the mount dialog through AdjustMount_Click; its position before
            ' the separator is what the +2 in the count test allows for.
            tb_motionmenu.DropDownItems.Add(New ToolStripMenuItem("Adjust Mount Point/Machine Axes", My.Resources.MovePan, AddressOf AdjustMount_Click))
            tb_motionmenu.DropDownItems.Add(New System.Windows.Forms.ToolStripSeparator)
            For pos As Integer = 0 To ctlExplore.ViewCtl.GetMachineModeCount() - 1
                Dim name As String = ctlExplore.ViewCtl.GetMachineModeItem(pos)
                Dim desc As String = ctlExplore.ViewCtl.GetMachineModeDescription(pos)
                ' The mode name goes into the item's Name, which is the key that MotionItem_Click
                ' and the checked pass below compare against. The description is display text
                ' only.
                tb_motionmenu.DropDownItems.Add(New ToolStripMenuItem(desc, My.Resources.Motion, AddressOf MotionItem_Click, name))
            Next
        End If

        'update the checked item
        Dim mode As String = ctlExplore.ViewCtl.GetMachineMode()
        ' Separators are not ToolStripMenuItem, so the type test skips them. Only the item whose
        ' Name equals the current mode ends up checked.
        For Each tsb As ToolStripItem In tb_motionmenu.DropDownItems
            If TypeOf tsb Is ToolStripMenuItem Then
                CType(tsb, ToolStripMenuItem).Checked = (tsb.Name = mode)
            End If
        Next
    End Sub

    Private Sub MotionItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The item's Name is the mode name set when the menu was built; it is applied to the view
        ' and stored under Settings, Motion Mode.
        ctlExplore.ViewCtl.SetMachineMode(tsItem.Name)
        UserSettings.SaveString("Settings", "Motion Mode", tsItem.Name)
        ' dlgMount is Nothing until the mount dialog is first opened. A hidden dialog is not
        ' refreshed, so only a visible one is updated to the new mode's axes.
        If (Not dlgMount Is Nothing) AndAlso (dlgMount.Visible) Then
            dlgMount.RefreshControls()
        End If
        ' The fixture display is forced on after every mode change, even if the user had turned it
        ' off.
        ctlExplore.ViewShapeFixture = True 'always show in motion mode
    End Sub

    Private Sub AdjustMount_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A closed modeless form is disposed and cannot be shown again, so build a new one then.
        ' Otherwise reuse the one instance so only one mount dialog exists.
        If (dlgMount Is Nothing) OrElse (dlgMount.IsDisposed) Then
            ' A new mount dialog is initialized with the explorer control only when built; an
            ' existing one is reused as it is.
            dlgMount = New DlgMachineAxis
            dlgMount.Initialize(ctlExplore)
        End If
        If dlgMount.Visible = False Then
            ' An already visible dialog is left alone, so a second click does not show it again.
            dlgMount.Show(Me)
        End If
    End Sub

#End Region

#Region "Capture Toolbar"

    Private Sub Capture_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_menu.DropDownOpening
        ' Reflects the capture target currently set on ScreenCap. If it is neither of these two,
        ' neither item is checked.
        cap_winmain.Checked = (ScreenCap.Target() = ScreenCap.TargetType.MainWindow)
        ' Both tests read ScreenCap's current target, so the marks follow whichever click set it
        ' last.
        cap_winmodel.Checked = (ScreenCap.Target() = ScreenCap.TargetType.Control)
    End Sub

    Private Sub CapWinGeom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_winmodel.Click
        ' The 3D view control becomes the capture target and the choice is stored for later
        ' sessions.
        ScreenCap.TargetControl(ctlExplore.ViewCtl)
        ' The stored view code is 0 for the 3D view control and 1 for the whole main window.
        UserSettings.SaveDword("Movie Capture", "View", 0)
    End Sub

    Private Sub CapWinMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_winmain.Click
        ' The whole main window becomes the capture target.
        ScreenCap.TargetControl(Me)
        UserSettings.SaveDword("Movie Capture", "View", 1)
    End Sub

    Private Sub CapDoLive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_dolive.Click
        ' Live and moves capture differ in when recording starts; both are set up by the Public
        ' methods below.
        CapStandbyLive()
    End Sub

    Private Sub CapDoMoves_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_domoves.Click
        CapStandbyMoves()
    End Sub

    Private Sub CapGoPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_go.Click
        ' The button toggles recording, and its image shows the next action: start while stopped,
        ' pause while recording.
        If ScreenCap.Recording Then
            ScreenCap.StopRecord()
            cap_go.Image = My.Resources.RecordStart
        Else
            ScreenCap.StartRecord()
            cap_go.Image = My.Resources.RecordPause
        End If
    End Sub

    Private Sub CapDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cap_stop.Click
        ' The stop button ends the capture through CaptureDone, which other code can also call
        ' since it is Public.
        CaptureDone()
    End Sub

    ''' <summary>
    ''' Closes the capture and puts the toolbar back, with the capture controls hidden and the
    ''' capture menu shown again.
    ''' </summary>
    Public Sub CaptureDone()
        ' The capture is closed before the run controls refresh, then the three capture controls
        ' are hidden and the capture menu comes back.
        ScreenCap.CapClose()
        ctlExplore.RefreshRunControls()
        cap_status.Visible = False
        cap_go.Visible = False
        cap_stop.Visible = False
        cap_menu.Visible = True
    End Sub

    Public Sub CapStandbyLive()
        Utilities.ConfigSave(dlgSave, "avi", "Save Captured Movie As")
        ' When a design is open, the movie name defaults to it with an .avi extension, so
        ' part.stpnc suggests part.avi.
        If ctlExplore.Data.strFileName <> "" Then
            dlgSave.FileName = Path.ChangeExtension(ctlExplore.Data.strFileName, ".avi")
        End If
        ' AddExtension lets the dialog add the default extension to a name typed without one.
        dlgSave.AddExtension = True

        If dlgSave.ShowDialog() <> DialogResult.OK Then
            ' Repaint on the cancel path too, so the area under the dialog is redrawn.
            Me.Refresh()
            Exit Sub
        End If
        Me.Refresh()

        ' The file name is handed to ScreenCap before CapInitialize, which is the step that can
        ' fail.
        ScreenCap.File = dlgSave.FileName
        ' In live mode recording waits for the go button, which is shown in its start state.
        ScreenCap.Live = True
        ' If initialization fails, the toolbar stays in its normal state and no capture controls
        ' appear.
        If Not ScreenCap.CapInitialize() Then Exit Sub

        ' The status label, go button and stop button replace the capture menu only after a
        ' successful initialize.
        cap_status.Text = "(press to start)"
        cap_status.Visible = True
        cap_go.Image = My.Resources.RecordStart
        cap_go.Visible = True
        cap_stop.Visible = True
        cap_menu.Visible = False
    End Sub

    Public Sub CapStandbyMoves()
        ' File choice and initialize match CapStandbyLive; the two differ only in the Live flag
        ' and what happens after initialize.
        Utilities.ConfigSave(dlgSave, "avi", "Save Captured Movie As")
        If ctlExplore.Data.strFileName <> "" Then
            dlgSave.FileName = Path.ChangeExtension(ctlExplore.Data.strFileName, ".avi")
        End If
        dlgSave.AddExtension = True

        If dlgSave.ShowDialog() <> DialogResult.OK Then
            Me.Refresh()
            Exit Sub
        End If
        Me.Refresh()

        ' Live is False here, so recording does not wait for the go button.
        ScreenCap.File = dlgSave.FileName
        ScreenCap.Live = False
        If Not ScreenCap.CapInitialize() Then Exit Sub

        ' In moves mode recording starts at once and the go button stays hidden. The status line
        ' tells the user to start workplan play.
        ScreenCap.StartRecord()
        cap_status.Text = "(press workplan play to start)"
        cap_status.Visible = True
        cap_go.Visible = False
        cap_stop.Visible = True
        cap_menu.Visible = False
        ' The simulation speed is reset and the run controls refreshed before any moves are played
        ' into the movie.
        ctlExplore.MoveSimSpeedReset()
        ctlExplore.RefreshRunControls()
    End Sub

    Public Sub CapStatus(ByVal str As String)
        ' Lets other code put its own text on the capture status label while a capture is set up.
        cap_status.Text = str
    End Sub

#End Region

#Region "Selectors Toolbar"

    Private Sub nav_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nav_back.Click
        ' OpenBack moves to the previous design in the history; the title then follows the data.
        ctlExplore.OpenBack()
        ' The title is taken from the design file that is current after the move; for example,
        ' C:\parts\bracket.stpnc shows as "bracket".
        Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
    End Sub

    Private Sub nav_back_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles nav_back.Paint
        ' Enabled state is recomputed on every repaint of the button instead of being pushed when
        ' history changes.
        nav_back.Enabled = ctlExplore.Data.HasBack()
    End Sub

    Private Sub nav_fwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nav_fwd.Click
        ' OpenForward mirrors OpenBack, and nav_fwd_Paint enables the button from HasForward the
        ' same way.
        ctlExplore.OpenForward()
        Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
    End Sub

    Private Sub nav_fwd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles nav_fwd.Paint
        nav_fwd.Enabled = ctlExplore.Data.HasForward()
    End Sub

    Private Sub NavDropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles nav_designs.DropDownOpening
        If Me.DesignMode Then Exit Sub

        Dim qData As StpData = ctlExplore.Data

        'update items list
        nav_designs.DropDownItems.Clear()
        ' The list is rebuilt from scratch each time the menu opens, one item per design in cursor
        ' order, so an item's position equals the design index NavItem_Click passes on.
        For i As Integer = 0 To qData.oFind.CursorDesignCount() - 1
            Dim node As String = qData.oFind.CursorDesignNameAt(i)
            nav_designs.DropDownItems.Add(New System.Windows.Forms.ToolStripMenuItem(node, Nothing, AddressOf NavItem_Click))
        Next

        'udpate checked
        Dim tsr As System.Windows.Forms.ToolStripItem = nav_designs.DropDownItems(qData.oFind.CursorDesignAt())
        If TypeOf tsr Is System.Windows.Forms.ToolStripMenuItem Then
            CType(tsr, System.Windows.Forms.ToolStripMenuItem).Checked = True
        End If
    End Sub

    Private Sub NavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsm As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        ' The item's position in its owner is taken as the design index. This holds only while
        ' nav_designs contains nothing but the design items built in NavDropDownOpening.
        Dim i As Integer = tsm.Owner.Items.IndexOf(tsm)
        ' The checked item is the current design, so clicking it does not reopen it.
        If tsm.Checked = False Then
            ' OpenItemAt gets the position found above, and the title then follows the newly
            ' current design.
            ctlExplore.OpenItemAt(i)
            Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
        End If
    End Sub

    Private Sub NavItem_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nav_text.Leave
        If (nav_text.Text.Trim().Length() = 0) Then
            ' An empty or whitespace-only box gets its prompt text back when focus leaves.
            nav_text.Text = "Go to STRL"
        End If
        ' Cleared so that the next click into the box selects all its text again in MouseUp.
        alreadyFocused = False
    End Sub

    Private Sub nav_text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nav_text.GotFocus
        ' With no mouse button down, focus came from the keyboard, and selecting here sticks. On a
        ' click, the following mouse-up would reset the selection, so that case is handled in
        ' MouseUp.
        If (Control.MouseButtons = Windows.Forms.MouseButtons.None) Then
            nav_text.SelectAll()
            alreadyFocused = True
        End If
    End Sub

    Private Sub nav_text_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nav_text.MouseUp
        ' Select all on the first click only, and only if the user did not drag out a selection of
        ' their own.
        If (Not alreadyFocused And nav_text.SelectionLength = 0) Then
            nav_text.SelectAll()
            alreadyFocused = True
        End If
    End Sub

    Private Sub NavText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nav_text.KeyPress
        ' Enter does the same as the Go button. Focus then returns to the explorer, which fires
        ' Leave on the text box.
        If (e.KeyChar = ControlChars.Cr) Then
            ' The box text is passed as it is; OpenSTRLText is what reads it as an STRL.
            ctlExplore.OpenSTRLText(nav_text.Text)
            Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
            ctlExplore.Focus()
        End If
    End Sub

    Private Sub nav_go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nav_go.Click
        ' Same steps as pressing Enter in the text box.
        ctlExplore.OpenSTRLText(nav_text.Text)
        Me.DoTitle(Path.GetFileNameWithoutExtension(ctlExplore.Data.strFileName))
        ctlExplore.Focus()
    End Sub

#End Region

#Region "Controls"

#Region "Tool Bar (Standard)"

#Region "Menus (standard)"

#End Region
#End Region

#Region "Tool Bar (3D Model)"

#End Region

#Region "Tool Bar (Selectors)"

#End Region

#End Region

End Class

''' <summary>
''' Menu strip that takes focus when the mouse activates it.
''' </summary>
Public Class MenuStripEx
    Inherits Windows.Forms.MenuStrip

    ''' <summary>
    ''' Gives the strip focus when a mouse click activates it, then hands the message on.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The Windows message number sent when a mouse click activates a window.
        Const WM_MOUSEACTIVATE As Integer = &H21

        ' Handle the WM_MOUSEACTIVATE message by giving
        ' the menu strip the focus.
        If (m.Msg = WM_MOUSEACTIVATE) AndAlso CanFocus AndAlso Not Focused Then
            ' Focus is taken only when the strip can hold it and does not have it yet, so clicks
            ' on an already focused strip change nothing.
            Focus()
        End If

        ' The base handler always runs, so normal activation and menu processing continue after
        ' the focus change.
        MyBase.WndProc(m)
    End Sub

End Class

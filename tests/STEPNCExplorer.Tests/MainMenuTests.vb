Imports STEPNCExplorer

''' <summary>
''' The main window's File, Export, View, Setup and Simulate menus and its toolbars: each item does
''' its job in a running program, and closing the window keeps the Recent Files list.
''' </summary>
Public Class MainMenuTests

    ''' <summary>A copy of features.stp (one workingstep "Pocket roughing") the test may change.</summary>
    Private Shared Function FeaturesCopy() As String
        ' File.Copy without an overwrite flag throws when the target already exists, so this
        ' relies on TempFile returning a path that is not yet a file. Copying keeps features.stp
        ' untouched when a test edits, refreshes or resaves the design.
        Dim file As String = Ui.TempFile(".stp")
        System.IO.File.Copy(Ui.DataFile("features.stp"), file)
        Return file
    End Function

    ''' <summary>The texts of the workplan tree's nodes, depth first, joined by "|".</summary>
    Private Shared Function TreeText(ByVal m As Main) As String
        ' The tree is two levels deep in fields fetched by name: the CtlExecTree stored as
        ' treeWorkplans in ctlExplore, and then its TreeView stored as treeVals.
        Dim tv As TreeView = Ui.Field(Of TreeView)(Ui.Field(Of CtlExecTree)(m.ctlExplore, "treeWorkplans"), "treeVals")
        Dim texts As New List(Of String)
        ' The variable is declared first and assigned the lambda afterwards, so the lambda can
        ' call itself through it for the children.
        Dim walk As Action(Of TreeNodeCollection) = Nothing
        walk = Sub(ns)
                   ' Each node's text is added before its children are walked, so a parent always
                   ' comes before its subtree. A new project gives "New Project|Main Workplan",
                   ' and an empty tree gives an empty string.
                   For Each n As TreeNode In ns
                       texts.Add(n.Text)
                       walk(n.Nodes)
                   Next
               End Sub
        walk(tv.Nodes)
        Return String.Join("|", texts)
    End Function

    ''' <summary>Shows the workplan tree and selects its first leaf, the first workingstep.</summary>
    Private Shared Sub SelectFirstWorkingstep(ByVal m As Main)
        ' The workplan tab is switched to before the node is picked. Callers such as the tool
        ' import in ExportShapeItemsWriteTheWorkpieceAndTheToolShape run after this selection.
        Ui.Field(Of TabControl)(m.ctlExplore, "tabsProg").SelectedTab = Ui.Field(Of TabPage)(m.ctlExplore, "tabWorkplans")
        Dim tv As TreeView = Ui.Field(Of TreeView)(Ui.Field(Of CtlExecTree)(m.ctlExplore, "treeWorkplans"), "treeVals")
        ' Nodes(0) throws on an empty tree, so a project with at least one node must be loaded
        ' first.
        Dim n As TreeNode = tv.Nodes(0)
        ' The loop follows first children until a node has none. For a design with a root, a main
        ' workplan and its steps, it stops at the first step.
        While n.Nodes.Count > 0
            n = n.Nodes(0)
        End While
        tv.SelectedNode = n
    End Sub

    ''' <summary>Clicks the item and answers the file dialog it opens with the path.</summary>
    Private Shared Function ClickChoosing(ByVal m As Main, ByVal item As String, ByVal file As String) As List(Of String)
        Return Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(), Ui.ChooseFile(file))
    End Function

    ''' <summary>Checks that the Recent Files item text shows the file at the place, counting from 1 (a long name is shown shortened in the middle).</summary>
    Private Shared Sub AssertRecent(ByVal place As Integer, ByVal file As String, ByVal text As String)
        ' The "&" before the digit marks it as the access key. Only the first three characters of
        ' the path are compared, such as a drive "C:\", because the middle may be elided. For
        ' place 2 and "C:\Temp\a.stp", the text must start with "&2 C:\" and end with "a.stp".
        Assert.StartsWith("&" & place & " " & file.Substring(0, 3), text)
        Assert.EndsWith(Path.GetFileName(file), text)
    End Sub

    ''' <summary>The texts of the Recent Files items.</summary>
    Private Shared Function RecentFiles(ByVal m As Main) As String()
        ' The drop-down order is the place order, so index 0 holds place 1, the most recent file.
        ' The CType throws if the item is not a ToolStripMenuItem.
        Return CType(Ui.Item(m, "mnu_mru_files"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Opens the drop-down of the menu item, as a user pointing at it does, and gives the enabled state of its items.</summary>
    Private Shared Function EnabledItems(ByVal m As Main, ByVal menu As String) As String
        Dim dd As ToolStripMenuItem = CType(Ui.Item(m, menu), ToolStripMenuItem)
        ' Enabled is read only while the drop-down is open, then the drop-down is closed again so
        ' later clicks start from a closed menu.
        dd.ShowDropDown()
        ' OfType drops separators and other non-menu entries. The result looks like
        ' "mnu_export_workpiece=True,mnu_export_rawpiece=False".
        Dim result As String = String.Join(",", dd.DropDownItems.OfType(Of ToolStripMenuItem)().Select(Function(i) i.Name & "=" & i.Enabled.ToString()))
        dd.HideDropDown()
        Return result
    End Function

    ''' <summary>
    ''' Paints the item as the user sees it, opening the drop-downs that hold it, and gives it back;
    ''' its Paint handler keeps its checked and enabled state.
    ''' </summary>
    Private Shared Function Painted(ByVal item As ToolStripItem) As ToolStripItem
        Dim menus As New List(Of ToolStripMenuItem)
        ' The owner chain is walked upward, and each owner is inserted at the front, so the list
        ' runs from the top-level menu down to the item's direct parent.
        Dim owner As ToolStripMenuItem = TryCast(item.OwnerItem, ToolStripMenuItem)
        While owner IsNot Nothing
            menus.Insert(0, owner)
            owner = TryCast(owner.OwnerItem, ToolStripMenuItem)
        End While
        ' Drop-downs open outermost first, because a nested drop-down can only show under an open
        ' parent. A toolbar button has no owner item, so the list is empty and only its strip is
        ' repainted.
        menus.ForEach(Sub(mi) mi.ShowDropDown())
        ' Refresh forces an immediate repaint of the strip holding the item, and DoEvents then
        ' drains pending messages so the item's Paint handler has run before its state is read.
        item.Owner.Refresh()
        Application.DoEvents()
        ' The reversed copy closes the innermost drop-down first, undoing the opening order.
        menus.AsEnumerable().Reverse().ToList().ForEach(Sub(mi) mi.HideDropDown())
        Return item
    End Function

    ''' <summary>The checked state a menu or toolbar item shows once painted.</summary>
    Private Shared Function ShownChecked(ByVal item As ToolStripItem) As Boolean
        Painted(item)
        ' ToolStripItem has no Checked property, so each type is cast on its own. Any item that is
        ' neither a button nor a menu item makes the second cast throw.
        If TypeOf item Is ToolStripButton Then Return CType(item, ToolStripButton).Checked
        Return CType(item, ToolStripMenuItem).Checked
    End Function

    ' ---- File ----------------------------------------------------------------------------------

    <Fact>
    Public Sub NewFromTheToolbarStartsAnEmptyProject()
        ' Values are captured inside the callback given to RunProgram and asserted only after it
        ' returns.
        Dim tree As String = Nothing, title As String = Nothing, hasData As Boolean
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "tb_new").PerformClick()
                          tree = TreeText(m)
                          title = m.Text
                          hasData = m.ctlExplore.HasData
                      End Sub)
        Assert.True(hasData)
        ' Exactly two nodes are expected: the project root and its one workplan, with no
        ' workingsteps.
        Assert.Equal("New Project|Main Workplan", tree)
        Assert.StartsWith("New Project - ", title)
    End Sub

    <Fact>
    Public Sub OpenThroughTheDialogAddsToRecentFilesWhichOpensItAgain()
        ' Opening goes through the dialog. Then New clears the project, so the click on the first
        ' Recent Files entry has to load the file again rather than find it still open.
        Dim file As String = FeaturesCopy()
        Dim opened As String = Nothing, recentFirst As String = Nothing, reopened As String = Nothing, title As String = Nothing
        Ui.RunProgram(Sub(m)
                          ClickChoosing(m, "mnu_file_open", file)
                          opened = TreeText(m)
                          title = m.Text
                          recentFirst = RecentFiles(m)(0)
                          Ui.Item(m, "tb_new").PerformClick()
                          CType(Ui.Item(m, "mnu_mru_files"), ToolStripMenuItem).DropDownItems(0).PerformClick()
                          reopened = m.ctlExplore.Data.strFileName & "|" & TreeText(m)
                      End Sub)
        Assert.Contains("Pocket roughing", opened)
        Assert.StartsWith(Path.GetFileNameWithoutExtension(file) & " - ", title)
        AssertRecent(1, file, recentFirst)
        ' Both the stored file name and the whole tree must match the first open, not just contain
        ' the workingstep.
        Assert.Equal(file & "|" & opened, reopened)
    End Sub

    <Fact>
    Public Sub RefreshRereadsTheDesignFromDisk()
        Dim file As String = FeaturesCopy()
        Dim before As String = Nothing, after As String = Nothing
        Ui.RunProgram(Sub(m)
                          ClickChoosing(m, "tb_open", file)
                          before = TreeText(m)
                          ' The file is rewritten on disk while it is open. Only this one name
                          ' changes, so the expected tree after Refresh is the old tree with that
                          ' substitution.
                          System.IO.File.WriteAllText(file, System.IO.File.ReadAllText(file).Replace("Pocket roughing", "Pocket finishing"))
                          Ui.Item(m, "RefreshToolStripMenuItem").PerformClick()
                          after = TreeText(m)
                      End Sub)
        Assert.Contains("Pocket roughing", before)
        Assert.Equal(before.Replace("Pocket roughing", "Pocket finishing"), after)
    End Sub

    <Fact>
    Public Sub SavingANewProjectAsksForANameAndThenSavesInPlace()
        ' The temp path is given to the save dialog. The file is deleted between the two saves so
        ' that its reappearance proves the second save wrote to the same path.
        Dim file As String = Ui.TempFile(".stp")
        Dim first, second As List(Of String)
        Dim title As String = Nothing, resaved As Boolean
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          first = ClickChoosing(m, "tb_save", file)
                          title = m.Text
                          System.IO.File.Delete(file)
                          ' No chooser is passed here, and the second list is expected to be
                          ' empty: once named, Save shows no dialog.
                          second = Ui.WithModals(Sub() Ui.Item(m, "mnu_file_save").PerformClick())
                          resaved = System.IO.File.Exists(file)
                      End Sub)
        ' Exactly one dialog, with this caption, is expected for the first save of an unnamed
        ' project.
        Assert.Equal({"Save as STEP-NC File"}, first)
        Assert.StartsWith(Path.GetFileNameWithoutExtension(file) & " - ", title)
        Assert.Empty(second)
        Assert.True(resaved)
        ' "ISO-10303-21;" is the first line of a STEP Part 21 exchange file.
        Assert.StartsWith("ISO-10303-21;", System.IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub SaveAsWritesP21ForStepNamesAndXmlForOthers()
        Dim p21 As String = Ui.TempFile(".stp"), xml As String = Ui.TempFile(".238")
        Dim recent As String() = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(FeaturesCopy())
                          ClickChoosing(m, "mnu_file_saveas", p21)
                          ClickChoosing(m, "mnu_file_saveas", xml)
                          recent = RecentFiles(m)
                      End Sub)
        Assert.StartsWith("ISO-10303-21;", System.IO.File.ReadAllText(p21))
        Assert.Contains("Pocket roughing", System.IO.File.ReadAllText(p21))
        Assert.StartsWith("<", System.IO.File.ReadAllText(xml).TrimStart())
        Assert.Contains("Pocket roughing", System.IO.File.ReadAllText(xml))
        ' Each Save As puts its file at the top of the list, so the later XML save is place 1 and
        ' the Part 21 save moves to place 2.
        AssertRecent(1, xml, recent(0))
        AssertRecent(2, p21, recent(1))
    End Sub

    <Fact>
    Public Sub SaveWithStrlWritesTheCopyAndCopyStrlPutsALinkOnTheClipboard()
        Dim file As String = FeaturesCopy(), strlFile As String = Ui.TempFile(".stp")
        Dim nameAfter As String = Nothing, link As String = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(file)
                          ' The clipboard is cleared first, so any text read afterwards must come
                          ' from the Copy STRL click.
                          Clipboard.Clear()
                          Ui.Item(m, "mnu_file_copystrl").PerformClick()
                          link = Clipboard.GetText()
                          ClickChoosing(m, "mnu_file_savestrl", strlFile)
                          nameAfter = m.ctlExplore.Data.strFileName
                      End Sub)
        Assert.Contains("Pocket roughing", System.IO.File.ReadAllText(strlFile))
        ' Saving the copy must leave the project's own file name unchanged.
        Assert.Equal(file, nameAfter)
        ' The link must start with "STRL:" followed directly by the full path of the open file.
        Assert.StartsWith("STRL:" & file, link)
    End Sub

    <Fact>
    Public Sub ExitClosesMainAndTheNextRunListsTheRecentFile()
        Dim file As String = FeaturesCopy()
        Dim closed As Boolean
        Dim recent As String() = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(file)
                          Ui.Item(m, "mnu_file_exit").PerformClick()
                          closed = Not m.Visible
                      End Sub)
        ' A second RunProgram starts a fresh program, so the entry it lists must have been kept
        ' from the first run that exited.
        Ui.RunProgram(Sub(m) recent = RecentFiles(m))
        Assert.True(closed)
        AssertRecent(1, file, recent(0))
    End Sub

    ' ---- Export --------------------------------------------------------------------------------

    <Fact>
    Public Sub ExportCodeItemsOpenTheExportDialogWithTheirStyle()
        Dim styles As New List(Of String)
        Ui.RunProgram(Sub(m)
                          m.OpenFile(FeaturesCopy())
                          For Each item As String In {"mnu_code_heidenhain_ac", "mnu_code_siemens810", "mnu_code_custom"}
                              ' The handler sees every modal the click opens. The export dialog is
                              ' inspected; any other modal form is answered as a file chooser with
                              ' a fresh .nc path.
                              Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(),
                                            Sub(f)
                                                If TypeOf f Is DlgExportCode Then
                                                    Dim box As TextBox = Ui.Field(Of TextBox)(f, "lblStyle")
                                                    ' A read-only style box records its fixed style. The
                                                    ' custom item leaves the box editable and records
                                                    ' "editable", so the list follows the item order.
                                                    styles.Add(If(box.ReadOnly, box.Text, "editable"))
                                                Else
                                                    Ui.ChooseFile(Ui.TempFile(".nc"))(f)
                                                End If
                                            End Sub)
                          Next
                      End Sub)
        Assert.Equal({"heidenhain-ac", "siemens-810", "editable"}, styles)
    End Sub

    <Fact>
    Public Sub ExportMenusEnableTheirItemsOnlyWithData()
        Dim without As String = Nothing, codeWithout As String = Nothing, withData As String = Nothing, codeWith As String = Nothing
        Ui.RunProgram(Sub(m)
                          ' Before any project exists, every item in both menus must be disabled.
                          ' Checking the joined string for "True" covers all of them at once.
                          without = EnabledItems(m, "mnu_export_other")
                          codeWithout = EnabledItems(m, "mnu_export")
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' The new project gets only a workpiece, so items exporting a rawpiece,
                          ' fixture or tool shape stay off while the others turn on.
                          m.ctlExplore.ImportWorkpiece(Ui.DataFile("box.stp"))
                          withData = EnabledItems(m, "mnu_export_other")
                          codeWith = EnabledItems(m, "mnu_export")
                      End Sub)
        Assert.DoesNotContain("True", without)
        Assert.DoesNotContain("True", codeWithout)
        ' With data, every code export item must be enabled.
        Assert.DoesNotContain("False", codeWith)
        Assert.Equal("mnu_export_workpiece=True,mnu_export_rawpiece=False,mnu_export_fixture=False,mnu_export_tool=False," &
                     "mnu_export_toolstatus=True,mnu_export_iso13399=True,mnu_export_using_script=True,mnu_export_ap238cc1=True", withData)
    End Sub

    <Fact>
    Public Sub ExportShapeItemsWriteTheWorkpieceAndTheToolShape()
        Dim wpFile As String = Ui.TempFile(".stp"), toolFile As String = Ui.TempFile(".stp")
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          m.ctlExplore.ImportWorkpiece(Ui.DataFile("box.stp"))
                          ' The workpiece is exported before the G-code import. The tool shape is
                          ' then imported for the first workingstep's tool and exported again.
                          ClickChoosing(m, "mnu_export_workpiece", wpFile)
                          ClickChoosing(m, "mnu_import_fanuc", Ui.DataFile("part.nc"))
                          SelectFirstWorkingstep(m)
                          ClickChoosing(m, "mnu_import_tool", Ui.DataFile("box.stp"))
                          ClickChoosing(m, "mnu_export_tool", toolFile)
                      End Sub)
        For Each file As String In {wpFile, toolFile}
            Dim text As String = System.IO.File.ReadAllText(file)
            Assert.StartsWith("ISO-10303-21;", text)
            ' box.stp is a box, so each exported shape is expected to hold its six faces, counted
            ' as six ADVANCED_FACE occurrences.
            Assert.Equal(6, System.Text.RegularExpressions.Regex.Matches(text, "ADVANCED_FACE").Count)
        Next
    End Sub

    <Fact>
    Public Sub OtherExportsWriteTheirFiles()
        Dim design As String = FeaturesCopy()
        Dim status As String = Ui.TempFile(".xml"), script As String = Ui.TempFile(".xml"), cc1 As String = Ui.TempFile(".stp")
        ' The temp path is used as a folder name and is created before the run.
        Dim folder As String = Ui.TempFile("")
        Dim nameAfter As String = Nothing
        Directory.CreateDirectory(folder)
        Ui.RunProgram(Sub(m)
                          m.OpenFile(design)
                          ClickChoosing(m, "mnu_import_fanuc", Ui.DataFile("part.nc"))
                          ClickChoosing(m, "mnu_export_toolstatus", status)
                          ' The ISO 13399 output folder is set straight on the data, so the export
                          ' needs only its dialog's OK.
                          m.ctlExplore.Data.strISO13399Dir = folder
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_export_iso13399").PerformClick(), Sub(f) Ui.Press(f, "OK"))
                          ClickChoosing(m, "mnu_export_using_script", script)
                          ClickChoosing(m, "mnu_export_ap238cc1", cc1)
                          nameAfter = m.ctlExplore.Data.strFileName
                      End Sub)
        Dim tools As String = System.IO.File.ReadAllText(status)
        ' part.nc is expected to bring in two tools, named "Tool 1" and "Tool 2" in the status
        ' file, and the folder is expected to end up with two files.
        Assert.Contains("Tool 1", tools)
        Assert.Contains("Tool 2", tools)
        Assert.Equal(2, Directory.GetFiles(folder).Length)
        Dim root As System.Xml.Linq.XElement = System.Xml.Linq.XDocument.Load(script).Root
        ' The script's XML root is expected to carry the design path and the folder the script was
        ' saved into.
        Assert.Equal(design, CStr(root.Attribute("design")))
        Assert.Equal(Path.GetDirectoryName(script), CStr(root.Attribute("directory")))
        Assert.Contains("Pocket roughing", System.IO.File.ReadAllText(cc1))
        ' None of these exports may change the project's file name.
        Assert.Equal(design, nameAfter)
    End Sub

    ' ---- View ----------------------------------------------------------------------------------

    <Fact>
    Public Sub ZoomInAndOutScaleTheView()
        Dim zooms As New List(Of Double)
        Ui.RunProgram(Sub(m)
                          ' Zooms are compared as ratios to the starting zoom, so the test does
                          ' not depend on the initial value.
                          Dim start As Double = m.ctlExplore.ViewCtl.zoom
                          For Each item As String In {"tb_zoomin", "mnu_view_zoomin"}
                              Ui.Item(m, item).PerformClick()
                              ' Each zoom in doubles the zoom, from either the toolbar or the
                              ' menu, giving 2 and then 4.
                              zooms.Add(m.ctlExplore.ViewCtl.zoom / start)
                          Next
                          For Each item As String In {"mnu_view_zoomout", "tb_zoomout", "tb_zoomout"}
                              Ui.Item(m, item).PerformClick()
                          Next
                          ' Three zoom outs halve three times: 4 / 8 = 0.5. These powers of two
                          ' are exact doubles, so an exact Equal holds.
                          zooms.Add(m.ctlExplore.ViewCtl.zoom / start)
                      End Sub)
        Assert.Equal({2.0, 4.0, 0.5}, zooms)
    End Sub

    <Fact>
    Public Sub MouseModeButtonsSetTheModeAndCheckOnlyTheirButton()
        Dim buttons As String() = {"tb_pan", "tb_pickbody", "tb_pickface", "tb_pickedge", "tb_movetool", "tb_orbit"}
        ' Each mode is paired with the button at the same index.
        Dim modes As Integer() = {CtlSTEPNCExplore.VIEW_PAN, CtlSTEPNCExplore.VIEW_PICK_SHAPE, CtlSTEPNCExplore.VIEW_PICK_FACE,
                                  CtlSTEPNCExplore.VIEW_PICK_EDGE, CtlSTEPNCExplore.VIEW_MOVE_TOOL, CtlSTEPNCExplore.VIEW_ROTATE}
        Dim seen As New List(Of String)
        Ui.RunProgram(Sub(m)
                          For Each b As String In buttons
                              Ui.Item(m, b).PerformClick()
                              Dim checkedButtons As String = String.Join(",", buttons.Where(Function(x) CType(Ui.Item(m, x), ToolStripButton).Checked))
                              ' Each entry pairs the view mode with the list of every button
                              ' checked at that moment. After tb_pickface, for example, it must be
                              ' the VIEW_PICK_FACE value followed by ":tb_pickface" alone.
                              seen.Add(m.ctlExplore.ViewMode & ":" & checkedButtons)
                          Next
                      End Sub)
        Assert.Equal(buttons.Select(Function(b, i) modes(i) & ":" & b), seen)
    End Sub

    <Fact>
    Public Sub ViewTogglesShowAndHideAndTheirItemsShowIt()
        Dim states As New List(Of String)
        Ui.RunProgram(Sub(m)
                          m.OpenFile(FeaturesCopy())
                          ' Each toggle is paired with a reader of the state it changes. Both
                          ' simulation items read the same ShowSimulation property.
                          Dim toggles As New List(Of Tuple(Of String, Func(Of Boolean))) From {
                              Tuple.Create(Of String, Func(Of Boolean))("mnu_view_toolbar", Function() Ui.Field(Of Control)(m, "ToolStrip1").Visible),
                              Tuple.Create(Of String, Func(Of Boolean))("mnu_view_filetb", Function() Ui.Field(Of Control)(m, "NavStrip").Visible),
                              Tuple.Create(Of String, Func(Of Boolean))("mnu_view_statusbar", Function() Ui.Field(Of Control)(m, "tb_statusbar").Visible),
                              Tuple.Create(Of String, Func(Of Boolean))("mnu_view_ncfuncs", Function() m.ctlExplore.ShowNCFuncs),
                              Tuple.Create(Of String, Func(Of Boolean))("mnu_view_sim", Function() m.ctlExplore.ShowSimulation),
                              Tuple.Create(Of String, Func(Of Boolean))("tb_view_sim", Function() m.ctlExplore.ShowSimulation)}
                          For Each t In toggles
                              Dim item As ToolStripItem = Ui.Item(m, t.Item1)
                              Dim before As Boolean = t.Item2.Invoke()
                              Dim checkedBefore As Boolean = ShownChecked(item)
                              item.PerformClick()
                              ' The three flags require that the shown check matched the state
                              ' before the click, that the state flipped, and that the shown check
                              ' flipped with it. Booleans concatenate as "True" or "False".
                              states.Add(t.Item1 & ":" & (checkedBefore = before) & "," & (t.Item2.Invoke() = Not before) & "," & (ShownChecked(item) = Not before))
                              ' The second click restores the state, so each toggle starts from
                              ' the program's initial layout.
                              item.PerformClick()
                          Next
                      End Sub)
        Assert.Equal({"mnu_view_toolbar", "mnu_view_filetb", "mnu_view_statusbar", "mnu_view_ncfuncs", "mnu_view_sim", "tb_view_sim"}.Select(Function(i) i & ":True,True,True"), states)
    End Sub

    <Fact>
    Public Sub PaletteItemsShowAndCloseTheirPalettes()
        Dim states As New List(Of String)
        Ui.RunProgram(Sub(m)
                          m.OpenFile(FeaturesCopy())
                          Dim items As New List(Of Tuple(Of String, Type)) From {
                              Tuple.Create("mnu_view_toolpos", GetType(PalPosition)), Tuple.Create("tb_view_toolpos", GetType(PalPosition)),
                              Tuple.Create("mnu_view_feeds", GetType(PalFeeds)), Tuple.Create("tb_view_feeds", GetType(PalFeeds)),
                              Tuple.Create("mnu_view_cross_section", GetType(PalCrossSect)), Tuple.Create("tb_view_csect", GetType(PalCrossSect)),
                              Tuple.Create("mnu_view_execprops", GetType(PalExecProps)), Tuple.Create("tb_view_collide", GetType(PalContact))}
                          For Each t In items
                              Dim item As ToolStripItem = Ui.Item(m, t.Item1)
                              ' A palette counts as shown only while some visible form owned by
                              ' the main window has the expected type.
                              Dim shown As Func(Of Boolean) = Function() m.OwnedForms.Any(Function(f) f.GetType() Is t.Item2 AndAlso f.Visible)
                              item.PerformClick()
                              ' DoEvents lets the palette show or close before its visibility is
                              ' read.
                              Application.DoEvents()
                              Dim opened As String = shown() & "," & ShownChecked(item)
                              item.PerformClick()
                              Application.DoEvents()
                              ' The expected pattern is open and checked after the first click,
                              ' then hidden and unchecked after the second. The closing click also
                              ' leaves the next item starting with its palette closed.
                              states.Add(t.Item1 & ":" & opened & "," & shown() & "," & ShownChecked(item))
                          Next
                      End Sub)
        Assert.Equal({"mnu_view_toolpos", "tb_view_toolpos", "mnu_view_feeds", "tb_view_feeds", "mnu_view_cross_section", "tb_view_csect",
                      "mnu_view_execprops", "tb_view_collide"}.Select(Function(i) i & ":True,True,False,False"), states)
    End Sub

    ' ---- Simulate ------------------------------------------------------------------------------

    <Fact>
    Public Sub SimulateMenuStartsStopsAndStepsTheTool()
        Dim running As New List(Of Boolean)
        Dim positions As New List(Of String)
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' A new project with imported G-code gives a toolpath for the tool to
                          ' move along.
                          ClickChoosing(m, "mnu_import_fanuc", Ui.DataFile("part.nc"))
                          Dim view As AxSTEPNCLib.AxGeomView = m.ctlExplore.ViewCtl
                          For Each item As String In {"mnu_sim_forward", "mnu_sim_forward", "mnu_sim_backward"}
                              Ui.Item(m, item).PerformClick()
                              ' Two steps forward and one back leave the tool where the first step
                              ' put it. Positions 0 and 2 must therefore match, and position 1
                              ' must differ.
                              positions.Add(view.GetCurrentX() & " " & view.GetCurrentY() & " " & view.GetCurrentZ())
                          Next
                          Ui.Item(m, "mnu_sim_start").PerformClick()
                          running.Add(m.ctlExplore.MoveSimRunning())
                          ' The same item toggles: the first click starts the simulation and the
                          ' second stops it.
                          Ui.Item(m, "mnu_sim_start").PerformClick()
                          running.Add(m.ctlExplore.MoveSimRunning())
                      End Sub)
        Assert.NotEqual(positions(0), positions(1))
        Assert.Equal(positions(0), positions(2))
        Assert.Equal({True, False}, running)
    End Sub

    ' ---- Setup ---------------------------------------------------------------------------------

    <Fact>
    Public Sub DefaultUnitIsUsedByTheNextNewProject()
        Dim units As New List(Of StpData.UnitType)
        Ui.RunProgram(Sub(m)
                          ' Millimetres are set first and inches second, so whichever unit a new
                          ' project would get without the setting, one of the two checks differs
                          ' from it.
                          For Each item As String In {"mnu_dflt_unit_mm", "mnu_dflt_unit_inch"}
                              Ui.Item(m, item).PerformClick()
                              Ui.Item(m, "mnu_file_new").PerformClick()
                              units.Add(m.ctlExplore.Data.GetActiveUnits())
                          Next
                      End Sub)
        Assert.Equal(New StpData.UnitType() {StpData.UnitType.UnitMM, StpData.UnitType.UnitInch}, units.ToArray())
    End Sub

    <Fact>
    Public Sub PlacementOfTheWorkpieceOpensFromTheSetupMenu()
        Dim shown As List(Of String) = Nothing
        Dim enabled As String = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          m.ctlExplore.ImportWorkpiece(Ui.DataFile("box.stp"))
                          ' Only a workpiece exists, so only its placement item is expected to be
                          ' enabled.
                          enabled = String.Join(",", {"mnu_setup_placement_workpiece", "mnu_setup_placement_rawpiece", "mnu_setup_placement_fixture"} _
                                                    .Select(Function(i) Painted(Ui.Item(m, i)).Enabled))
                          shown = Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_placement_workpiece").PerformClick())
                      End Sub)
        Assert.Equal("True,False,False", enabled)
        Assert.Equal({"Placement - Workpiece"}, shown)
    End Sub

    <Fact>
    Public Sub SetupDialogsOpenOnlyForAProject()
        Dim items As String() = {"mnu_setup_startpoint", "mnu_setup_wpprops", "mnu_setup_params", "mnu_setup_toolcust"}
        Dim without As New List(Of String), withData As New List(Of String)
        Dim enabledWithout As String = Nothing, enabledWith As String = Nothing
        ' This list holds the four items whose enabled state is checked, including both setup
        ' sheet items. It is not the same as items, which holds the four dialogs that are opened.
        Dim setupEnabled As Func(Of Main, String) = Function(m) String.Join(",", {"mnu_setup_startpoint", "mnu_setup_wpprops", "mnu_setup_sheet_show", "mnu_setup_sheet_save"} _
                                                                                   .Select(Function(i) Painted(Ui.Item(m, i)).Enabled))
        Ui.RunProgram(Sub(m)
                          enabledWithout = setupEnabled(m)
                          For Each i As String In {"mnu_setup_params", "mnu_setup_toolcust"}
                              ' Machine parameters and custom tool settings are clicked with no
                              ' project open, and no modal may appear.
                              without.AddRange(Ui.WithModals(Sub() Ui.Item(m, i).PerformClick()))
                          Next
                          m.OpenFile(FeaturesCopy())
                          enabledWith = setupEnabled(m)
                          For Each i As String In items
                              withData.AddRange(Ui.WithModals(Sub() Ui.Item(m, i).PerformClick()))
                          Next
                      End Sub)
        Assert.Equal("False,False,False,False", enabledWithout)
        Assert.Empty(without)
        Assert.Equal("True,True,True,True", enabledWith)
        ' The captions must come in the order the items were clicked, one dialog each.
        Assert.Equal({"Machining Start Point", "Workpiece Properties", "Machine Tool Parameters", "Custom Tool Settings"}, withData)
    End Sub

    <Fact>
    Public Sub SetupSheetShowsAndSaves()
        Dim file As String = Ui.TempFile(".txt")
        Dim caption As String = Nothing, sheet As String = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(FeaturesCopy())
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_sheet_show").PerformClick(),
                                        Sub(f)
                                            caption = f.Text
                                            ' The sheet dialog is expected to be a DlgTextView,
                                            ' and the sheet text is read from its txtView box.
                                            sheet = CType(f, DlgTextView).txtView.Text
                                        End Sub)
                          ClickChoosing(m, "mnu_setup_sheet_save", file)
                      End Sub)
        Assert.Equal("Setup Sheet", caption)
        Assert.StartsWith("STEP-NC SETUP SHEET", sheet)
        Assert.Contains("Pocket roughing", sheet)
        ' Line endings are normalised to LF and ends trimmed, so the saved file only has to match
        ' the shown sheet in content.
        Assert.Equal(sheet.Replace(vbCrLf, vbLf).Trim(), System.IO.File.ReadAllText(file).Replace(vbCrLf, vbLf).Trim())
    End Sub

End Class

Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' The workplan tree (CtlExecTree) of a running program: structure edits, names, order,
''' enabling, saving, reopening and moving between opened designs.
''' </summary>
Public Class WorkplanTreeTests

    ''' <summary>
    ''' Returns the workplan tree control by reading the explorer's field named "treeWorkplans". The
    ''' lookup is by string, so renaming that field breaks every helper and test here.
    ''' </summary>
    Friend Shared Function Tree(ByVal m As Main) As CtlExecTree
        Return Ui.Field(Of CtlExecTree)(m.ctlExplore, "treeWorkplans")
    End Function

    ''' <summary>
    ''' Returns the TreeView held in the tree control's "treeVals" field. The tests select, check
    ''' and inspect nodes directly on it.
    ''' </summary>
    Friend Shared Function Nodes(ByVal m As Main) As TreeView
        Return Ui.Field(Of TreeView)(Tree(m), "treeVals")
    End Function

    ''' <summary>The tree as lines of "  " per level and the node text.</summary>
    Friend Shared Function Outline(ByVal tv As TreeView) As String
        ' Walks the tree depth-first, writing each node before its children and indenting it two
        ' spaces per level. For example, the project root has no indent, "Main Workplan" has 2
        ' spaces and "Roughing" has 4. Every line ends with vbLf, the last one too, so expected
        ' outlines must end with vbLf.
        Dim sb As New System.Text.StringBuilder
        ' The lambda calls itself, so the variable is declared first (as Nothing) and assigned
        ' afterwards; that makes the recursive call inside it legal.
        Dim walk As Action(Of TreeNodeCollection, Integer) = Nothing
        walk = Sub(ns, depth)
                   For Each n As TreeNode In ns
                       sb.Append(New String(" "c, depth * 2)).Append(n.Text).Append(vbLf)
                       walk(n.Nodes, depth + 1)
                   Next
               End Sub
        ' Starts from the top-level nodes at depth 0.
        walk(tv.Nodes, 0)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Selects the node before clicking the named toolbar item, so the command runs with that node
    ''' as the tree's current selection.
    ''' </summary>
    Private Shared Sub Click(ByVal m As Main, ByVal node As TreeNode, ByVal item As String)
        Nodes(m).SelectedNode = node
        Ui.Item(Tree(m), item).PerformClick()
    End Sub

    ''' <summary>Renames a node as a user does: starts the edit, types the name and ends it.</summary>
    Private Shared Sub Rename(ByVal m As Main, ByVal node As TreeNode, ByVal name As String)
        ' BeginNameEdit is a non-public instance method, so it is reached by reflection. If it is
        ' renamed or made Shared, GetMethod returns Nothing and the Invoke call throws.
        GetType(CtlExecTree).GetMethod("BeginNameEdit", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Tree(m), New Object() {node})
        ' The edit shows a TextBox on the TreeView. Single demands exactly one visible TextBox, so
        ' a missing editor or a second visible one throws.
        Nodes(m).Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = name
        ' Passing False commits the label edit instead of cancelling it, as pressing Enter would.
        node.EndEdit(False)
    End Sub

    ''' <summary>A new project with a workplan holding two workingsteps and a display message.</summary>
    Friend Shared Sub BuildProject(ByVal m As Main)
        ' Starts a fresh project and shows NC functions so the display message appears in the
        ' tree. Editing is switched on with tb_editable before any structure command runs.
        Ui.Item(m, "mnu_file_new").PerformClick()
        m.ctlExplore.ShowNCFuncs = True
        Dim tv As TreeView = Nodes(m)
        Ui.Item(Tree(m), "tb_editable").PerformClick()
        Click(m, tv.Nodes(0), "tb_new_wkplan")
        ' The path runs from the project root to Main Workplan to the workplan just added as its
        ' first child, matching the outline checked in the first test.
        Dim plan As TreeNode = tv.Nodes(0).Nodes(0).Nodes(0)
        Rename(m, plan, "Roughing")
        Click(m, plan, "tb_new_ws")
        Rename(m, plan.Nodes(0), "Face top")
        ' With "Face top" selected, the new workingstep lands at index 1, after it. That gives the
        ' order Face top, Pocket that the outline assert expects.
        Click(m, plan.Nodes(0), "tb_new_ws")
        Rename(m, plan.Nodes(1), "Pocket")
        Nodes(m).SelectedNode = plan.Nodes(1)
        Ui.Item(Tree(m), "tb_new_ncfunc").PerformClick()
        ' The NC-function command opens DlgMakeNCFunc. Single requires exactly one such form to be
        ' open.
        Dim dlg As DlgMakeNCFunc = Application.OpenForms.OfType(Of DlgMakeNCFunc)().Single()
        dlg.optPPrint.Checked = True
        dlg.txtPPrint.Text = "Check the clamps"
        ' With this choice the message ends up after "Pocket", as the last child of the workplan
        ' in the expected outline.
        Ui.Field(Of ComboBox)(dlg, "pickInsert").SelectedIndex = 1
        dlg.OK_Button.PerformClick()
    End Sub

    <Fact>
    Public Sub NewProjectGetsWorkplanWorkingstepsAndFunctionInTheTree()
        Dim outline As String = Nothing
        Dim plan As String = Nothing, last As String = Nothing
        Ui.RunProgram(Sub(m)
                          BuildProject(m)
                          outline = WorkplanTreeTests.Outline(Nodes(m))
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' The first nested executable of the main workplan is the Roughing plan.
                          ' Index 2 inside it is the third child, the display message that follows
                          ' the two workingsteps.
                          Dim nPlan As Integer = find.GetNestedExecutableNext(find.GetMainWorkplan(), 0)
                          plan = find.GetExecutableType(nPlan)
                          last = find.GetFunctionDisplayMessage(find.GetNestedExecutableNext(nPlan, 2))
                      End Sub)
        ' The three children of Roughing sit at six spaces, one level below Roughing's four.
        Assert.Equal("New Project" & vbLf & "  Main Workplan" & vbLf & "    Roughing" & vbLf & "      Face top" & vbLf &
                     "      Pocket" & vbLf & "      Check the clamps" & vbLf, outline)
        Assert.Equal("WORKPLAN", plan)
        Assert.Equal("Check the clamps", last)
    End Sub

    <Fact>
    Public Sub MovesDeletesAndDisablesExecutables()
        Dim afterMoves As String = Nothing, afterDelete As String = Nothing
        Dim enabled As Integer = -1, profile As Integer = -1
        Ui.RunProgram(Sub(m)
                          BuildProject(m)
                          Dim plan As TreeNode = Nodes(m).Nodes(0).Nodes(0).Nodes(0)
                          ' Moving "Pocket" (index 1) up swaps it with "Face top", giving Pocket,
                          ' Face top, Check the clamps.
                          Click(m, plan.Nodes(1), "tb_up")
                          afterMoves = String.Join(",", plan.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                          ' Index 2 is now the display message. Deleting it needs confirmation in
                          ' a modal form, answered with Yes.
                          Ui.WithModals(Sub() Click(m, plan.Nodes(2), "tb_delete"), Sub(f) Ui.Press(f, "Yes"))
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' Reads the remaining children from the STEP-NC data by executable id,
                          ' then appends the tree's node texts after "|". The assert therefore
                          ' checks that the data and the tree agree: both must read Pocket,Face
                          ' top.
                          afterDelete = String.Join(",", Enumerable.Range(0, find.GetNestedExecutableCount(Ui.Id(plan))) _
                                                    .Select(Function(i) find.GetExecutableName(find.GetNestedExecutableNext(Ui.Id(plan), i))))
                          afterDelete &= "|" & String.Join(",", plan.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                          Ui.Item(Tree(m), "tb_enable").PerformClick()
                          plan.Nodes(0).Checked = False
                          ' Leaving enable mode writes no enable state.
                          Ui.Item(Tree(m), "tb_enable").PerformClick()
                          ' Packs two flags into one number: Pocket's flag times 10 plus Face
                          ' top's. The expected value 1 means Pocket is 0 (the uncheck held) and
                          ' Face top is 1.
                          enabled = m.ctlExplore.Data.oApt.GetCNCexportExecIsEnabled(Ui.Id(plan.Nodes(0))) * 10 +
                                    m.ctlExplore.Data.oApt.GetCNCexportExecIsEnabled(Ui.Id(plan.Nodes(1)))
                          ' Uses the pop-up's base-feed command on Pocket; the
                          ' speed-profile-active value read back for it must then be 1.
                          Popup(m, plan.Nodes(0), "pop_base_feed")
                          profile = m.ctlExplore.Data.oApt.GetCNCexportExecSpeedprofileActive(Ui.Id(plan.Nodes(0)))
                      End Sub)
        Assert.Equal("Pocket,Face top,Check the clamps", afterMoves)
        Assert.Equal("Pocket,Face top|Pocket,Face top", afterDelete)
        Assert.Equal(1, enabled)
        Assert.Equal(1, profile)
    End Sub

    <Fact>
    Public Sub SavedProjectReopensWithTheSameTree()
        ' A GUID in the name keeps repeated runs from writing to the same temp file.
        Dim file As String = Path.Combine(Path.GetTempPath(), "tree_" & Guid.NewGuid().ToString("N") & ".stp")
        Dim before As String = Nothing, after As String = Nothing
        Ui.RunProgram(Sub(m)
                          BuildProject(m)
                          Ui.WithModals(Sub() m.ctlExplore.SaveAs(file))
                          before = Outline(Nodes(m))
                          m.OpenFile(file)
                          after = Outline(Nodes(m))
                      End Sub)
        Assert.StartsWith("ISO-10303-21;", System.IO.File.ReadAllText(file))
        ' Removes "New Project" from both outlines, so only the root label may differ between
        ' saving and reopening; every node below it must match.
        Assert.Equal(before.Replace("New Project", ""), after.Replace("New Project", ""))
    End Sub

    <Fact>
    Public Sub MovesBackAndForthBetweenOpenedDesigns()
        Dim first As String = Path.Combine(Path.GetTempPath(), "first_" & Guid.NewGuid().ToString("N") & ".stp")
        Dim second As String = Path.Combine(Path.GetTempPath(), "second_" & Guid.NewGuid().ToString("N") & ".stp")
        Dim titles As New List(Of String)
        Ui.RunProgram(Sub(m)
                          BuildProject(m)
                          m.ctlExplore.SaveAs(first)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          m.ctlExplore.SaveAs(second)
                          m.OpenFile(first)
                          m.OpenFile(second)
                          Ui.Item(m, "nav_back").PerformClick()
                          ' Each record holds the current file name and whether "Roughing" is in
                          ' the tree. Only the first design has it, because the second was saved
                          ' from an empty new project.
                          titles.Add(m.ctlExplore.Data.strFileName & "|" & Outline(Nodes(m)).Contains("Roughing").ToString())
                          Ui.Item(m, "nav_fwd").PerformClick()
                          titles.Add(m.ctlExplore.Data.strFileName & "|" & Outline(Nodes(m)).Contains("Roughing").ToString())
                          Dim designs As ToolStripDropDownItem = CType(Ui.Item(m, "nav_designs"), ToolStripDropDownItem)
                          designs.ShowDropDown()
                          ' Drop-down items are matched by the file name alone, without its
                          ' directory.
                          Dim item As ToolStripItem = designs.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = Path.GetFileName(first))
                          item.PerformClick()
                          designs.HideDropDown()
                          titles.Add(m.ctlExplore.Data.strFileName & "|" & Outline(Nodes(m)).Contains("Roughing").ToString())
                      End Sub)
        Assert.Equal({first & "|True", second & "|False", first & "|True"}, titles)
    End Sub

    ''' <summary>Right-clicks the node as a user does and clicks the pop-up item.</summary>
    Friend Shared Sub Popup(ByVal m As Main, ByVal node As TreeNode, ByVal item As String, Optional ByVal answer As Action(Of Form) = Nothing)
        ' EnsureVisible scrolls the node into view so its Bounds lie inside the TreeView. The
        ' right-button press then lands 2 pixels inside the node's top-left corner. OnMouseDown is
        ' protected, so it is invoked by reflection.
        node.EnsureVisible()
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Nodes(m), New Object() {New MouseEventArgs(MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)})
        Try
            ' The optional answer is passed to Ui.WithModals so a command that opens a dialog can
            ' be answered.
            Ui.WithModals(Sub() Ui.Item(Tree(m), item).PerformClick(), answer)
        Finally
            ' Closing the context menu in Finally ensures it is closed even if the click throws,
            ' so it does not stay open for later steps.
            Ui.Field(Of ContextMenuStrip)(Tree(m), "mnu_pop").Close()
        End Try
    End Sub

    <Fact>
    Public Sub WorkplanBecomesSelectiveAndBack()
        Dim tags As New List(Of String)
        Ui.RunProgram(Sub(m)
                          BuildProject(m)
                          Dim plan As TreeNode = Nodes(m).Nodes(0).Nodes(0).Nodes(0)
                          ' The id is taken before the conversion. Later steps find the node again
                          ' with FindExec(id) instead of reusing plan.
                          Dim id As Integer = Ui.Id(plan)
                          Popup(m, plan, "pop_to_selective")
                          ' Records the node's Tag together with the data's IsSelective result.
                          ' The expected pair is "SELECTIVE 1" after converting, then "WORKPLAN 0"
                          ' after converting back.
                          tags.Add(CStr(Tree(m).FindExec(id).Tag) & " " & m.ctlExplore.Data.oFind.IsSelective(id))
                          Popup(m, Tree(m).FindExec(id), "pop_to_workplan")
                          tags.Add(CStr(Tree(m).FindExec(id).Tag) & " " & m.ctlExplore.Data.oFind.IsSelective(id))
                      End Sub)
        Assert.Equal({"SELECTIVE 1", "WORKPLAN 0"}, tags)
    End Sub

    ''' <summary>
    ''' A workingstep linked by STRL to a workingstep of a saved design takes its toolpaths and its
    ''' tool's values from there, and following the link, or typing it, opens that design.
    ''' </summary>
    <Fact>
    Public Sub StrlLinkImportsFromTheLinkedDesignAndIsFollowed()
        Dim source As String = Path.Combine(Path.GetTempPath(), "strl_" & Guid.NewGuid().ToString("N") & ".stp")
        Dim link As String = Nothing
        Dim paths, diameter As Double
        Dim followed As String = Nothing, typed As String = Nothing
        Dim blank As List(Of String) = Nothing, selected As New List(Of Boolean)
        Ui.RunProgram(Sub(m)
                          Dim data As StpData = m.ctlExplore.Data
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' Imports an NC program through the file chooser, which builds a
                          ' workplan of workingsteps in the new project.
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_import_fanuc").PerformClick(), Ui.ChooseFile(Ui.DataFile("part.nc")))
                          Dim rough As TreeNode = Nodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                          ' Sets the tool diameter to 0.75 before saving, so importing tool values
                          ' later can be told apart from the default tool that BuildProject
                          ' creates.
                          data.oProcess.SetToolDiameter(data.oFind.GetWorkingstepTool(Ui.Id(rough)), 0.75)
                          m.ctlExplore.SaveAs(source)
                          Nodes(m).SelectedNode = rough
                          ' Captures the link of the selected workingstep. The assert requires it
                          ' to begin with "STRL:", the saved path and "#".
                          link = m.ctlExplore.STRLCaptureAsText()

                          BuildProject(m)
                          Dim ws As TreeNode = Nodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                          Dim id As Integer = Ui.Id(ws)
                          ' Types the captured link into the STRL dialog's text box and confirms
                          ' with OK.
                          Popup(m, ws, "pop_edit_strl", Sub(f)
                                                            Ui.Field(Of TextBox)(f, "txtSTRL").Text = link
                                                            Ui.Press(f, "OK")
                                                        End Sub)
                          ' Importing from the link brings in the linked workingstep's toolpaths;
                          ' the expected path count is 4.
                          Popup(m, Tree(m).FindExec(id), "pop_import_workstep")
                          paths = data.oFind.GetWorkingstepPathCount(id)
                          ' Checks that the tree selection is the imported workingstep.
                          selected.Add(Ui.Id(Nodes(m).SelectedNode) = id)
                          Popup(m, Tree(m).FindExec(id), "pop_import_toolparams")
                          Dim set_ As Integer
                          ' set_ receives an extra output value from GetToolDiameter that the test
                          ' does not check.
                          diameter = data.oFind.GetToolDiameter(data.oFind.GetWorkingstepTool(id), set_)
                          ' Checks that the tool tree's selection is this workingstep's tool.
                          selected.Add(Ui.Id(Ui.Field(Of TreeView)(ToolTests.Tree(m), "treeVals").SelectedNode) = data.oFind.GetWorkingstepTool(id))
                          ' Following the link opens the saved design, so strFileName must equal
                          ' source.
                          Popup(m, Tree(m).FindExec(id), "pop_follow_strl")
                          followed = data.strFileName
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' Typing the same link into the address box and pressing go must also
                          ' open source.
                          m.nav_text.Text = link
                          Ui.Item(m, "nav_go").PerformClick()
                          typed = data.strFileName
                          m.nav_text.Text = ""
                          ' With a blank address, the list returned by WithModals must hold
                          ' exactly one entry.
                          blank = Ui.WithModals(Sub() Ui.Item(m, "nav_go").PerformClick())
                      End Sub)
        Assert.StartsWith("STRL:" & source & "#", link)
        Assert.Equal(4, paths)
        Assert.Equal(0.75, diameter)
        Assert.Equal({True, True}, selected) ' the imported workingstep, then its tool
        Assert.Equal(source, followed)
        Assert.Equal(source, typed)
        Assert.Equal(1, blank.Count)
    End Sub

    <Fact>
    Public Sub PopupOfAWorkingstepOffersDeleteAndFeatureProperties()
        Dim offered As String = Nothing, grid As String = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(Ui.DataFile("features.stp"))
                          Popup(m, Nodes(m).Nodes(0).Nodes(0).Nodes(0), "pop_properties")
                          ' Records whether the delete item is available and the text of the
                          ' properties item; the expected values are True and "Feature
                          ' Properties".
                          offered = Ui.Item(Tree(m), "pop_delete").Available & " " & Ui.Item(Tree(m), "pop_properties").Text
                          Dim info As DlgFeatureInfo = Application.OpenForms.OfType(Of DlgFeatureInfo)().Single()
                          ' The first row, second cell of the position grid holds the feature's
                          ' name, expected to be "pocket1".
                          grid = CStr(Ui.Field(Of DataGridView)(info, "grid_pos").Rows(0).Cells(1).Value)
                          info.Close()
                      End Sub)
        Assert.Equal("True Feature Properties", offered)
        Assert.Equal("pocket1", grid)
    End Sub

    ''' <summary>
    ''' Add Nearby Faces of one workingstep (Manage Faces), then Add Faces to All Workingsteps of
    ''' the workplan: the box faces the toolpaths run along (bottom, front, left) join each feature.
    ''' </summary>
    <Fact>
    Public Sub NearbyFacesJoinTheWorkingsteps()
        Dim added As New List(Of String)
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_import_workpiece").PerformClick(), Ui.ChooseFile(Ui.DataFile("box.stp")))
                          ' Selects the root before reading the box's face ids; their order gives
                          ' the indexes reported below.
                          Nodes(m).SelectedNode = Nodes(m).Nodes(0)
                          Dim box As List(Of Integer) = ToleranceTests.Faces(m)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_import_fanuc").PerformClick(), Ui.ChooseFile(Ui.DataFile("part.nc")))
                          Dim plan As TreeNode = Nodes(m).Nodes(0).Nodes(0).Nodes(0)
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' Maps each face of a node's feature to its index in the box list. A
                          ' face not found in the box list would give -1.
                          Dim faces As Func(Of TreeNode, String) = Function(n) String.Join(",", Enumerable.Range(0, find.GetFeatureFaceCount(Ui.Id(n))) _
                                                                       .Select(Function(i) box.IndexOf(find.GetFeatureFaceNext(Ui.Id(n), i))))
                          Popup(m, plan.Nodes(0), "pop_edit_faces")
                          Dim dlg As DlgFaceManage = Application.OpenForms.OfType(Of DlgFaceManage)().Single()
                          ' Adds nearby faces to the first workingstep only, so the second stays
                          ' empty: "0,2,4|".
                          Ui.Item(dlg.lstFace, "cmdAddNearby").PerformClick()
                          dlg.Close()
                          added.Add(faces(plan.Nodes(0)) & "|" & faces(plan.Nodes(1)))
                          ' The same command on the workplan node adds faces to every workingstep,
                          ' so both read 0,2,4.
                          Popup(m, plan, "pop_edit_faces")
                          added.Add(faces(plan.Nodes(0)) & "|" & faces(plan.Nodes(1)))
                      End Sub)
        ' Faces of box.stp: 0 bottom, 2 front, 4 left.
        Assert.Equal({"0,2,4|", "0,2,4|0,2,4"}, added)
    End Sub

    <Fact>
    Public Sub Ap224FileOpensWithAWorkingstepForEachFeatureAndIsKeptAs238()
        Dim file As String = Path.Combine(Path.GetTempPath(), "part_" & Guid.NewGuid().ToString("N") & ".224")
        ' The file is a copy of features.stp given a ".224" extension, so it opens through the
        ' AP224 path.
        System.IO.File.Copy(Ui.DataFile("features.stp"), file)
        Dim outline As String = Nothing, name As String = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_file_open").PerformClick(), Ui.ChooseFile(file))
                          outline = WorkplanTreeTests.Outline(Nodes(m))
                          name = m.ctlExplore.Data.strFileName
                      End Sub)
        Assert.Contains("    pocket1" & vbLf, outline)
        ' The design keeps the same path with its last three characters replaced by "238"; for
        ' example, "part_x.224" becomes "part_x.238".
        Assert.Equal(file.Substring(0, file.Length - 3) & "238", name)
        ' The converted file must also exist on disk.
        Assert.True(System.IO.File.Exists(name))
    End Sub

End Class

Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' Tools of a running program: the tool tree (CtlToolTree) and its edits, ISO 13399 tool data,
''' tool advice, feeds of the feeds palette, machine parameters, custom flute counts and the
''' setup sheet. The tools come in with part.nc (T1 flat end mill, T2 ball end mill).
''' </summary>
Public Class ToolTests

    ''' <summary>
    ''' Reads the private field treeToolProp of the explorer control by name, so renaming that field
    ''' in the program breaks every test here.
    ''' </summary>
    Friend Shared Function Tree(ByVal m As Main) As CtlToolTree
        Return Ui.Field(Of CtlToolTree)(m.ctlExplore, "treeToolProp")
    End Function

    Private Shared Function Nodes(ByVal m As Main) As TreeView
        ' The top-level nodes of treeVals are the tools in import order, so index 0 is T1 and
        ' index 1 is T2 of part.nc.
        Return Ui.Field(Of TreeView)(Tree(m), "treeVals")
    End Function

    ''' <summary>A new project with part.nc imported through Import > Fanuc, showing the tool tab.</summary>
    Private Shared Sub ImportPart(ByVal m As Main, Optional ByVal showTools As Boolean = True)
        ' Starting a new project before each import means the tool list holds only the tools of
        ' part.nc.
        Ui.Item(m, "mnu_file_new").PerformClick()
        ' WithModals runs the menu click and answers the file dialog it opens with part.nc.
        Ui.WithModals(Sub() Ui.Item(m, "mnu_import_fanuc").PerformClick(), Ui.ChooseFile(Ui.DataFile("part.nc")))
        ' Passing False leaves the tabs as they are, so a test can work in the workplan tree
        ' instead.
        If showTools Then ShowToolTab(m)
    End Sub

    Private Shared Sub ShowToolTab(ByVal m As Main)
        Ui.Field(Of TabControl)(m.ctlExplore, "tabsProg").SelectedTab = Ui.Field(Of TabPage)(m.ctlExplore, "tabToolProp")
    End Sub

    ''' <summary>The child of the node whose tag is tag.</summary>
    Private Shared Function Prop(ByVal tool As TreeNode, ByVal tag As String) As TreeNode
        ' Children whose Tag is Nothing never match. A tag no child carries returns Nothing, and
        ' the next Popup on that result then fails at EnsureVisible.
        Return tool.Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) CStr(n.Tag) = tag)
    End Function

    ''' <summary>
    ''' Right-clicks the node of the tool tree and clicks the pop-up item named item, or the item
    ''' of the Add/Edit Tool Parameter submenu whose text is item.
    ''' </summary>
    Private Shared Sub Popup(ByVal m As Main, ByVal node As TreeNode, ByVal item As String)
        ' The right mouse-down is raised on the node's tree before any item is clicked, just as a
        ' user would do it.
        Mouse(node, "OnMouseDown", MouseButtons.Right)
        Try
            Dim add As ToolStripMenuItem = Ui.Field(Of ToolStripMenuItem)(Tree(m), "pop_addprop_menu")
            ' The submenu is searched first by visible text, so "Flute Count" matches there. A
            ' name such as "pop_editnom" matches no text and falls back to an item looked up by
            ' name on the tree control.
            Dim it As ToolStripItem = If(add.DropDownItems.Cast(Of ToolStripItem)().FirstOrDefault(Function(i) i.Text = item), Ui.Item(Tree(m), item))
            it.PerformClick()
        Finally
            ' Closing the menu in Finally means the next Popup starts with it shut, even when the
            ' click throws.
            Ui.Field(Of ContextMenuStrip)(Tree(m), "mnu_pop").Close()
        End Try
    End Sub

    ''' <summary>Sends the node's tree a mouse event at the node, as a click or a hover does.</summary>
    Private Shared Sub Mouse(ByVal node As TreeNode, ByVal handler As String, ByVal button As MouseButtons)
        ' EnsureVisible is called first so Bounds is the node's place on screen. The event point
        ' is then set 2 pixels in from its top-left corner, inside the label.
        node.EnsureVisible()
        ' OnMouseDown and OnMouseMove are protected members of Control, so they can only be
        ' invoked through reflection with NonPublic.
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(node.TreeView, New Object() {New MouseEventArgs(button, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)})
    End Sub

    ''' <summary>Types the text into the label edit the tree has opened and ends it.</summary>
    Private Shared Sub Type(ByVal m As Main, ByVal text As String)
        ' Single requires exactly one visible TextBox among the tree's child controls, so a label
        ' edit must already be open. EndEdit(False) commits the text rather than cancelling it.
        Dim node As TreeNode = Nodes(m).SelectedNode
        Nodes(m).Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = text
        node.EndEdit(False)
    End Sub

    ''' <summary>The lines of the node and the nodes below it.</summary>
    Private Shared Function Lines(ByVal n As TreeNode) As String()
        ' Lines walks the tree depth first: the node's own text comes first, then each child's
        ' lines in turn. A tool with children A (holding a1) and B gives {tool, A, a1, B}.
        Return New String() {n.Text}.Concat(n.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) Lines(c))).ToArray()
    End Function

    ''' <summary>Edits a property of the tool through its pop-up item, adding the property first when named.</summary>
    Private Shared Sub EditProp(ByVal m As Main, ByVal tool As TreeNode, ByVal tag As String, ByVal text As String, Optional ByVal add As String = Nothing)
        ' The add item is the submenu text. The property is added first so that Prop can find its
        ' node before the edit.
        If add IsNot Nothing Then Popup(m, tool, add)
        Popup(m, Prop(tool, tag), "pop_editnom")
        Type(m, text)
    End Sub

    ''' <summary>
    ''' An answer for the folder browser: opens the folders of its tree down to the path, selects
    ''' it and presses OK.
    ''' </summary>
    Private Shared Function ChooseFolder(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Dim folders As TreeView = f.Controls.OfType(Of TreeView)().Single()
                   ' RealPath is read by reflection from whatever node type the folder browser
                   ' uses. Its value is compared as a string with "/" separators.
                   Dim real As Func(Of TreeNode, String) = Function(n) CStr(n.GetType().GetProperty("RealPath", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(n, Nothing))
                   ' A node leads to the target if it is a root, the computer node, or a folder
                   ' prefix of the path. For the path "C:/tmp/x", the node "C:/tmp" gives
                   ' "C:/tmp/x/".StartsWith("C:/tmp/") and is true, while "C:/tm" gives "C:/tm/"
                   ' and is false. TrimEnd turns "C:/" into "C:" so the slash is not doubled.
                   Dim leads As Func(Of TreeNode, Boolean) = Function(n) n.Parent Is Nothing OrElse real(n) = "MyComputer://" OrElse
                                                                       (path & "/").StartsWith(real(n).TrimEnd("/"c) & "/")
                   Dim level As TreeNodeCollection = folders.Nodes
                   Do
                       ' An exact match is selected and ends the search. Otherwise the first
                       ' leading node is expanded and its children become the next level.
                       Dim found As TreeNode = level.Cast(Of TreeNode)().FirstOrDefault(Function(n) real(n) = path)
                       If found IsNot Nothing Then
                           folders.SelectedNode = found
                           Exit Do
                       End If
                       Dim nextNode As TreeNode = level.Cast(Of TreeNode)().FirstOrDefault(leads)
                       ' If no node leads on, the loop stops and OK is pressed with whatever
                       ' selection the browser holds.
                       If nextNode Is Nothing Then Exit Do
                       nextNode.Expand()
                       level = nextNode.Nodes
                   Loop
                   Ui.Press(f, "OK")
               End Sub
    End Function

    <Fact>
    Public Sub ToolPropertiesEditedInTheTreeReadBackAfterSaveAndReopen()
        ' The project is saved to a temporary .stp file and opened again from it.
        Dim file As String = Ui.TempFile(".stp")
        ' Values are captured inside the RunProgram lambda and only asserted after it returns.
        Dim before As String() = Nothing, after As String() = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          Dim t1 As TreeNode = Nodes(m).Nodes(0)
                          EditProp(m, t1, "PROP-DIAMETER", "0.5")
                          EditProp(m, t1, "PROP-FLUTES", "4", "Flute Count")
                          EditProp(m, t1, "PROP-HAND", "Right", "Hand of Cut")
                          ' Renaming uses the same label-edit path as the property edits: a pop-up
                          ' item first, then Type.
                          Popup(m, t1, "pop_edname")
                          Type(m, "Flat 1/2")
                          before = Lines(Nodes(m).Nodes(0))
                          ' The save, the new project and the open happen in that order, so after
                          ' is built only from the reread file.
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_file_saveas").PerformClick(), Ui.ChooseFile(file))
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_file_open").PerformClick(), Ui.ChooseFile(file))
                          after = Lines(Nodes(m).Nodes(0))
                      End Sub)
        ' "Right" was typed, yet "right" is shown. The renamed tool also shows " - Flat 1/2" as
        ' its header line.
        Assert.Equal({" - Flat 1/2", "Tool Number = 1", "Diameter = 0.5", "Functional Length = <none>", "Flute Count = 4",
                      "Hand of Cut = right", "Shape Workpiece = NONE", "Workingsteps", "ROUGH POCKET"}, before)
        Assert.Equal(before, after)
    End Sub

    <Fact>
    Public Sub BadNumbersAndAWrongHandOfCutAreRefused()
        Dim shown As String() = Nothing
        Dim diameter As Double, flutes As Integer, hand As String = Nothing, isSet As Integer
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          Dim t1 As TreeNode = Nodes(m).Nodes(0)
                          EditProp(m, t1, "PROP-DIAMETER", "0.5")
                          EditProp(m, t1, "PROP-FLUTES", "4", "Flute Count")
                          EditProp(m, t1, "PROP-HAND", "left", "Hand of Cut")
                          ' Each invalid entry follows a valid one for the same property, so
                          ' refusal means the earlier value stays.
                          EditProp(m, t1, "PROP-DIAMETER", "half")
                          EditProp(m, t1, "PROP-FLUTES", "2.5")
                          EditProp(m, t1, "PROP-HAND", "sideways")
                          ' Skip(2) drops the tool header and the Tool Number line. Take(4) keeps
                          ' the Diameter, Functional Length, Flute Count and Hand of Cut lines.
                          shown = Lines(t1).Skip(2).Take(4).ToArray()
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' isSet is overwritten by each of the three Finder calls and is never
                          ' asserted.
                          diameter = find.GetToolDiameter(Ui.Id(t1), isSet)
                          flutes = find.GetToolFluteNumber(Ui.Id(t1), isSet)
                          hand = find.GetToolHandOfCut(Ui.Id(t1), isSet)
                      End Sub)
        Assert.Equal({"Diameter = 0.5", "Functional Length = <none>", "Flute Count = 4", "Hand of Cut = left"}, shown)
        Assert.Equal(0.5, diameter)
        Assert.Equal(4, flutes)
        Assert.Equal("left", hand)
    End Sub

    <Fact>
    Public Sub DeleteToolParametersKeepsNumberAndName()
        Dim shown As String() = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          Dim t1 As TreeNode = Nodes(m).Nodes(0)
                          EditProp(m, t1, "PROP-DIAMETER", "0.5")
                          EditProp(m, t1, "PROP-HAND", "right", "Hand of Cut")
                          Popup(m, t1, "pop_deletetool")
                          shown = Lines(Nodes(m).Nodes(0))
                      End Sub)
        Assert.Equal({" - FLAT END MILL 0.5", "Tool Number = 1", "Diameter = <none>", "Functional Length = <none>",
                      "Shape Workpiece = NONE", "Workingsteps", "ROUGH POCKET"}, shown)
    End Sub

    <Fact>
    Public Sub ResetToolPropertiesAndApplyToolAdvice()
        Dim shown As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ' tools.stp is opened directly, not imported, so its tool data comes
                          ' from the file itself.
                          m.OpenFile(Ui.DataFile("tools.stp"))
                          ShowToolTab(m)
                          Dim diameter As Func(Of String) = Function() Prop(Nodes(m).Nodes(0), "PROP-DIAMETER").Text
                          shown.Add(diameter())
                          Ui.Item(m, "mnu_tol_apply_advice").PerformClick()
                          shown.Add(diameter())
                          Ui.Item(m, "mnu_reset_toolprop").PerformClick()
                          shown.Add(diameter())
                      End Sub)
        ' The parenthesised pair moves from (0.48, 0.49) to (0.49, 0.49) after advice and
        ' disappears entirely after the reset.
        Assert.Equal({"Diameter = 0.5 (0.48, 0.49)", "Diameter = 0.5 (0.49, 0.49)", "Diameter = 0.5"}, shown)
    End Sub

    <Fact>
    Public Sub ImportsIso13399ToolDataFromAFolder()
        ' The temporary name is used as a directory, which the next line creates.
        Dim dir As String = Ui.TempFile("")
        Directory.CreateDirectory(dir)
        ' Each line of the file is a key=value pair.
        System.IO.File.WriteAllLines(Path.Combine(dir, "t1.txt"), {"number=1", "diameter=0.5", "flute_count=4", "grade=P25"})
        Dim shown As String() = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_import_iso13399").PerformClick(), ChooseFolder(dir))
                          shown = Lines(Nodes(m).Nodes(0))
                      End Sub)
        ' The ISO 13399 node lists the file's pairs in file order with " = ". Diameter and Flute
        ' Count also show up among the tool's own properties.
        Assert.Equal({" - FLAT END MILL 0.5", "Tool Number = 1", "Diameter = 0.5", "Functional Length = <none>", "Flute Count = 4",
                      "Shape Workpiece = NONE", "ISO 13399 Parameters", "number = 1", "diameter = 0.5", "flute_count = 4", "grade = P25",
                      "Workingsteps", "ROUGH POCKET"}, shown)
    End Sub

    <Fact>
    Public Sub FeedsEditedInTheFeedsPaletteShowInTheToolTree()
        Dim feeds As Double() = Nothing
        Dim dirs As String() = Nothing
        Dim design As New List(Of String)
        Dim tip As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          ' The feeds palette is opened and T1 is selected before its grid is
                          ' read.
                          Ui.Item(m, "mnu_view_feeds").PerformClick()
                          Dim t1 As TreeNode = Nodes(m).Nodes(0)
                          Nodes(m).SelectedNode = t1
                          Dim pal As PalFeeds = Ui.Field(Of PalFeeds)(m, "oFeeds")
                          Dim grid As DataGridView = pal.dv
                          ' A feed, then a negative spindle speed, typed in the first of the two rows, each ended by Enter.
                          For Each edit As String() In {New String() {"Feed", "5"}, New String() {"Spindle", "-1200"}}
                              ' Each edit goes through BeginEdit on the named cell of row 0 and
                              ' the editing control's Text.
                              grid.CurrentCell = grid.Rows(0).Cells(edit(0))
                              grid.BeginEdit(True)
                              grid.EditingControl.Text = edit(1)
                              ' Enter is sent through the grid's protected ProcessDialogKey so the
                              ' edit ends as a keypress would end it. DoEvents then lets queued
                              ' messages run before the next cell.
                              GetType(DataGridView).GetMethod("ProcessDialogKey", BindingFlags.Instance Or BindingFlags.NonPublic) _
                                  .Invoke(grid, New Object() {Keys.Enter})
                              Application.DoEvents()
                          Next
                          ' Feeds are read back from the grid rows, while design reads them from
                          ' the Finder's technology list.
                          feeds = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDbl(r.Cells("Feed").Value)).ToArray()
                          dirs = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1}", r.Cells("Spindle").Value, r.Cells("Dir").Value)).ToArray()
                          For i As Integer = 0 To m.ctlExplore.Data.oFind.GetTechnologyAllCount() - 1
                              Dim feed, speed As Double
                              m.ctlExplore.Data.oFind.GetTechnologyAllNext(i, feed, speed)
                              design.Add(feed & " " & speed)
                          Next
                          ' A mouse move over T1 is raised so the tree fills in the node's
                          ' ToolTipText.
                          Mouse(t1, "OnMouseMove", MouseButtons.None)
                          tip = t1.ToolTipText
                      End Sub)
        Assert.Equal({5.0, 20.0}, feeds)
        ' A negative entry on a CW row turns it CCW, a positive speed in the design.
        Assert.Equal({"5 1200", "20 -1200"}, design.Take(2))
        ' The grid shows the speed without its sign and moves the sign into Dir.
        Assert.Equal({"1200 CCW", "1200 CW"}, dirs)
        ' 0.3 in at 5 in/min and 3 in at 20 in/min
        Assert.Contains("Base Time: 13 sec", tip)
    End Sub

    <Fact>
    Public Sub MachineParametersOfAWorkplanKeepWhatIsEntered()
        Dim again As String() = Nothing, main As String() = Nothing
        ' Only the first five fields are written. lblUnitFeed is only read, to check the feed
        ' unit.
        Dim fields As String() = {"txtFeed", "txtSpindle", "txtPower", "txtTorque", "txtName", "lblUnitFeed"}
        Dim read As Func(Of Form, String()) = Function(f) fields.Select(Function(n) Ui.Field(Of Control)(f, n).Text).ToArray()
        Ui.RunProgram(Sub(m)
                          ImportPart(m, False)
                          ' The workplan node sits three levels below the first top-level node of
                          ' the workplan tree.
                          Dim plan As TreeNode = WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0).Nodes(0)
                          ' params right-clicks the workplan and opens its machine-parameters
                          ' dialog each time, answering it with the given action.
                          Dim params As Func(Of Action(Of Form), List(Of String)) =
                              Function(answer)
                                  Mouse(plan, "OnMouseDown", MouseButtons.Right)
                                  Try
                                      Return Ui.WithModals(Sub() Ui.Item(WorkplanTreeTests.Tree(m), "pop_machparams").PerformClick(), answer)
                                  Finally
                                      Ui.Field(Of ContextMenuStrip)(WorkplanTreeTests.Tree(m), "mnu_pop").Close()
                                  End Try
                              End Function
                          params(Sub(f)
                                     Dim values As String() = {"50", "8000", "7.5", "40", "Haas VF-2"}
                                     For i As Integer = 0 To 4
                                         Ui.Field(Of TextBox)(f, fields(i)).Text = values(i)
                                     Next
                                     Ui.Press(f, "OK")
                                 End Sub)
                          ' The second opening only reads the fields, so again holds what the
                          ' dialog kept from the first.
                          params(Sub(f) again = read(f))
                          ' The main setup dialog is read without any edit.
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_params").PerformClick(), Sub(f) main = read(f))
                      End Sub)
        Assert.Equal({"50", "8000", "7.5", "40", "Haas VF-2", "in/min"}, again)
        ' Zeros and an empty name in the main dialog show that the workplan's values did not carry
        ' over to it.
        Assert.Equal({"0", "0", "0", "0", "", "in/min"}, main)
    End Sub

    <Fact>
    Public Sub CustomToolSettingsKeepTheActualFluteCounts()
        Dim rows As String() = Nothing
        ' The dialog is cast to DlgCustomTools so its toolprops grid can be reached.
        Dim grid As Func(Of Form, DataGridView) = Function(f) CType(f, DlgCustomTools).toolprops
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          ' Only T2 gets a nominal flute count, 2.
                          EditProp(m, Nodes(m).Nodes(1), "PROP-FLUTES", "2", "Flute Count")
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_toolcust").PerformClick(),
                                        Sub(f)
                                            Dim g As DataGridView = grid(f)
                                            ' Row 0 is T1. Its actual flute count is set to 3 and
                                            ' committed with EndEdit before OK.
                                            g.CurrentCell = g.Rows(0).Cells("act_flutes")
                                            g.BeginEdit(True)
                                            g.EditingControl.Text = "3"
                                            g.EndEdit()
                                            Ui.Press(f, "OK")
                                        End Sub)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_toolcust").PerformClick(),
                                        Sub(f) rows = grid(f).Rows.Cast(Of DataGridViewRow)() _
                                            .Select(Function(r) String.Format("{0}|{1}|{2}", r.Cells("name").Value, r.Cells("nom_flutes").Value, r.Cells("act_flutes").Value)).ToArray())
                      End Sub)
        ' Each row reads name|nominal|actual. T1 shows nominal 0 because it never had a flute
        ' count set, and T2's actual count equals its nominal 2.
        Assert.Equal({"FLAT END MILL 0.5|0|3", "BALL END MILL 0.25|2|2"}, rows)
    End Sub

    <Fact>
    Public Sub SetupSheetListsTheTools()
        Dim sheet As String() = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          EditProp(m, Nodes(m).Nodes(0), "PROP-DIAMETER", "0.5")
                          ' The sheet text is split on CRLF so each line can be matched whole.
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_sheet_show").PerformClick(),
                                        Sub(f) sheet = CType(f, DlgTextView).txtView.Text.Split({vbCrLf}, StringSplitOptions.None))
                      End Sub)
        Assert.Contains("Tool 1" & vbTab & "FLAT END MILL 0.5", sheet)
        ' The line right after the Tool 1 header must be the tab-indented diameter.
        Assert.Equal(vbTab & "Diameter = 0.5", sheet(Array.IndexOf(sheet, "Tool 1" & vbTab & "FLAT END MILL 0.5") + 1))
        Assert.Contains("Tool 2" & vbTab & "BALL END MILL 0.25", sheet)
        ' The sheet also holds a tab-indented "Tool 2:" line, separate from the Tool 2 header.
        Assert.Contains(vbTab & "Tool 2: BALL END MILL 0.25", sheet)
    End Sub

End Class

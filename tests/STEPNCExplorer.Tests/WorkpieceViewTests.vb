Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' Workpieces, their shapes and placements, the 3D view (tiles, picking, pop-up, display boxes,
''' standard views, machine model) and the tool simulation of a running program.
''' </summary>
Public Class WorkpieceViewTests

#Region "Helpers"

    ''' <summary>Clicks a menu item of Main that opens a file dialog and chooses the data file.</summary>
    Private Shared Sub Import(ByVal m As Main, ByVal item As String, ByVal file As String)
        ' WithModals runs the click and hands each modal window it opens to ChooseFile, which
        ' types the full path of the data file into the name box and presses Open or Save. The
        ' captions it returns are dropped here. A failure inside the answer is held until the
        ' click returns and is thrown then, so it surfaces in the calling test and not inside the
        ' dialog's message loop.
        Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(), Ui.ChooseFile(Ui.DataFile(file)))
    End Sub

    ''' <summary>A new project with box.stp imported through Import > Workpiece.</summary>
    Private Shared Sub ImportBox(ByVal m As Main)
        ' A new project comes first. The tests that use this read Tiles(m) and
        ' PartNodes(m).Nodes(0) as if box.stp were the only shape in the project, for example six
        ' tiles and a root node "Workpiece - box".
        Ui.Item(m, "mnu_file_new").PerformClick()
        Import(m, "mnu_import_workpiece", "box.stp")
    End Sub

    ''' <summary>A new project with part.nc imported through Import > Fanuc.</summary>
    Private Shared Sub ImportPart(ByVal m As Main)
        ' The same new-project start as ImportBox, but with part.nc. SelectFirstWorkingstep then
        ' walks the workplan tree this import builds: Main Workplan > part.nc > ROUGH POCKET.
        Ui.Item(m, "mnu_file_new").PerformClick()
        Import(m, "mnu_import_fanuc", "part.nc")
    End Sub

    ''' <summary>The tiles the stand-in view paints, one per face on show.</summary>
    Private Shared Function Tiles(ByVal m As Main) As List(Of STEPNCLib.StandIn.GeomViewClass.Tile)
        ' ViewCtl is the host control. The tiles come from the object it holds in its field "ocx",
        ' which Ui.Field reaches by reflection.
        Dim v As AxSTEPNCLib.AxGeomView = m.ctlExplore.ViewCtl
        ' The tiles are asked for at the view's client width and height, so their rectangles are
        ' in the view's client coordinates. These are the same coordinates that ClickTile presses
        ' at and that the pixel reads in the first test use.
        Return Ui.Field(Of STEPNCLib.StandIn.GeomViewClass)(v, "ocx").Tiles(v.ClientSize.Width, v.ClientSize.Height)
    End Function

    ''' <summary>A mouse button pressed over the control, as the host control takes it.</summary>
    Private Shared Sub MouseDown(ByVal c As Control, ByVal button As MouseButtons, ByVal p As Point)
        ' OnMouseDown is protected, so it is fetched from the Control base type and invoked by
        ' reflection. Invoke dispatches to any override, so the control and its MouseDown handlers
        ' see a press with one click at p and no wheel delta. The real cursor is never moved, so
        ' the test works whatever lies on screen.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(c, New Object() {New MouseEventArgs(button, 1, p.X, p.Y, 0)})
    End Sub

    ''' <summary>A click on a check box of the view, which toggles it.</summary>
    Private Shared Sub ClickBox(ByVal m As Main, ByVal box As String)
        ' OnClick is reached by reflection in the same way. On a CheckBox with AutoCheck it flips
        ' Checked as a user's click would, so each call toggles the display box once.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Ui.Field(Of CheckBox)(m.ctlExplore, box), New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A left click in the middle of the tile.</summary>
    Private Shared Sub ClickTile(ByVal m As Main, ByVal t As STEPNCLib.StandIn.GeomViewClass.Tile)
        ' Integer division picks the centre. For example, a tile at X = 40 with Width = 31 is
        ' pressed at 40 + 15 = 55. The centre stays inside the tile whatever its size, so the pick
        ' lands on that tile's face.
        MouseDown(m.ctlExplore.ViewCtl, MouseButtons.Left, New Point(t.X + t.Width \ 2, t.Y + t.Height \ 2))
    End Sub

    ''' <summary>
    ''' The text of the status-bar label Main keeps in its private field "status". The pick test
    ''' reads it right after a click on a tile.
    ''' </summary>
    Private Shared Function Status(ByVal m As Main) As String
        Return Ui.Field(Of ToolStripStatusLabel)(m, "status").Text
    End Function

    ''' <summary>The X, Y and Z texts of the position palette.</summary>
    Private Shared Function PaletteXYZ(ByVal m As Main) As String
        ' PositionPalette is the palette that the tests turn on through mnu_view_toolpos before
        ' they read it.
        Dim p As PalPosition = m.PositionPalette
        ' The three texts are joined with "|" so that one string compares all of them at once, for
        ' example "10.0|20.0|5.0". The texts keep whatever unit the palette writes, such as " in"
        ' after part.nc.
        Return Ui.Field(Of Label)(p, "txtXpos").Text & "|" & Ui.Field(Of Label)(p, "txtYpos").Text & "|" & Ui.Field(Of Label)(p, "txtZpos").Text
    End Function

    ''' <summary>
    ''' Two Field lookups are needed because both the part tree control and its TreeView are private
    ''' fields.
    ''' </summary>
    Private Shared Function PartNodes(ByVal m As Main) As TreeView
        Return Ui.Field(Of TreeView)(Ui.Field(Of CtlPartTree)(m.ctlExplore, "treePartProp"), "treeVals")
    End Function

    ''' <summary>
    ''' The workplan tree control on ctlExplore. PlanNodes and EditSetup reach its items through it.
    ''' </summary>
    Private Shared Function PlanTree(ByVal m As Main) As CtlExecTree
        Return Ui.Field(Of CtlExecTree)(m.ctlExplore, "treeWorkplans")
    End Function

    ''' <summary>
    ''' The TreeView inside the workplan tree control, found by the same field name as in the part
    ''' tree.
    ''' </summary>
    Private Shared Function PlanNodes(ByVal m As Main) As TreeView
        Return Ui.Field(Of TreeView)(PlanTree(m), "treeVals")
    End Function

    ''' <summary>Shows the workplan tab and selects the first workingstep (Main Workplan > part.nc > ROUGH POCKET).</summary>
    Private Shared Function SelectFirstWorkingstep(ByVal m As Main) As Integer
        ' The workplan tab is brought forward before the selection is made, so the selected node
        ' is in the tree on show.
        ShowTab(m, "tabWorkplans")
        ' Four levels down: the root, Main Workplan, part.nc, then its first workingstep. Any
        ' missing level throws ArgumentOutOfRangeException, for example when part.nc was not
        ' imported first.
        Dim ws As TreeNode = PlanNodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
        ' Setting SelectedNode raises the tree's selection events as a user's click would. The
        ' later steps of the calling tests read the tool position, the shapes and the tool of this
        ' workingstep.
        PlanNodes(m).SelectedNode = ws
        ' Ui.Id turns a node name such as "#12" into 12. The id is returned so that callers can
        ' ask the Finder about the workingstep's workpieces and tool.
        Return Ui.Id(ws)
    End Function

    Private Shared Sub ShowTab(ByVal m As Main, ByVal tab As String)
        ' Both the TabControl and the TabPage are private fields of ctlExplore. Setting
        ' SelectedTab switches the page as a click on the tab would.
        Ui.Field(Of TabControl)(m.ctlExplore, "tabsProg").SelectedTab = Ui.Field(Of TabPage)(m.ctlExplore, tab)
    End Sub

    ''' <summary>Opens the New drop-down of the workplan tree (which enables its items) and clicks Edit Setup Placement.</summary>
    Private Shared Sub EditSetup(ByVal m As Main)
        ' The cast throws InvalidCastException if tb_new is not a drop-down item.
        Dim menu As ToolStripDropDownItem = CType(Ui.Item(PlanTree(m), "tb_new"), ToolStripDropDownItem)
        ' Showing the drop-down and refreshing it lets its opening code run before the click.
        ' ToolStripItem.PerformClick does nothing on a disabled item, so without this step
        ' tb_edit_setup could stay disabled and no dialog would open.
        menu.ShowDropDown()
        menu.DropDown.Refresh()
        ' The setup dialog that opens is not modal. The call returns, and the caller then finds
        ' the dialog in Application.OpenForms rather than through WithModals.
        Ui.Item(PlanTree(m), "tb_edit_setup").PerformClick()
        ' The drop-down is hidden again so it does not stay open over the view for the rest of the
        ' test.
        menu.HideDropDown()
    End Sub

    ''' <summary>A right click on a part tree node, which opens its pop-up menu.</summary>
    Private Shared Function PartPopup(ByVal m As Main, ByVal node As TreeNode) As CtlPartTree
        ' Bounds is in the tree's client coordinates, which is what MouseDown passes on, so the
        ' press lands at the centre of the node's row.
        Dim b As Rectangle = node.Bounds
        ' A right press over the node opens the part tree's pop-up for that node, as the summary
        ' of this helper says.
        MouseDown(PartNodes(m), MouseButtons.Right, New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
        ' The part tree control is returned so callers can reach the pop-up items (pop_export,
        ' pop_depth, pop_workpieceprops) and the menu mnu_pop, which they close themselves
        ' afterwards.
        Return Ui.Field(Of CtlPartTree)(m.ctlExplore, "treePartProp")
    End Function

    ''' <summary>The placement of the workpiece as "x y z i j k a b c".</summary>
    Private Shared Function Placement(ByVal m As Main, ByVal wp As Integer) As String
        ' An upper bound of 8 gives nine elements, one for each value that GetWorkpiecePlacement
        ' hands back by reference.
        Dim v(8) As Double
        ' The nine values arrive in the order location x y z, axis i j k, reference direction a b
        ' c, the same order as PlacementFields.
        m.ctlExplore.Data.oApt.GetWorkpiecePlacement(wp, v(0), v(1), v(2), v(3), v(4), v(5), v(6), v(7), v(8))
        ' Invariant culture keeps "1.5" from printing as "1,5" under a comma locale. Whole values
        ' print without a decimal point, so -2 gives "-2" and 0 gives "0", which is the form the
        ' asserts expect.
        Return String.Join(" ", v.Select(Function(d) d.ToString(Globalization.CultureInfo.InvariantCulture)))
    End Function

    ''' <summary>
    ''' The order matches Placement's "x y z i j k a b c". One space-separated string can therefore
    ''' fill the dialog, be read back from it and be compared with the stored placement.
    ''' </summary>
    Private Shared ReadOnly PlacementFields As String() = {"txtStockLocationX", "txtStockLocationY", "txtStockLocationZ", "txtAxisX", "txtAxisY", "txtAxisZ", "txtRefX", "txtRefY", "txtRefZ"}

    ''' <summary>
    ''' The nine field texts are read in PlacementFields order and joined with single spaces.
    ''' Fields(f) after Fill(f, s) gives s back unchanged.
    ''' </summary>
    Private Shared Function Fields(ByVal f As Form) As String
        Return String.Join(" ", PlacementFields.Select(Function(n) Ui.Field(Of TextBox)(f, n).Text))
    End Function

    ''' <summary>
    ''' Splitting on single spaces puts one word into each field in order. Fewer than nine words
    ''' throws IndexOutOfRangeException, words beyond the ninth are ignored, and a double space
    ''' yields an empty field.
    ''' </summary>
    Private Shared Sub Fill(ByVal f As Form, ByVal values As String)
        Dim v As String() = values.Split(" "c)
        For i As Integer = 0 To PlacementFields.Length - 1
            Ui.Field(Of TextBox)(f, PlacementFields(i)).Text = v(i)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' The results are gathered inside the check and asserted only after RunProgram returns.
    ''' Asserts then fail outside the program's message loop, and RunProgram has already closed
    ''' Main.
    ''' </summary>
    <Fact>
    Public Sub ImportedWorkpieceShowsOneLabelledTilePerFace()
        Dim labels As List(Of String) = Nothing, types As List(Of String) = Nothing
        Dim root As String = Nothing
        Dim painted As New List(Of Color)
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          ' The tiles are taken once, so the labels, the face types and the pixel
                          ' reads all follow the same tile order.
                          Dim shown = Tiles(m)
                          labels = shown.Select(Function(t) t.Label).ToList()
                          ' Each label names a face the library knows: "#12" is face 12.
                          types = labels.Select(Function(l) m.ctlExplore.Data.oTol.GetFaceMeasureGeometryType(Integer.Parse(l.TrimStart("#"c)))).ToList()
                          ' The first root node of the part tree names the imported workpiece.
                          root = PartNodes(m).Nodes(0).Text
                          Dim v As Control = m.ctlExplore.ViewCtl
                          ' DrawToBitmap paints the whole view into a bitmap of its size, so the
                          ' colours can be read without reading the screen.
                          Using bmp As New Bitmap(v.Width, v.Height)
                              v.DrawToBitmap(bmp, New Rectangle(0, 0, v.Width, v.Height))
                              For Each t In shown
                                  ' Each pixel is read three pixels in from a tile's top-left
                                  ' corner, so the read falls inside the tile.
                                  painted.Add(bmp.GetPixel(t.X + 3, t.Y + 3))
                              Next
                          End Using
                      End Sub)
        ' Six distinct labels mean six tiles with no face shown twice.
        Assert.Equal(6, labels.Distinct().Count())
        Assert.Equal(Enumerable.Repeat("plane", 6), types)
        Assert.Equal("Workpiece - box", root)
        ' The mask drops the alpha byte. An opaque pixel whose ToArgb is &HFFC0C0C0 leaves
        ' &HC0C0C0 after And &HFFFFFF, so the compare looks only at red, green and blue.
        Assert.All(painted, Sub(c) Assert.Equal(&HC0C0C0, c.ToArgb() And &HFFFFFF))
    End Sub

    <Fact>
    Public Sub PickedFaceShowsInTheStatusBarAndThePositionPalette()
        Dim st As String = Nothing, xyz As String = Nothing, face As String = Nothing
        Dim top As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          ' The palette is turned on before the pick, so it is open to show the
                          ' picked point.
                          Ui.Item(m, "mnu_view_toolpos").PerformClick()
                          ' This puts the view into pick-face mode, so a left press on a tile
                          ' picks its face.
                          Ui.Item(m, "tb_pickface").PerformClick()
                          ' The second tile. Its label is the one the asserts expect in the status
                          ' text and in the palette.
                          Dim t = Tiles(m)(1)
                          top = t.Label
                          ClickTile(m, t)
                          st = Status(m)
                          xyz = PaletteXYZ(m)
                          ' In the palette's txtFeed label the assert expects "Face " followed by
                          ' the picked face's label.
                          face = Ui.Field(Of Label)(m.PositionPalette, "txtFeed").Text
                      End Sub)
        Assert.Equal("Selected Face " & top & " at (10.0, 20.0, 5.0)", st)
        Assert.Equal("10.0|20.0|5.0", xyz)
        Assert.Equal("Face " & top, face)
    End Sub

    <Fact>
    Public Sub ViewPopupHidesMakesTransparentAndShowsAll()
        Dim all, afterHide, afterTransparent, afterShowAll As List(Of String)
        Dim checkedMode As Boolean
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          Dim ctl As CtlSTEPNCExplore = m.ctlExplore
                          ' Each tile is listed as its label, with "~" added when it is
                          ' transparent, for example {"#12", "#14~"}. Comparing these lists shows
                          ' both which faces are on show and how they are drawn.
                          Dim describe = Function() Tiles(m).Select(Function(t) t.Label & If(t.Transparent, "~", "")).ToList()
                          all = describe()
                          Ui.Item(m, "tb_pickface").PerformClick()
                          ' The first tile is picked, so the pop-up's actions apply to that face.
                          ClickTile(m, Tiles(m)(0))
                          ' The right press opens the view's pop-up, pop_viewer. Its pick-face
                          ' item is read next to check that it mirrors the pick mode turned on
                          ' from the toolbar.
                          MouseDown(ctl.ViewCtl, MouseButtons.Right, New Point(5, 5))
                          checkedMode = Ui.Field(Of ToolStripMenuItem)(ctl, "pop_pickface").Checked
                          ' Hide removes the picked face, so the list loses its first entry.
                          Ui.Field(Of ToolStripMenuItem)(ctl, "pop_hide").PerformClick()
                          afterHide = describe()
                          ' After the hide, tile 0 is the face that was all(1), so that face is
                          ' the one picked next.
                          ClickTile(m, Tiles(m)(0))
                          ' Only the picked face turns see-through, so it gains "~" and the rest
                          ' stay as they were.
                          Ui.Field(Of ToolStripMenuItem)(ctl, "pop_transparent").PerformClick()
                          afterTransparent = describe()
                          ' Show All brings back the hidden face and makes the transparent one
                          ' solid again, so the list equals the first one.
                          Ui.Field(Of ToolStripMenuItem)(ctl, "pop_show").PerformClick()
                          afterShowAll = describe()
                          ' The pop-up is a ContextMenuStrip, not a form, so it is not among
                          ' Application.OpenForms for RunProgram to dispose. It is closed here by
                          ' hand.
                          Ui.Field(Of ContextMenuStrip)(ctl, "pop_viewer").Close()
                      End Sub)
        Assert.True(checkedMode)
        Assert.Equal(all.Skip(1), afterHide)
        Assert.Equal({all(1) & "~"}.Concat(all.Skip(2)), afterTransparent)
        Assert.Equal(all, afterShowAll)
    End Sub

    <Fact>
    Public Sub WorkpiecePlacementSetInTheDialogReadsBack()
        Dim reopened As String = Nothing, placed As String = Nothing, onShow As New List(Of Integer)
        Dim commaLocale As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          ' The tile count is taken before and after the placement, to check that
                          ' setting the placement keeps the shape on show.
                          onShow.Add(Tiles(m).Count)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_placement_workpiece").PerformClick(),
                                        Sub(f)
                                            ' Location (1.5, -2, 3), axis (0, 0, 1) and reference
                                            ' direction (0, 1, 0).
                                            Fill(f, "1.5 -2 3 0 0 1 0 1 0")
                                            Ui.Press(f, "OK")
                                        End Sub)
                          onShow.Add(Tiles(m).Count)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_placement_workpiece").PerformClick(),
                                        Sub(f) reopened = Fields(f))
                          ' GetWorkpieceToBeOfMain gives the id of the imported workpiece, whose
                          ' stored placement is then read back.
                          placed = Placement(m, m.ctlExplore.Data.oFind.GetWorkpieceToBeOfMain())
                          ' Under a locale with a decimal comma, OK on the untouched fields keeps the fractions.
                          Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                          ' Only the thread's culture changes, so the dialog formats and parses
                          ' under de-DE for this one OK.
                          Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                          Try
                              Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_placement_workpiece").PerformClick(), Sub(f) Ui.Press(f, "OK"))
                          Finally
                              ' The culture is restored in Finally, so a failing dialog still
                              ' leaves later code on this thread with its own culture.
                              Threading.Thread.CurrentThread.CurrentCulture = culture
                          End Try
                          ' The placement after the untouched OK must equal the one typed in,
                          ' fractions included.
                          commaLocale = Placement(m, m.ctlExplore.Data.oFind.GetWorkpieceToBeOfMain())
                      End Sub)
        Assert.Equal("1.5 -2 3 0 0 1 0 1 0", reopened)
        Assert.Equal("1.5 -2 3 0 0 1 0 1 0", placed)
        Assert.Equal("1.5 -2 3 0 0 1 0 1 0", commaLocale)
        Assert.Equal({6, 6}, onShow) ' the shape still on show after the placement
    End Sub

    <Fact>
    Public Sub ShapeExportsFromThePartTreePopupAndTheExportMenu()
        ' Two fresh temporary names with a GUID each, so the two exports can never write to the
        ' same file.
        Dim fromTree As String = Ui.TempFile(".stp"), fromMenu As String = Ui.TempFile(".stp")
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          ' The pop-up is opened on the workpiece's root node, so its export acts
                          ' on that workpiece.
                          Dim tree As CtlPartTree = PartPopup(m, PartNodes(m).Nodes(0))
                          ' Export from the pop-up opens a save dialog, which ChooseFile answers
                          ' with the first temporary path.
                          Ui.WithModals(Sub() Ui.Field(Of ToolStripMenuItem)(tree, "pop_export").PerformClick(), Ui.ChooseFile(fromTree))
                          ' The pop-up is closed before the next export, which goes through Main's
                          ' menu.
                          Ui.Field(Of ContextMenuStrip)(tree, "mnu_pop").Close()
                          ' The same shape is exported again, this time through Main's Export
                          ' menu, into the second temporary file.
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_export_workpiece").PerformClick(), Ui.ChooseFile(fromMenu))
                      End Sub)
        ' Both exports must match the imported file's text exactly, so an import followed by an
        ' export keeps every character.
        Assert.Equal(System.IO.File.ReadAllText(Ui.DataFile("box.stp")), System.IO.File.ReadAllText(fromTree))
        Assert.Equal(System.IO.File.ReadAllText(Ui.DataFile("box.stp")), System.IO.File.ReadAllText(fromMenu))
    End Sub

    <Fact>
    Public Sub PlayAndStepMoveTheToolAlongTheToolpath()
        Dim seen As New List(Of String)
        Dim lastStep As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          ' The position palette is turned on, so each step's tool position can be
                          ' read from it.
                          Ui.Item(m, "mnu_view_toolpos").PerformClick()
                          ' The tool starts at the beginning of ROUGH POCKET, which gives the
                          ' first reading (0, 0, 0.2).
                          SelectFirstWorkingstep(m)
                          seen.Add(PaletteXYZ(m))
                          ' cmd_fwd makes one move, here down to z = -0.1.
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                          seen.Add(PaletteXYZ(m))
                          ' The Simulation menu's Forward also makes one move, here along x to
                          ' 2.0, so the menu and the button advance the same way.
                          Ui.Item(m, "mnu_sim_forward").PerformClick()
                          seen.Add(PaletteXYZ(m))
                          ' Play starts a run that goes on from message to message, so it ends
                          ' only while messages are pumped.
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_play").PerformClick()
                          ' The ten-second deadline ends the wait even if the run never reports
                          ' that it has stopped.
                          Dim until As DateTime = DateTime.Now.AddSeconds(10)
                          While m.ctlExplore.MoveSimRunning() AndAlso DateTime.Now < until
                              ' The check itself runs inside a timer tick of the program's loop,
                              ' so DoEvents must pump the messages that drive the run.
                              Application.DoEvents()
                          End While
                          seen.Add(PaletteXYZ(m))
                          ' The selection follows the run into the next workingstep, so after play
                          ' ends it is FINISH POCKET.
                          lastStep = PlanNodes(m).SelectedNode.Text
                      End Sub)
        Assert.Equal({"0.0 in|0.0 in|0.2 in", "0.0 in|0.0 in|-0.1 in", "2.0 in|0.0 in|-0.1 in", "2.0 in|1.0 in|0.2 in"}, seen)
        Assert.Equal("FINISH POCKET", lastStep)
    End Sub

    <Fact>
    Public Sub PartContactPaletteReportsTheToolInsideAShownWorkpiece()
        Dim seen As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          SelectFirstWorkingstep(m)
                          ' The box 0..10, 0..20, 0..5 as the workingstep's shape: the cuts at z = -0.1 run below it.
                          Import(m, "mnu_import_tobe", "box.stp")
                          ' tb_view_collide opens the contact palette as a window owned by Main,
                          ' which is why it is looked up among Main.OwnedForms.
                          Ui.Item(m, "tb_view_collide").PerformClick()
                          ' Single throws unless exactly one contact palette is open.
                          Dim contact As Label = Ui.Field(Of Label)(m.OwnedForms.OfType(Of PalContact)().Single(), "txtContact")
                          ' Four forward steps give the four positions listed in the comment below
                          ' the loop.
                          For i As Integer = 1 To 4
                              Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                              seen.Add(contact.Text)
                          Next
                      End Sub)
        ' (0, 0, -0.1), (2, 0, -0.1), (2, 1, -0.1) below the box, (2, 1, 0.2) inside it
        Assert.Equal({"No", "No", "No", "CONTACT: 1"}, seen)
    End Sub

    <Fact>
    Public Sub AsIsAndToBeShapesImportForTheSelectedWorkingstep()
        Dim names As String = Nothing, shown As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          ' The workingstep id is kept, so its as-is and to-be workpieces can be
                          ' looked up after the imports.
                          Dim ws As Integer = SelectFirstWorkingstep(m)
                          ' Both imports go to the selected workingstep. One of them sets its raw
                          ' shape and the other its finished shape.
                          Import(m, "mnu_import_asis", "box.stp")
                          Import(m, "mnu_import_tobe", "box.stp")
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' Importing the same file twice still makes two workpieces, so asis <>
                          ' tobe is expected to be True.
                          Dim asis As Integer = find.GetExecutableWorkpieceAsIs(ws), tobe As Integer = find.GetExecutableWorkpieceToBe(ws)
                          names = find.GetWorkpieceName(asis) & "," & find.GetWorkpieceName(tobe) & "," & (asis <> tobe)
                          ' The raw shape is drawn see-through around the finished one.
                          shown = String.Join(",", Tiles(m).GroupBy(Function(t) t.Workpiece).Select(Function(g) If(g.Key = asis, "as-is ", If(g.Key = tobe, "to-be ", "other ")) & g.Count() & If(g.All(Function(t) t.Transparent), " transparent", "")))
                      End Sub)
        Assert.Equal("box,box,True", names)
        Assert.Equal("as-is 6 transparent,to-be 6", shown)
    End Sub

    <Fact>
    Public Sub ToolShapeImportsForTheToolOfTheSelectedWorkingstep()
        Dim product As String = Nothing, category As String = Nothing
        Dim asked As List(Of String) = Nothing
        Dim kept As Boolean
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          Dim ws As Integer = SelectFirstWorkingstep(m)
                          Import(m, "mnu_import_tool", "box.stp")
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' The tool of the workingstep, then the workpiece that holds the tool's
                          ' shape.
                          Dim tool As Integer = find.GetWorkingstepTool(ws)
                          Dim shape As Integer = find.GetToolProductID(tool)
                          ' The shape keeps the file's name "box", and the Finder reports its type
                          ' as "tool".
                          product = find.GetWorkpieceName(shape) & "," & find.GetWorkpieceType(shape)
                          ShowTab(m, "tabPartProp")
                          ' The first root of the part tree is the category for tool shapes, with
                          ' one child per shape.
                          Dim cat As TreeNode = PartNodes(m).Nodes(0)
                          category = cat.Text & ">" & String.Join(",", cat.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                          ' A second import asks before it replaces the shape; No keeps it.
                          ShowTab(m, "tabWorkplans")
                          ' The answer presses No. The single caption counted shows that exactly
                          ' one modal window, the question, opened.
                          asked = Ui.WithModals(Sub() Ui.Item(m, "mnu_import_tool").PerformClick(), Sub(f) Ui.Press(f, "No"))
                          ' After No, the tool still points at the first shape.
                          kept = (find.GetToolProductID(tool) = shape)
                      End Sub)
        Assert.Equal("box,tool", product)
        Assert.Equal("Tool Shapes>box", category)
        Assert.Equal(1, asked.Count)
        Assert.True(kept)
    End Sub

    <Fact>
    Public Sub OrthoAndPerspectiveButtonsSwitchTheViewAndStandardViewsTurnItAtTheSameZoom()
        Dim persp As New List(Of Integer), zooms As New List(Of Double), axes As New List(Of String)
        Dim checks As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          Dim v As AxSTEPNCLib.AxGeomView = m.ctlExplore.ViewCtl
                          ' After Ortho the view's perspective property reads 0, and after
                          ' Perspective it reads 1.
                          Ui.Item(m, "tb_view_ortho").PerformClick()
                          persp.Add(v.perspective)
                          Dim menu As ToolStripDropDownItem = CType(Ui.Item(m, "tb_viewmenu"), ToolStripDropDownItem)
                          ' The drop-down is shown and refreshed before the check marks are read,
                          ' so its opening code has updated them.
                          menu.ShowDropDown()
                          menu.DropDown.Refresh()
                          checks = CType(Ui.Item(m, "tb_view_ortho"), ToolStripMenuItem).Checked & "," & CType(Ui.Item(m, "tb_view_perspect"), ToolStripMenuItem).Checked
                          menu.HideDropDown()
                          Ui.Item(m, "tb_view_perspect").PerformClick()
                          persp.Add(v.perspective)
                          ' One zoom-in sets the zoom that every standard view below must keep,
                          ' which is 2.0 by the assert.
                          Ui.Item(m, "tb_zoomin").PerformClick()
                          ' The x and y axes the view was given.
                          Dim axis = Function(name As String)
                                         ' xAxis and yAxis are read late-bound from the view's
                                         ' inner object, so only their X, Y and Z members are
                                         ' needed.
                                         Dim a As Object = Ui.Field(Of Object)(Ui.Field(Of Object)(v, "ocx"), name)
                                         ' Rounding to two places keeps the compare free of
                                         ' floating-point noise. For example, 0.7071 becomes 0.71.
                                         Return String.Join(" ", {a.X, a.Y, a.Z}.Select(Function(c) Math.Round(c, 2)))
                                     End Function
                          ' The order here fixes the order of the expected zooms and axes.
                          For Each item As String In {"tb_view_top", "tb_view_bottom", "tb_view_front", "tb_view_back", "tb_view_left", "tb_view_right", "tb_view_iso"}
                              Ui.Item(m, item).PerformClick()
                              zooms.Add(v.zoom)
                              axes.Add(axis("xAxis") & "|" & axis("yAxis"))
                          Next
                      End Sub)
        Assert.Equal({0, 1}, persp)
        Assert.Equal("True,False", checks)
        Assert.All(zooms, Sub(z) Assert.Equal(2.0, z))
        Assert.Equal({"1 0 0|0 1 0", "1 0 0|0 -1 0", "0 0 1|1 0 0", "0 0 -1|-1 0 0", "1 0 0|0 0 -1", "-1 0 0|0 0 1", "-0.71 -0.41 0.58|0.71 -0.41 0.58"}, axes)
    End Sub

    <Fact>
    Public Sub DisplayBoxesShowAndHideTheShapesOfTheWorkplan()
        Dim seen As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          ' Workpiece, rawpiece and fixture all go to the main workplan, alongside
                          ' part.nc.
                          Import(m, "mnu_import_workpiece", "box.stp")
                          Import(m, "mnu_import_rawpiece", "box.stp")
                          Import(m, "mnu_import_fixture", "box.stp")
                          ShowTab(m, "tabWorkplans")
                          ' The main workplan node is selected, so the delta shape is imported for
                          ' it.
                          PlanNodes(m).SelectedNode = PlanNodes(m).Nodes(0).Nodes(0)
                          Import(m, "mnu_import_delta", "box.stp")
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          Dim main As Integer = find.GetMainWorkplan()
                          ' Each id maps to a role name. A tile whose workpiece is not among these
                          ' four would make describe throw KeyNotFoundException.
                          Dim role As New Dictionary(Of Integer, String) From {
                              {find.GetExecutableWorkpieceToBe(main), "finished"}, {find.GetExecutableWorkpieceAsIs(main), "raw"},
                              {find.GetExecutableWorkpieceRemoval(main), "delta"}, {find.GetExecutableWorkpieceFixture(main), "fixture"}}
                          ' Groups follow the order in which their workpieces first appear among
                          ' the tiles. A role gets "~" when all of its tiles are transparent, and
                          ' no tiles at all gives "".
                          Dim describe = Sub() seen.Add(String.Join(",", Tiles(m).GroupBy(Function(t) t.Workpiece).Select(Function(g) role(g.Key) & If(g.All(Function(t) t.Transparent), "~", ""))))
                          describe()
                          ' Each box is clicked once, so the four shapes go off one after another
                          ' until none is left.
                          For Each box As String In {"chkToBe", "chkAsIs", "chkDelta", "chkFixture"}
                              ClickBox(m, box)
                              describe()
                          Next
                          ' A second click on chkAsIs brings the raw shape back alone. It is no
                          ' longer marked see-through, as the last expected entry shows.
                          ClickBox(m, "chkAsIs")
                          describe()
                      End Sub)
        Assert.Equal({"finished,raw~,fixture,delta~", "raw,fixture,delta", "fixture,delta", "fixture", "", "raw"}, seen)
    End Sub

    <Fact>
    Public Sub MachineMenuListsTheModelsAndTheAxisDialogFollowsTheTool()
        Dim items As String = Nothing, title As String = Nothing
        Dim axes As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ImportPart(m)
                          SelectFirstWorkingstep(m)
                          Dim menu As ToolStripDropDownItem = CType(Ui.Item(m, "tb_motionmenu"), ToolStripDropDownItem)
                          menu.ShowDropDown()
                          ' Each item is listed by its text with "*" added when checked. A
                          ' separator has no text, which gives the empty entry between the two
                          ' commas of the expected string.
                          items = String.Join(",", menu.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text & If(TypeOf i Is ToolStripMenuItem AndAlso CType(i, ToolStripMenuItem).Checked, "*", "")))
                          ' The first item opens the machine axis dialog without blocking, so it
                          ' is then found among the open forms.
                          menu.DropDownItems(0).PerformClick()
                          menu.HideDropDown()
                          Dim dlg As DlgMachineAxis = Application.OpenForms.OfType(Of DlgMachineAxis)().Single()
                          ' In the dialog's table, the cell at row 0, column 0 holds the machine's
                          ' name. Rows 6 to 8 hold the axes, with the name of each in column 0 and
                          ' its value in column 1.
                          Dim table As TableLayoutPanel = dlg.table
                          title = table.GetControlFromPosition(0, 0).Text
                          ' The value is formatted with "0.0##" in invariant culture, so 4 gives
                          ' "4.0" and -0.1 gives "-0.1".
                          Dim axis = Function(row As Integer) table.GetControlFromPosition(0, row).Text & "=" & CType(table.GetControlFromPosition(1, row), NumericUpDown).Value.ToString("0.0##", Globalization.CultureInfo.InvariantCulture)
                          ' Setting the control at row 2, column 1 to 4 shifts the X shown. The
                          ' tool at x = 0 shows X = 4.0, and at x = 2 it shows 6.0.
                          CType(table.GetControlFromPosition(1, 2), NumericUpDown).Value = 4D
                          ' The first step brings the tool to (0, 0, -0.1). The second step moves
                          ' it along x to 2.
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                          axes.Add(axis(6) & " " & axis(7) & " " & axis(8))
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                          axes.Add(axis(6) & " " & axis(7) & " " & axis(8))
                          ' The dialog is closed here, since it is not modal and no answer closes
                          ' it.
                          dlg.Close()
                      End Sub)
        Assert.Equal("Adjust Mount Point/Machine Axes,,Default 3-axis machine*", items)
        Assert.Equal("Default 3-axis machine", title)
        Assert.Equal({"X=4.0 Y=0.0 Z=-0.1", "X=6.0 Y=0.0 Z=-0.1"}, axes)
    End Sub

    <Fact>
    Public Sub RenamedWorkpieceShowsInThePartTreeAndEstimateDepthListsTheSides()
        Dim name As String = Nothing, text As String = Nothing
        Dim sides As List(Of String) = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          Import(m, "mnu_import_workpiece", "pocket.stp")
                          ' Faces of pocket.stp: 0 bottom, 1 top, 2 front, 3 back, 4 left, 5 right, 6 the pocket floor.
                          Dim faces As List(Of Integer) = Tiles(m).Select(Function(t) t.Face).ToList()
                          Dim tv As TreeView = PartNodes(m)
                          Dim node As TreeNode = tv.Nodes(0)
                          ' The node is selected first, so the key press below acts on it.
                          tv.SelectedNode = node
                          ' OnKeyPress with Enter is raised on the tree by reflection. It opens
                          ' the node's label for editing, and the edit box becomes a visible
                          ' TextBox child of the tree.
                          GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic) _
                              .Invoke(tv, New Object() {New KeyPressEventArgs(ChrW(Keys.Enter))})
                          ' Single throws unless exactly one edit box is visible.
                          tv.Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = "Bracket"
                          ' EndEdit with False commits the edit rather than cancelling it, so the
                          ' tree's label-edit events carry "Bracket".
                          node.EndEdit(False)
                          name = m.ctlExplore.Data.oFind.GetWorkpieceName(Ui.Id(node))
                          ' The node's text only has to end with the new name, since the tree may
                          ' put a prefix before it.
                          text = node.Text
                          Dim tree As CtlPartTree = PartPopup(m, node)
                          ' Estimate Depth opens its dialog without blocking, so it is then found
                          ' among the open forms.
                          Ui.Field(Of ToolStripMenuItem)(tree, "pop_depth").PerformClick()
                          Ui.Field(Of ContextMenuStrip)(tree, "mnu_pop").Close()
                          Dim dlg As DlgFaceDepth = Application.OpenForms.OfType(Of DlgFaceDepth)().Single()
                          sides = Ui.Field(Of ListView)(dlg, "lstFaces").Items.Cast(Of ListViewItem)() _
                                  .Select(Function(i) i.Text.Replace(i.Name, "#f" & faces.IndexOf(Integer.Parse(i.Name.TrimStart("#"c))))).ToList()
                          dlg.Close()
                      End Sub)
        Assert.Equal("Bracket", name)
        Assert.EndsWith("Bracket", text)
        Assert.Equal({"Top Face #f6, Depth = 5", "Bottom Face #f0, Depth = 0", "Front Face #f2, Depth = 0",
                      "Back Face #f3, Depth = 0", "Left Face #f4, Depth = 0", "Right Face #f5, Depth = 0"}, sides)
    End Sub

    <Fact>
    Public Sub WorkpiecePropertiesShowTheShapeAndKeepTheMaterial()
        Dim first As String = Nothing, material As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          Dim node As TreeNode = PartNodes(m).Nodes(0)
                          Dim tree As CtlPartTree = PartPopup(m, node)
                          Ui.WithModals(Sub() Ui.Field(Of ToolStripMenuItem)(tree, "pop_workpieceprops").PerformClick(),
                                        Sub(f)
                                            Dim p As CtlWorkpieceParams = CType(f, DlgPropsWorkpiece).wpparams
                                            ' The first window shows the name, the shape kind and
                                            ' the three sizes of the box.
                                            first = String.Join("|", {"txtName", "txtShape", "txtX", "txtY", "txtZ"}.Select(Function(n) Ui.Field(Of Label)(p, n).Text))
                                            ' The typed material is stored by OK and must come
                                            ' back when the dialog is reopened.
                                            Ui.Field(Of TextBox)(p, "txtMaterial").Text = "Aluminium 6061"
                                            Ui.Press(f, "OK")
                                        End Sub)
                          ' The pop-up is closed and opened again before the second Properties, as
                          ' a user would.
                          Ui.Field(Of ContextMenuStrip)(tree, "mnu_pop").Close()
                          PartPopup(m, node)
                          Ui.WithModals(Sub() Ui.Field(Of ToolStripMenuItem)(tree, "pop_workpieceprops").PerformClick(),
                                        Sub(f) material = Ui.Field(Of TextBox)(CType(f, DlgPropsWorkpiece).wpparams, "txtMaterial").Text)
                          Ui.Field(Of ContextMenuStrip)(tree, "mnu_pop").Close()
                      End Sub)
        Assert.Equal("box|Explicit Geometric Shape|Length (x) = 10.0 inch|Width (y)  = 20.0 inch|Height (z) = 5.0 inch", first)
        Assert.Equal("Aluminium 6061", material)
    End Sub

    <Fact>
    Public Sub AlignByFacesMovesTheChosenWorkpieceOntoTheTargetFaces()
        Dim before As String = Nothing, placed As String = Nothing, usable As Boolean
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          Import(m, "mnu_import_rawpiece", "box.stp")
                          ShowTab(m, "tabWorkplans")
                          ' The id of the rawpiece, the workpiece that the alignment moves.
                          Dim raw As Integer = m.ctlExplore.Data.oFind.GetWorkpieceAsIsOfMain()
                          before = Placement(m, raw)
                          ' The dialog opens without blocking, and the next lines check this.
                          Ui.Item(m, "mnu_setup_placement_alignface").PerformClick()
                          ' Modeless, so that the main window and its view still take the picks.
                          Dim f As DlgAlignByFace = Application.OpenForms.OfType(Of DlgAlignByFace)().Single()
                          usable = m.Enabled AndAlso Not f.Modal
                          ' The tiles are split by owner while keeping tile order, so index 0 is
                          ' the bottom, 2 the front and 4 the left of each box, and 1, 3 and 5 are
                          ' top, back and right.
                          Dim moved = Tiles(m).Where(Function(t) t.Workpiece = raw).ToList()
                          Dim target = Tiles(m).Where(Function(t) t.Workpiece <> raw).ToList()
                          ' Bottom, front and left of the rawpiece onto top, back and right of the workpiece.
                          For Each i As Integer In {0, 2, 4}
                              ClickTile(m, moved(i))
                          Next
                          For Each i As Integer In {1, 3, 5}
                              ClickTile(m, target(i))
                          Next
                          ' The rawpiece is chosen in the list as the workpiece to move.
                          f.lstWorkpieces.SelectedItem = f.lstWorkpieces.Items.Cast(Of Object)().Single(Function(o) o.ToString() = "Main Rawpiece - box")
                          Ui.Press(f, "OK")
                          placed = Placement(m, raw)
                      End Sub)
        Assert.True(usable)
        Assert.Equal("0 0 0 0 0 1 1 0 0", before)
        ' The z axis flips to (0, 0, -1) with x still (1, 0, 0), so y becomes (0, -1, 0). The
        ' rawpiece's corner at its origin lands on the workpiece's top-back-right corner (10, 20,
        ' 5).
        Assert.Equal("10 20 5 0 0 -1 1 0 0", placed)
    End Sub

    <Fact>
    Public Sub AlignByDatumMovesTheWorkpieceOntoTheDatumsOfTheOther()
        Dim placed As String = Nothing
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          Import(m, "mnu_import_rawpiece", "box.stp")
                          ShowTab(m, "tabWorkplans")
                          Dim raw As Integer = m.ctlExplore.Data.oFind.GetWorkpieceAsIsOfMain()
                          Dim moved = Tiles(m).Where(Function(t) t.Workpiece = raw).ToList()
                          Dim target = Tiles(m).Where(Function(t) t.Workpiece <> raw).ToList()
                          Dim tol As STEPNCLib.Tolerance = m.ctlExplore.Data.oTol
                          ' Datums A, B, C on top, back, right of the workpiece; D, E, F on bottom, front, left of the rawpiece.
                          For i As Integer = 0 To 2
                              ' For i = 0 to 2, target tiles 1, 3 and 5 get A, B and C, and moved
                              ' tiles 0, 2 and 4 get D, E and F. Substring(1) drops the "#" of the
                              ' label.
                              tol.AddDatum("ABC".Substring(i, 1), Integer.Parse(target(2 * i + 1).Label.Substring(1)))
                              tol.AddDatum("DEF".Substring(i, 1), Integer.Parse(moved(2 * i).Label.Substring(1)))
                          Next
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_placement_aligndatum").PerformClick(),
                                        Sub(f)
                                            Dim dlg As DlgAlignByDatum = CType(f, DlgAlignByDatum)
                                            dlg.lstOriginWP.SelectedItem = dlg.lstOriginWP.Items.Cast(Of Object)().Single(Function(o) o.ToString() = "Main Rawpiece - box")
                                            dlg.lstTargetWP.SelectedItem = dlg.lstTargetWP.Items.Cast(Of Object)().Single(Function(o) o.ToString() = "Main Workpiece - box")
                                            ' The origin datums D, E and F are matched in order to
                                            ' the target datums A, B and C.
                                            Ui.Field(Of TextBox)(dlg, "txtOriginDat").Text = "DEF"
                                            Ui.Field(Of TextBox)(dlg, "txtTargetDat").Text = "ABC"
                                            Ui.Press(f, "OK")
                                        End Sub)
                          placed = Placement(m, raw)
                      End Sub)
        ' This gives the same placement as the face alignment, since the datums sit on the same
        ' faces.
        Assert.Equal("10 20 5 0 0 -1 1 0 0", placed)
    End Sub

    <Fact>
    Public Sub AlignDialogsNeedTwoWorkpieces()
        Dim shown As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ImportBox(m)
                          ' With only one workpiece, each item shows a single message instead of
                          ' its dialog.
                          For Each item As String In {"mnu_setup_placement_alignface", "mnu_setup_placement_aligndatum"}
                              Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(), Sub(f) shown.Add(f.GetType().Name))
                          Next
                      End Sub)
        ' Only the message that the project needs two workpieces shows, not the dialogs.
        Assert.Equal(2, shown.Count)
        Assert.DoesNotContain("DlgAlignByFace", shown)
        Assert.DoesNotContain("DlgAlignByDatum", shown)
    End Sub

    <Fact>
    Public Sub SetupPlacementFromTheWorkplanTreeRefusesANonNumericField()
        Dim refused As List(Of String) = Nothing
        Dim openAfterRefusal As Boolean, setupAfterRefusal As Integer
        Dim setup As String = Nothing, icon As Integer, button As String = Nothing, deleted As String = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' The main workplan node, whose setup the dialog edits.
                          Dim plan As TreeNode = PlanNodes(m).Nodes(0).Nodes(0)
                          PlanNodes(m).SelectedNode = plan
                          EditSetup(m)
                          Dim dlg As DlgSetup = Application.OpenForms.OfType(Of DlgSetup)().Single()
                          ' optCoords is checked, so the setup is taken from the nine fields.
                          dlg.optCoords.Checked = True
                          Fill(dlg, "abc 2 3 0 0 1 1 0 0")
                          ' With "abc" in the first field, Add shows one modal message. WithModals
                          ' closes it without an answer and returns its caption.
                          refused = Ui.WithModals(Sub() Ui.Press(dlg, "Add"))
                          ' The dialog must still be open after the refusal, with no setup stored.
                          openAfterRefusal = dlg.Visible
                          setupAfterRefusal = m.ctlExplore.Data.oFind.IsWorkplanWithSetup(Ui.Id(plan))
                          Ui.Field(Of TextBox)(dlg, "txtStockLocationX").Text = "1"
                          ' With every field numeric, Add stores the setup.
                          Ui.Press(dlg, "Add")
                          Dim v(8) As Double
                          m.ctlExplore.Data.oApt.WorkplanSetupGet(Ui.Id(plan), v(0), v(1), v(2), v(3), v(4), v(5), v(6), v(7), v(8))
                          ' Whole doubles print without a decimal point, so the joined text is "1
                          ' 2 3 0 0 1 1 0 0" under any culture.
                          setup = String.Join(" ", v)
                          icon = plan.ImageIndex
                          EditSetup(m)
                          dlg = Application.OpenForms.OfType(Of DlgSetup)().Single()
                          ' Reopened on a workplan that has a setup, the dialog offers Modify and
                          ' shows the stored values.
                          button = Ui.Field(Of Button)(dlg, "cmdOK").Text & " " & Fields(dlg)
                          Ui.Press(dlg, "Delete")
                          ' CStr of the tag and the joined Boolean text give "WORKPLAN True 0"
                          ' once Delete has removed the setup.
                          deleted = CStr(plan.Tag) & " " & (plan.ImageIndex <= 2) & " " & m.ctlExplore.Data.oFind.IsWorkplanWithSetup(Ui.Id(plan))
                      End Sub)
        Assert.Equal(1, refused.Count)
        Assert.True(openAfterRefusal)
        Assert.Equal(0, setupAfterRefusal)
        Assert.Equal("1 2 3 0 0 1 1 0 0", setup)
        Assert.Contains(icon, {53, 54}) ' the workplan-with-setup icon, closed or open
        Assert.Equal("Modify 1 2 3 0 0 1 1 0 0", button)
        Assert.Equal("WORKPLAN True 0", deleted) ' Delete takes the setup icon (53, 54) away at once
    End Sub

End Class

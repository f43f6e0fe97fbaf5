Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' Tolerances, datums and surface texture defined on faces picked in the view, their faces and
''' measured values in the part, feature and workplan trees, the feature list, and probing.
''' </summary>
Public Class ToleranceTests

    ''' <summary>The tiles the view paints, one a face on show.</summary>
    Private Shared Function Tiles(ByVal m As Main) As List(Of STEPNCLib.StandIn.GeomViewClass.Tile)
        ' The view's non-public "ocx" field holds the GeomViewClass, which works out the tiles for
        ' a given client size.
        Dim v As AxSTEPNCLib.AxGeomView = m.ctlExplore.ViewCtl
        ' The tiles are computed for the control's current client size, so their positions match
        ' where a click will land.
        Return Ui.Field(Of STEPNCLib.StandIn.GeomViewClass)(v, "ocx").Tiles(v.ClientSize.Width, v.ClientSize.Height)
    End Function

    ''' <summary>The faces on show in the order of box.stp: bottom, top, front, back, left, right.</summary>
    Friend Shared Function Faces(ByVal m As Main) As List(Of Integer)
        ' Face ids are not fixed numbers, so the tests index this list, for example f(1) for the
        ' top, instead of hard-coding ids.
        Return Tiles(m).Select(Function(t) t.Face).ToList()
    End Function

    Private Shared Function FaceColor(ByVal m As Main, ByVal face As Integer) As Integer
        ' Single throws when the face has no tile or more than one, so a face that no longer shows
        ' fails here.
        Return Tiles(m).Single(Function(t) t.Face = face).Rgb
    End Function

    ''' <summary>A left click on the face's tile in the view.</summary>
    Private Shared Sub ClickFace(ByVal m As Main, ByVal face As Integer)
        Dim t = Tiles(m).Single(Function(x) x.Face = face)
        ' Integer division places the click at the tile's centre, so a tile at X 10 that is 41
        ' wide is clicked at x 30; OnMouseDown is called directly, with no real input.
        Press(m.ctlExplore.ViewCtl, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, t.X + t.Width \ 2, t.Y + t.Height \ 2, 0))
    End Sub

    Private Shared Sub Press(ByVal c As Control, ByVal handler As String, ByVal e As EventArgs)
        ' The protected handler is found on Control and invoked by reflection with the event args
        ' as its only argument; the call dispatches virtually, so an override in the derived
        ' control runs.
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Right-clicks the node and clicks the item of the pop-up menu that opens.</summary>
    Private Shared Sub PopUp(ByVal tree As UserControl, ByVal node As TreeNode, ByVal item As String)
        ' EnsureVisible scrolls the node into view, so Bounds gives a point inside the tree's
        ' client area.
        node.EnsureVisible()
        Dim r As Rectangle = node.Bounds
        ' The right click goes to the inner TreeView at the node's centre, while the menu item is
        ' found on the owning tree control.
        Press(node.TreeView, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
        Ui.Item(tree, item).PerformClick()
        ' The pop-up is closed afterwards so that an open menu does not carry over into the next
        ' step.
        Ui.Field(Of ContextMenuStrip)(tree, "mnu_pop").Close()
    End Sub

    ''' <summary>Types the text into the label edit the tree has begun and ends it.</summary>
    Private Shared Sub TypeLabel(ByVal node As TreeNode, ByVal text As String)
        ' The label editor is the one visible TextBox among the TreeView's child controls; Single
        ' fails if no edit has begun.
        node.TreeView.Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = text
        ' EndEdit(False) commits the typed text instead of cancelling it, so the tree handles it
        ' as an edited label.
        node.EndEdit(False)
    End Sub

    ''' <summary>Runs the action and returns the texts of the message boxes it shows.</summary>
    Private Shared Function Messages(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' Each modal window's msgbox_text is read, so the action should bring up only message
        ' boxes.
        Ui.WithModals(action, Sub(f) texts.Add(Ui.Field(Of String)(f, "msgbox_text")))
        ' An empty list means the action showed no message, which the callers treat as success.
        Return texts
    End Function

    ''' <summary>Clicks the menu item and returns the modeless dialog it opens.</summary>
    Private Shared Function Open(Of T As Form)(ByVal m As Main, ByVal item As String) As T
        Ui.Item(m, item).PerformClick()
        ' Last takes the newest form of the type, in case an earlier one is still open.
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Private Shared Sub ShowTab(ByVal m As Main, ByVal tabs As String, ByVal page As String)
        ' The tab control and the page are both looked up by name on the explorer control.
        Ui.Field(Of TabControl)(m.ctlExplore, tabs).SelectedTab = Ui.Field(Of TabPage)(m.ctlExplore, page)
    End Sub

    Private Shared Function Rows(ByVal list As ListView) As String
        ' Sub-item texts are joined by "|" and rows by LF, so an empty first column gives a
        ' leading "|", as in "|flatness_tolerance|...".
        Return String.Join(vbLf, list.Items.Cast(Of ListViewItem)().Select(
            Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))
    End Function

    Private Shared Function FaceRows(ByVal faces As CtlFaceManager) As String
        ' The rows read like "Face #<id> (plane)", followed by a last "(PICK FROM MAIN WINDOW)"
        ' row while picking is open.
        Return Rows(Ui.Field(Of ListView)(faces, "lstFaces"))
    End Function

    Private Shared Function Part(ByVal m As Main) As CtlPartTree
        Return Ui.Field(Of CtlPartTree)(m.ctlExplore, "treePartProp")
    End Function

    Private Shared Function PartNodes(ByVal m As Main) As TreeView
        ' The part tree's nodes sit in its treeVals field.
        Return Ui.Field(Of TreeView)(Part(m), "treeVals")
    End Function

    Private Shared Function PartOutline(ByVal m As Main) As String
        ' The outline indents two spaces per level, as in "  Part Tolerances".
        Return WorkplanTreeTests.Outline(PartNodes(m))
    End Function

    ''' <summary>A new project with box.stp imported as its workpiece (Import > Workpiece).</summary>
    Private Shared Sub NewBox(ByVal m As Main)
        ' Inch is made the default unit before New, which is why values read "inch" and the
        ' surface texture reads "microinch".
        Ui.Item(m, "mnu_dflt_unit_inch").PerformClick()
        Ui.Item(m, "mnu_file_new").PerformClick()
        Ui.WithModals(Sub() Ui.Item(m, "mnu_import_workpiece").PerformClick(), Ui.ChooseFile(Ui.DataFile("box.stp")))
    End Sub

    ''' <summary>features.stp with box.stp imported, the project selected so that the box shows.</summary>
    Private Shared Sub FeaturesWithBox(ByVal m As Main)
        ' features.stp supplies the workingstep and its pocket feature; box.stp is then added as
        ' the workpiece.
        m.OpenFile(Ui.DataFile("features.stp"))
        Ui.WithModals(Sub() Ui.Item(m, "mnu_import_workpiece").PerformClick(), Ui.ChooseFile(Ui.DataFile("box.stp")))
        ' Selecting the project puts the workpiece on show, so its faces have tiles to click.
        WorkplanTreeTests.Nodes(m).SelectedNode = WorkplanTreeTests.Nodes(m).Nodes(0)
    End Sub

    ''' <summary>Tolerances > Define Datum with the label on the picked face.</summary>
    Private Shared Function MakeDatum(ByVal m As Main, ByVal face As Integer) As List(Of String)
        ' The dialog is modeless, so it stays open while the face is picked in the view.
        Dim dlg As DlgMakeDatum = Open(Of DlgMakeDatum)(m, "mnu_tol_mkdatum")
        ClickFace(m, face)
        ' With optNone checked the datum comes out labelled A, as the part tree outlines show.
        dlg.optNone.Checked = True
        ' OK runs inside Messages so that any complaint is returned rather than left blocking.
        Return Messages(Sub() Ui.Press(dlg, "OK"))
    End Function

    ''' <summary>Tolerances > Define Tolerance of the type with the value and datums on the picked faces.</summary>
    Private Shared Function MakeTolerance(ByVal m As Main, ByVal type As String, ByVal value As String, ByVal datums As String, ByVal ParamArray faces As Integer()) As List(Of String)
        Dim dlg As DlgMakeTol = Open(Of DlgMakeTol)(m, "mnu_tol_mktol")
        ' The tolerance type is chosen by its item key in the dialog's mnu_tols menu, such as
        ' "Flatness Tolerance".
        Ui.Field(Of ContextMenuStrip)(dlg, "mnu_tols").Items(type).PerformClick()
        For Each f As Integer In faces
            ' Faces are picked in the given order; for a directed distance the first goes to the
            ' origin list and the next to the target.
            ClickFace(m, f)
        Next
        Ui.Field(Of TextBox)(dlg, "txtValue").Text = value
        ' The datums are taken as typed; "a" comes out as "A" in the part tree.
        Ui.Field(Of TextBox)(dlg, "txtDatums").Text = datums
        Return Messages(Sub() Ui.Press(dlg, "OK"))
    End Function

    ''' <summary>Probing > Create Probe Plan on the picked face; returns the probe's workplan tree node.</summary>
    Private Shared Function MakeProbe(ByVal m As Main, ByVal face As Integer) As TreeNode
        Dim dlg As DlgMakeProbe = Open(Of DlgMakeProbe)(m, "mnu_probe_create")
        ClickFace(m, face)
        ' A probe plan must be made without any message, or the test fails here.
        Assert.Empty(Messages(Sub() Ui.Press(dlg, "OK")))
        ' The new probe is the last child of Main Workplan.
        Return WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode)().Last()
    End Function

    ''' <summary>Manage Faces of the first workingstep (workplan tree pop-up) with the faces picked.</summary>
    Private Shared Function ManageStepFaces(ByVal m As Main, ByVal ParamArray faces As Integer()) As DlgFaceManage
        Dim tv As TreeView = WorkplanTreeTests.Nodes(m)
        ' The pop-up is opened on the first child of Main Workplan, the workingstep.
        PopUp(WorkplanTreeTests.Tree(m), tv.Nodes(0).Nodes(0).Nodes(0), "pop_edit_faces")
        ' Single makes sure exactly one face manager is open.
        Dim dlg As DlgFaceManage = Application.OpenForms.OfType(Of DlgFaceManage)().Single()
        ' Back to the project, whose workpiece is on show, to pick its faces.
        tv.SelectedNode = tv.Nodes(0)
        For Each f As Integer In faces
            ClickFace(m, f)
        Next
        ' The dialog is left open, so the caller can delete faces or press Done.
        Return dlg
    End Function

    <Fact>
    Public Sub DatumAndToleranceOnPickedFacesAreListedGradedSavedAndReopened()
        Dim file As String = Ui.TempFile(".stp")
        Dim made, before, edited, reopened As String
        Dim colors As New List(Of Integer)
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim f As List(Of Integer) = Faces(m)
                          ' Both message lists are joined, so an empty result means neither dialog
                          ' complained; the tolerance names datum "a", the one just made on the
                          ' bottom face.
                          made = String.Join(";", MakeDatum(m, f(0)).Concat(MakeTolerance(m, "Parallelism Tolerance", "0.01", "a", f(1))))
                          ' This is workpiece > Part Tolerances > the first tolerance.
                          Dim tol As TreeNode = PartNodes(m).Nodes(0).Nodes(0).Nodes(0)
                          PartNodes(m).SelectedNode = tol
                          before = PartOutline(m)
                          colors.Add(FaceColor(m, f(1)))
                          PopUp(Part(m), tol, "pop_edit")
                          ' Typing a number into the label records a measured value: 0.004 lies
                          ' within 0.01, so the node reads "(0.004)" and the face turns green.
                          TypeLabel(tol, "0.004")
                          edited = PartOutline(m)
                          colors.Add(FaceColor(m, f(1)))
                          ' The project is saved and then opened into a new one, so the measured
                          ' value must survive the file.
                          m.ctlExplore.SaveAs(file)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          m.OpenFile(file)
                          reopened = PartOutline(m)
                      End Sub)
        Assert.Equal("", made)
        Assert.Equal("Workpiece - box" & vbLf & "  Part Tolerances" & vbLf & "    0.01 inch A" & vbLf & "  Part Datums" & vbLf & "    A" & vbLf, before)
        Assert.Equal(before.Replace("0.01 inch A", "0.01 inch A (0.004)"), edited)
        ' The face of the tolerance goes from "unknown" to "green" in the view.
        Assert.Equal({&H33CCCC, &HFF00}, colors)
        Assert.Equal(edited, reopened)
    End Sub

    <Fact>
    Public Sub SurfaceTextureIsAddedToThePickedFace()
        Dim tree As String = Nothing, shown As List(Of String) = Nothing
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim dlg As DlgMakeSurfTex = Open(Of DlgMakeSurfTex)(m, "mnu_tol_mktex")
                          ClickFace(m, Faces(m)(1))
                          Dim param As ComboBox = Ui.Field(Of ComboBox)(dlg, "txtLabel")
                          ' The Rz entry is found by how its text starts, since the list also
                          ' holds other parameters.
                          param.SelectedItem = param.Items.Cast(Of Object)().Single(Function(i) i.ToString().StartsWith("Rz "))
                          Ui.Field(Of ComboBox)(dlg, "txtMethod").Text = "ISO 12085"
                          Ui.Field(Of TextBox)(dlg, "txtValue").Text = "32"
                          shown = Messages(Sub() Ui.Press(dlg, "OK"))
                          tree = PartOutline(m)
                      End Sub)
        Assert.Empty(shown)
        ' With the project in inches, Rz 32 shows as microinch.
        Assert.Equal("Workpiece - box" & vbLf & "  Part Tolerances" & vbLf & "    Rz=32 microinch,  ISO 12085" & vbLf, tree)
    End Sub

    ' The definition dialogs' own checks -----------------------------------------------------------

    <Fact>
    Public Sub DefinitionDialogsRefuseMissingFacesLabelsAndValues()
        Dim shown As New List(Of String)
        Dim stillOpen As Integer, tree As String = Nothing
        Dim sameLabel As List(Of String) = Nothing, sameLabelOpen As Boolean
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim f As List(Of Integer) = Faces(m)

                          Dim datum As DlgMakeDatum = Open(Of DlgMakeDatum)(m, "mnu_tol_mkdatum")
                          ' OK with no face picked gives the first message.
                          shown.AddRange(Messages(Sub() Ui.Press(datum, "OK")))
                          ClickFace(m, f(0))
                          datum.optDatumOther.Checked = True
                          ' A single space counts as no label at all.
                          datum.txtDatLab.Text = " "
                          shown.AddRange(Messages(Sub() Ui.Press(datum, "OK")))

                          Dim tol As DlgMakeTol = Open(Of DlgMakeTol)(m, "mnu_tol_mktol")
                          ' Linear Distance needs two faces, an origin and then a target.
                          Ui.Field(Of ContextMenuStrip)(tol, "mnu_tols").Items("Linear Distance").PerformClick()
                          shown.AddRange(Messages(Sub() Ui.Press(tol, "OK")))
                          ClickFace(m, f(0))
                          ' With only one face picked, the target face is still missing.
                          shown.AddRange(Messages(Sub() Ui.Press(tol, "OK")))
                          ClickFace(m, f(1))
                          ' Both faces are now picked, so the empty value is what gets refused.
                          Ui.Field(Of TextBox)(tol, "txtValue").Text = ""
                          shown.AddRange(Messages(Sub() Ui.Press(tol, "OK")))
                          Ui.Field(Of TextBox)(tol, "txtValue").Text = "5"
                          Ui.Field(Of TextBox)(tol, "txtPlus").Text = "0.1"
                          ' "-x" is not numeric, so the lower variation is refused while +0.1 is
                          ' accepted.
                          Ui.Field(Of TextBox)(tol, "txtMinus").Text = "-x"
                          shown.AddRange(Messages(Sub() Ui.Press(tol, "OK")))

                          Dim tex As DlgMakeSurfTex = Open(Of DlgMakeSurfTex)(m, "mnu_tol_mktex")
                          shown.AddRange(Messages(Sub() Ui.Press(tex, "OK")))
                          ClickFace(m, f(2))
                          ' "rough" is refused as non-numeric.
                          Ui.Field(Of TextBox)(tex, "txtValue").Text = "rough"
                          shown.AddRange(Messages(Sub() Ui.Press(tex, "OK")))

                          ' Each refusal leaves its dialog open, so all three are still counted.
                          stillOpen = Application.OpenForms.Cast(Of Form)().Count(Function(d) d Is datum OrElse d Is tol OrElse d Is tex)
                          ' Nothing was created, so the outline holds only the workpiece.
                          tree = PartOutline(m)
                          For Each d As Form In {datum, tol, tex}
                              Ui.Press(d, "Cancel")
                          Next

                          ' A label already in use makes no datum: the dialog says so and stays open.
                          MakeDatum(m, f(0))
                          Dim again As DlgMakeDatum = Open(Of DlgMakeDatum)(m, "mnu_tol_mkdatum")
                          ClickFace(m, f(1))
                          ' optDatumA asks for label A, which the datum just made already uses.
                          Ui.Field(Of RadioButton)(again, "optDatumA").Checked = True
                          sameLabel = Messages(Sub() Ui.Press(again, "OK"))
                          sameLabelOpen = Application.OpenForms.Cast(Of Form)().Contains(again)
                          Ui.Press(again, "Cancel")
                      End Sub)
        Assert.Equal({"Please pick a face for the datum", "Please specify a label for the datum",
                      "Please pick a face for the tolerance", "Please pick a target face for the tolerance",
                      "Please specify a numeric value for the tolerance", "Please specify a numeric value for the lower variation",
                      "Please pick a face for the surface texture", "Please specify a numeric value for the surface texture"}, shown)
        Assert.Equal(3, stillOpen)
        Assert.Equal("Workpiece - box" & vbLf, tree)
        Assert.Equal({"Could not create the datum"}, sameLabel)
        Assert.True(sameLabelOpen)
    End Sub

    ' DlgMakeTol: "Linear Distance (directed)" makes its tolerance ---------------------------------

    <Fact>
    Public Sub DirectedLinearDistanceIsMadeFromOriginToTargetFace()
        Dim lists As String = Nothing, shown As List(Of String) = Nothing, tree As String = Nothing
        Dim tolFaces As New List(Of Integer), f As List(Of Integer) = Nothing
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          f = Faces(m)
                          Dim dlg As DlgMakeTol = Open(Of DlgMakeTol)(m, "mnu_tol_mktol")
                          Ui.Field(Of ContextMenuStrip)(dlg, "mnu_tols").Items("Linear Distance (directed)").PerformClick()
                          ClickFace(m, f(0))
                          ClickFace(m, f(1))
                          ' After the first origin face, picking moves to the target list, so the
                          ' pick prompt row shows only under the target.
                          lists = FaceRows(dlg.lstOrigin) & " / " & FaceRows(dlg.lstTarget)
                          Ui.Field(Of TextBox)(dlg, "txtValue").Text = "5"
                          Ui.Field(Of TextBox)(dlg, "txtPlus").Text = "0.01"
                          ' The lower variation is typed with its sign and shows as -0.02.
                          Ui.Field(Of TextBox)(dlg, "txtMinus").Text = "-0.02"
                          shown = Messages(Sub() Ui.Press(dlg, "OK"))
                          tree = PartOutline(m)
                          Dim t As STEPNCLib.Tolerance = m.ctlExplore.Data.oTol
                          ' Every tolerance's faces are collected in their own order, so origin
                          ' comes before target.
                          For Each tol As Integer In Enumerable.Range(0, t.GetToleranceAllCount()).Select(Function(i) t.GetToleranceAllNext(i))
                              tolFaces.AddRange(Enumerable.Range(0, t.GetToleranceFaceCount(tol)).Select(Function(i) t.GetToleranceFaceNext(tol, i)))
                          Next
                      End Sub)
        ' The first origin face turns picking to the target list.
        Assert.Equal("Face #" & f(0) & " (plane) / Face #" & f(1) & " (plane)" & vbLf & "(PICK FROM MAIN WINDOW)", lists)
        Assert.Empty(shown)
        Assert.Equal("Workpiece - box" & vbLf & "  Part Tolerances" & vbLf & "    5 inch +0.01 -0.02" & vbLf, tree)
        Assert.Equal({f(0), f(1)}, tolFaces)
    End Sub

    <Fact>
    Public Sub WorkingstepFacesAreManagedAndItsTolerancesListed()
        Dim faceList, tols As String
        Dim stepFaces As New List(Of Integer), f As List(Of Integer) = Nothing
        Ui.RunProgram(Sub(m)
                          FeaturesWithBox(m)
                          f = Faces(m)
                          ' The tolerance on the top face is made first, so it has something to
                          ' list once the top belongs to the workingstep.
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          Dim dlg As DlgFaceManage = ManageStepFaces(m, f(1), f(2))
                          Dim list As ListView = Ui.Field(Of ListView)(dlg.lstFace, "lstFaces")
                          ' Row 1 is the front face, picked second, and it is deleted again.
                          list.Items(1).Selected = True
                          dlg.lstFace.cmdDelete.PerformClick()
                          ' After the delete, only the top and the prompt row remain.
                          faceList = FaceRows(dlg.lstFace)
                          ' Done applies the list, so the Finder then reports only the top face.
                          Ui.Press(dlg, "Done")
                          ShowTab(m, "tabsMain", "tabTols")
                          Dim tv As TreeView = WorkplanTreeTests.Nodes(m)
                          tv.SelectedNode = tv.Nodes(0).Nodes(0).Nodes(0)
                          tols = Rows(Ui.Field(Of ListView)(Ui.Field(Of CtlToleranceList)(m.ctlExplore, "lstTols"), "lstTols"))
                          Dim ws As Integer = Ui.Id(tv.SelectedNode)
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          stepFaces.AddRange(Enumerable.Range(0, find.GetFeatureFaceCount(ws)).Select(Function(i) find.GetFeatureFaceNext(ws, i)))
                      End Sub)
        Assert.Equal("Face #" & f(1) & " (plane)" & vbLf & "(PICK FROM MAIN WINDOW)", faceList)
        Assert.Equal({f(1)}, stepFaces)
        ' The row has an empty first column, the type, the value, an empty column and the entity
        ' id after "#".
        Assert.Matches("^\|flatness_tolerance\|0\.01 inch\|\|#\d+$", tols)
    End Sub

    <Fact>
    Public Sub FacesOfToleranceAndDatumAreEditedFromThePartTree()
        Dim tolFaces, datFaces As New List(Of Integer), f As List(Of Integer) = Nothing
        Dim callouts As New List(Of String)
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          f = Faces(m)
                          MakeDatum(m, f(0))
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          Dim cat As TreeNodeCollection = PartNodes(m).Nodes(0).Nodes
                          ' The ids are taken before any edit; category 0 is Part Tolerances and
                          ' category 1 is Part Datums.
                          Dim tol As Integer = Ui.Id(cat(0).Nodes(0)), dat As Integer = Ui.Id(cat(1).Nodes(0))

                          PopUp(Part(m), cat(0).Nodes(0), "pop_faces")
                          Dim dlg As DlgFaceManage = Application.OpenForms.OfType(Of DlgFaceManage)().Single()
                          callouts.Add(Ui.Field(Of Label)(dlg, "lblCallout").Text & ": " & FaceRows(dlg.lstFace).Replace(vbLf, ", "))
                          ' The front face is added to the tolerance, giving it the top and the
                          ' front.
                          ClickFace(m, f(2))
                          Ui.Press(dlg, "Done")

                          ' The datum node is looked up in the tree again rather than through cat.
                          PopUp(Part(m), PartNodes(m).Nodes(0).Nodes(1).Nodes(0), "pop_faces")
                          dlg = Application.OpenForms.OfType(Of DlgFaceManage)().Single()
                          callouts.Add(Ui.Field(Of Label)(dlg, "lblCallout").Text & ": " & FaceRows(dlg.lstFace).Replace(vbLf, ", "))
                          ' The left face is added and row 0, the bottom, is deleted, leaving only
                          ' the left face.
                          ClickFace(m, f(4))
                          Ui.Field(Of ListView)(dlg.lstFace, "lstFaces").Items(0).Selected = True
                          dlg.lstFace.cmdDelete.PerformClick()
                          Ui.Press(dlg, "Done")

                          Dim t As STEPNCLib.Tolerance = m.ctlExplore.Data.oTol
                          tolFaces.AddRange(Enumerable.Range(0, t.GetToleranceFaceCount(tol)).Select(Function(i) t.GetToleranceFaceNext(tol, i)))
                          datFaces.AddRange(Enumerable.Range(0, t.GetDatumFaceCount(dat)).Select(Function(i) t.GetDatumFaceNext(dat, i)))
                      End Sub)
        Assert.Equal({"0.01 inch: Face #" & f(1) & " (plane), (PICK FROM MAIN WINDOW)",
                      "Datum A: Face #" & f(0) & " (plane), (PICK FROM MAIN WINDOW)"}, callouts)
        Assert.Equal({f(1), f(2)}, tolFaces)
        Assert.Equal({f(4)}, datFaces)
    End Sub

    <Fact>
    Public Sub ToleranceDatumAndWorkpieceAreDeletedFromThePartTree()
        Dim trees As New List(Of String)
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim f As List(Of Integer) = Faces(m)
                          MakeDatum(m, f(0))
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          ' This deletes the tolerance, which leaves Part Datums as the first
                          ' category.
                          PopUp(Part(m), PartNodes(m).Nodes(0).Nodes(0).Nodes(0), "pop_delete")
                          trees.Add(PartOutline(m))
                          ' The same path now reaches datum A, so deleting it leaves the bare
                          ' workpiece.
                          PopUp(Part(m), PartNodes(m).Nodes(0).Nodes(0).Nodes(0), "pop_delete")
                          trees.Add(PartOutline(m))
                          ' Deleting the workpiece clears the tree and takes every face out of the
                          ' view.
                          PopUp(Part(m), PartNodes(m).Nodes(0), "pop_delete")
                          trees.Add(PartOutline(m))
                          trees.Add(m.ctlExplore.Data.oTol.GetToleranceAllCount() & " tolerances, " & Tiles(m).Count & " faces")
                      End Sub)
        Assert.Equal({"Workpiece - box" & vbLf & "  Part Datums" & vbLf & "    A" & vbLf,
                      "Workpiece - box" & vbLf,
                      "<no workpieces present>" & vbLf,
                      "0 tolerances, 0 faces"}, trees)
    End Sub

    <Fact>
    Public Sub FeatureTreeTakesTheMeasuredValueOfATolerance()
        Dim texts As New List(Of String)
        Dim grade As String = Nothing
        Ui.RunProgram(Sub(m)
                          FeaturesWithBox(m)
                          Dim f As List(Of Integer) = Faces(m)
                          ' The top face is given to the workingstep and Done is pressed straight
                          ' away.
                          Ui.Press(ManageStepFaces(m, f(1)), "Done")
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          ShowTab(m, "tabsProg", "tabFeatureProp")
                          Dim tv As TreeView = Ui.Field(Of TreeView)(m.ctlExplore.treeFeatureProp, "treeVals")
                          texts.Add(WorkplanTreeTests.Outline(tv))
                          ' This path runs pocket1 > Tolerances Affected > the tolerance.
                          Dim tol As TreeNode = tv.Nodes(0).Nodes(0).Nodes(0)
                          PopUp(m.ctlExplore.treeFeatureProp, tol, "pop_edit")
                          ' "flat" is not numeric, so the text stays "0.01 inch".
                          TypeLabel(tol, "flat")
                          texts.Add(tol.Text)
                          PopUp(m.ctlExplore.treeFeatureProp, tol, "pop_edit")
                          ' 0.02 is over 0.01, so the tolerance is graded red.
                          TypeLabel(tol, "0.02")
                          texts.Add(tol.Text)
                          grade = m.ctlExplore.Data.oTol.GetToleranceGrade(Ui.Id(tol))
                      End Sub)
        Assert.Equal({"pocket1 (CLOSED_POCKET)" & vbLf & "  Tolerances Affected" & vbLf & "    0.01 inch" & vbLf &
                      "  Workingsteps" & vbLf & "    Pocket roughing" & vbLf, "0.01 inch", "0.01 inch (0.02)"}, texts)
        Assert.Equal("tolerance red", grade)
    End Sub

    <Fact>
    Public Sub FeatureListDoubleClickShowsTheFeature()
        Dim title As String = Nothing, grid As String = Nothing
        Ui.RunProgram(Sub(m)
                          m.OpenFile(Ui.DataFile("features.stp"))
                          ShowTab(m, "tabsMain", "tabFeature")
                          Dim tv As TreeView = WorkplanTreeTests.Nodes(m)
                          tv.SelectedNode = tv.Nodes(0).Nodes(0).Nodes(0)
                          Dim list As ListView = Ui.Field(Of ListView)(Ui.Field(Of CtlFeatureList)(m.ctlExplore, "lstFeats"), "lstFeats")
                          ' The double click acts on the focused item, so the first feature is
                          ' focused first.
                          list.FocusedItem = list.Items(0)
                          Press(list, "OnDoubleClick", EventArgs.Empty)
                          Dim info As DlgFeatureInfo = Application.OpenForms.OfType(Of DlgFeatureInfo)().Single()
                          title = Ui.Field(Of Label)(info, "lblName").Text
                          grid = String.Join(";", Ui.Field(Of DataGridView)(info, "grid_pos").Rows.Cast(Of DataGridViewRow)() _
                                             .Where(Function(r) r.Cells(1).Value IsNot Nothing).Select(Function(r) r.Cells(0).Value & "=" & r.Cells(1).Value))
                          ' The feature window is modeless, so it is closed here by hand.
                          info.Close()
                      End Sub)
        Assert.Equal("#4 (CLOSED_POCKET)", title)
        Assert.Equal("Name=pocket1;Origin=1, 1, 0;Z Direction=0, 0, 1;X Direction=1, 0, 0;Depth=0.5;Length=2;Width=1;Corner Radius=0.25;" &
                     "Bottom Condition=Flat;Bottom Radius=0", grid)
    End Sub

    <Fact>
    Public Sub ProbingTabEvaluateGradesTheToleranceOfTheProbedFace()
        Dim before, after As String
        Dim colors As New List(Of Color)
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim f As List(Of Integer) = Faces(m)
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          ' The probe is placed on the top face, the same face as the flatness
                          ' tolerance.
                          Dim probe As TreeNode = MakeProbe(m, f(1))
                          Dim tol As TreeNode = PartNodes(m).Nodes(0).Nodes(0).Nodes(0)
                          ShowTab(m, "tabsProg", "tabPartProp")
                          PopUp(Part(m), tol, "pop_edit")
                          ' The measured 0.004 is typed on the part tab before the probing tab is
                          ' shown.
                          TypeLabel(tol, "0.004")
                          ShowTab(m, "tabsProg", "tabWorkplans")
                          ShowTab(m, "tabsMain", "tabProbe")
                          WorkplanTreeTests.Nodes(m).SelectedNode = probe
                          Dim details As CtlProbeDetails = Ui.Field(Of CtlProbeDetails)(m.ctlExplore, "lstProbe")
                          Dim list As ListView = Ui.Field(Of ListView)(details.lstTols, "lstTols")
                          before = Rows(list)
                          colors.Add(list.Items(0).ForeColor)
                          ' Evaluate changes only the colour: the row text stays the same, and it
                          ' turns green because 0.004 lies within 0.01.
                          Ui.Press(details, "Evaluate")
                          after = Rows(list)
                          colors.Add(list.Items(0).ForeColor)
                      End Sub)
        Assert.Matches("^\|flatness_tolerance\|0\.01 inch \(0\.004\)\|\|#\d+$", before)
        Assert.Equal(before, after)
        Assert.NotEqual(Color.Green, colors(0))
        Assert.Equal(Color.Green, colors(1))
    End Sub

    <Fact>
    Public Sub ProbingTabEvaluateMeasuresTheTolerancesFromTheProbeResults()
        Dim rows As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          Dim f As List(Of Integer) = Faces(m)
                          ' 5 +/-0.1 from the bottom to the top, and the flatness of the top.
                          Dim dlg As DlgMakeTol = Open(Of DlgMakeTol)(m, "mnu_tol_mktol")
                          Ui.Field(Of ContextMenuStrip)(dlg, "mnu_tols").Items("Linear Distance").PerformClick()
                          ClickFace(m, f(0))
                          ClickFace(m, f(1))
                          Ui.Field(Of TextBox)(dlg, "txtValue").Text = "5"
                          Ui.Field(Of TextBox)(dlg, "txtPlus").Text = "0.1"
                          Ui.Field(Of TextBox)(dlg, "txtMinus").Text = "-0.1"
                          Ui.Press(dlg, "OK")
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          Dim probe As TreeNode = MakeProbe(m, f(1))
                          Dim results As String = Ui.TempFile(".csv")
                          ' The result line has no header: the probe id and 5.012.
                          System.IO.File.WriteAllText(results, Ui.Id(probe) & ",5.012" & vbLf)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_probe_import_result").PerformClick(), Ui.ChooseFile(results))
                          ShowTab(m, "tabsProg", "tabWorkplans")
                          ShowTab(m, "tabsMain", "tabProbe")
                          WorkplanTreeTests.Nodes(m).SelectedNode = probe
                          Dim details As CtlProbeDetails = Ui.Field(Of CtlProbeDetails)(m.ctlExplore, "lstProbe")
                          Ui.Press(details, "Evaluate")
                          rows = ToleranceTests.Rows(Ui.Field(Of ListView)(details.lstTols, "lstTols"))
                      End Sub)
        ' The distance moves with its probed target face; one probe gives no spread.
        Assert.Contains("5 inch +0.1 -0.1 (5.012)", rows)
        ' A single probe gives no spread, so the measured flatness is 0.
        Assert.Contains("0.01 inch (0)", rows)
    End Sub

    <Fact>
    Public Sub ResetTolerancesClearsTheMeasuredValues()
        Dim texts As New List(Of String)
        Dim current As Integer = -1
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", Faces(m)(1))
                          Dim tol As TreeNode = PartNodes(m).Nodes(0).Nodes(0).Nodes(0)
                          PopUp(Part(m), tol, "pop_edit")
                          TypeLabel(tol, "0.03")
                          texts.Add(tol.Text)
                          Ui.Item(m, "mnu_reset_tols").PerformClick()
                          texts.Add(tol.Text)
                          Dim nominal As Integer, value As Double
                          ' current is filled by reference and is 0 after the reset.
                          m.ctlExplore.Data.oTol.GetToleranceMeasuredValue(Ui.Id(tol), nominal, current, value)
                      End Sub)
        Assert.Equal({"0.01 inch (0.03)", "0.01 inch"}, texts)
        Assert.Equal(0, current)
    End Sub

    <Fact>
    Public Sub ProbeInitialDataAndResultsAreExportedAndImported()
        Dim initial As String = Ui.TempFile(".csv"), results As String = Ui.TempFile(".csv"), exported As String = Ui.TempFile(".dat")
        Dim id As Integer, row As String = Nothing, grade As Color, f As List(Of Integer) = Nothing
        Ui.RunProgram(Sub(m)
                          NewBox(m)
                          f = Faces(m)
                          MakeTolerance(m, "Flatness Tolerance", "0.01", "", f(1))
                          Dim probe As TreeNode = MakeProbe(m, f(1))
                          id = Ui.Id(probe)
                          Ui.Item(m, "mnu_probe_unit_asis").PerformClick()
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_probe_export_initial").PerformClick(), Ui.ChooseFile(initial))
                          ' A header line comes before the result; the import still reads the
                          ' value 5.003.
                          System.IO.File.WriteAllText(results, "probe,value" & vbLf & id & ",5.003" & vbLf)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_probe_import_result").PerformClick(), Ui.ChooseFile(results))
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_probe_export_result").PerformClick(), Ui.ChooseFile(exported))
                          ShowTab(m, "tabsProg", "tabWorkplans")
                          ShowTab(m, "tabsMain", "tabProbe")
                          WorkplanTreeTests.Nodes(m).SelectedNode = probe
                          Dim ops As ListView = Ui.Field(Of CtlProbeDetails)(m.ctlExplore, "lstProbe").lstOps
                          row = Rows(ops)
                          grade = ops.Items(0).SubItems(1).ForeColor
                      End Sub)
        ' The initial data is the probe id, the point 10,20,5 and the direction 0,0,1, as the ops
        ' row shows.
        Assert.Equal(id & ",10,20,5,0,0,1", System.IO.File.ReadAllText(initial).Trim())
        Assert.Equal(id & ",5.003", System.IO.File.ReadAllText(exported).Trim())
        Assert.Equal("|Probe Face #" & f(1) & "|(10.0,20.0,5.0)|5.0|5.003", row)
        ' 5.003 against the nominal 5.0 is graded green.
        Assert.Equal(Color.Green, grade)
    End Sub

End Class

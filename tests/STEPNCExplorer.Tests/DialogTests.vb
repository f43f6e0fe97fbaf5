Imports System.Reflection
Imports Microsoft.Win32
Imports STEPNCExplorer

''' <summary>
''' The dialogs and modules added this session, run from the program: start point, STRL edit,
''' feed optimisation, probe plan, cross-section palette, probe result files, movie capture and
''' the recent files list.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Reads the control held in the field treeWorkplans of the explorer control; every helper
    ''' below that needs the workplan tree reaches it through here.
    ''' </summary>
    Private Shared Function Tree(ByVal m As Main) As CtlExecTree
        Return Ui.Field(Of CtlExecTree)(m.ctlExplore, "treeWorkplans")
    End Function

    ''' <summary>
    ''' The TreeView kept in that control's field treeVals. FirstStep, Mouse, Tip and the plan
    ''' checks all walk the nodes of this view.
    ''' </summary>
    Private Shared Function Nodes(ByVal m As Main) As TreeView
        Return Ui.Field(Of TreeView)(Tree(m), "treeVals")
    End Function

    ''' <summary>A new project holding the toolpaths of part.nc, imported as Fanuc code.</summary>
    Private Shared Sub NewWithToolpaths(ByVal m As Main)
        ' A new project comes first so the import lands in an empty project and the node path used
        ' by FirstStep holds. WithModals runs the import click and answers the file dialog it
        ' opens with part.nc.
        Ui.Item(m, "mnu_file_new").PerformClick()
        Ui.WithModals(Sub() Ui.Item(m, "mnu_import_fanuc").PerformClick(), Ui.ChooseFile(Ui.DataFile("part.nc")))
    End Sub

    ''' <summary>The first workingstep of the imported plan (New Project / Main Workplan / part.nc).</summary>
    Private Shared Function FirstStep(ByVal m As Main) As TreeNode
        ' Four levels down: project root, main workplan, the program made from part.nc, then its
        ' first workingstep. If anything were added ahead of these at any level, index 0 would
        ' point at a different node.
        Return Nodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
    End Function

    ''' <summary>Sends the tree a mouse event at the node, as a right click or a hover does.</summary>
    Private Shared Sub Mouse(ByVal m As Main, ByVal node As TreeNode, ByVal handler As String, ByVal button As MouseButtons)
        ' Brings the node into view so its Bounds lie inside the tree's client area; the event's
        ' point, two pixels into those bounds, then falls on the node.
        node.EnsureVisible()
        ' Control's protected handler (OnMouseMove or OnMouseDown) is found by reflection and run
        ' on the tree itself, so the tree reacts as if a real mouse were there: one click, no
        ' wheel delta.
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Nodes(m), New Object() {New MouseEventArgs(button, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)})
    End Sub

    ''' <summary>The tip the tree shows when the mouse rests on the node.</summary>
    Private Shared Function Tip(ByVal m As Main, ByVal node As TreeNode) As String
        ' No button is pressed, so only the hover path runs. The tip is read from the node once
        ' the tree has handled the move.
        Mouse(m, node, "OnMouseMove", MouseButtons.None)
        Return node.ToolTipText
    End Function

    ''' <summary>
    ''' Runs the message loop until the condition holds or 20 seconds pass. On a timeout it simply
    ''' returns, so the caller's asserts fail rather than the test hanging.
    ''' </summary>
    Private Shared Sub Pump(ByVal until As Func(Of Boolean))
        ' The deadline is fixed once at the start, so time spent in the condition counts against
        ' the 20 seconds.
        Dim t As DateTime = DateTime.Now.AddSeconds(20)
        While Not until() AndAlso DateTime.Now < t
            ' DoEvents lets timers, painting and posted messages run; the 5 ms sleep keeps the
            ' loop from spinning the processor between passes.
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>A left click in the 3D view at a fraction of its width and height.</summary>
    Private Shared Sub ClickView(ByVal m As Main, ByVal fx As Double, ByVal fy As Double)
        ' The point is the fraction times the client size, rounded by CInt. For example, a 600 by
        ' 400 view with 1/6 and 1/4 gives the point (100, 100).
        Dim v As Control = m.ctlExplore.ViewCtl
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(v, New Object() {New MouseEventArgs(MouseButtons.Left, 1, CInt(v.ClientSize.Width * fx), CInt(v.ClientSize.Height * fy), 0)})
    End Sub

    ''' <summary>The first point of the first toolpath, where the tool stands when the workingstep is shown.</summary>
    Private Shared Function ToolAtFirstStep(ByVal m As Main) As String
        ' Showing the workingstep by its id places the tool at the start of its first toolpath, so
        ' the position read next is that first point.
        m.ctlExplore.ShowExec(Ui.Id(FirstStep(m)))
        Dim v = m.ctlExplore.ViewCtl
        Return v.GetCurrentX() & " " & v.GetCurrentY() & " " & v.GetCurrentZ()
    End Function

    ''' <summary>
    ''' Runs the action and hands each window it opens to answer, then closes it. Unlike
    ''' Ui.WithModals alone it may also run inside an answer, for the message a dialog's own button
    ''' gives, where Ui's timer is busy: its own timer meets only the windows opened after it started.
    ''' </summary>
    Private Shared Sub WithInnerModals(ByVal action As Action, ByVal answer As Action(Of Form))
        ' Snapshot of the windows already open, including the dialog whose button is about to be
        ' pressed, so the timer never answers or closes those.
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' Ticks every 50 ms. Because a modal window runs its own message loop, the ticks still
        ' arrive while the message box is up.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' ToList copies the open forms first, since answering or closing a
                               ' form changes Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   ' Only new windows that are both modal and visible are
                                   ' answered; modeless palettes and windows already hidden are
                                   ' skipped.
                                   If f.Modal AndAlso f.Visible AndAlso Not before.Contains(f) Then
                                       answer(f)
                                       ' If the answer left the window open, it is closed here so
                                       ' the action blocked behind it can return.
                                       If f.Visible Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            ' Outside a nested call, Ui.WithModals answers as well, so the helper also works as a
            ' plain replacement for it.
            Ui.WithModals(action, answer)
        Finally
            ' Disposing in Finally stops the timer even when the action throws, so it cannot
            ' answer windows that later tests open.
            t.Dispose()
        End Try
    End Sub

    ''' <summary>The message of a message box.</summary>
    Private Shared Function MessageText(ByVal f As Form) As String
        ' Reads the field msgbox_text of the form, so only forms that hold that field may be
        ' passed here.
        Return Ui.Field(Of String)(f, "msgbox_text")
    End Function

    ''' <summary>A text box of a dialog, by its field name.</summary>
    Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
        Return Ui.Field(Of TextBox)(f, name)
    End Function

    Private Shared Sub DeleteSettings(ByVal section As String, ByVal ParamArray names() As String)
        ' Opens the section's key for writing; when the key does not exist there is nothing to
        ' delete and the method returns.
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(UserSettings.KeyName(section), True)
            If k Is Nothing Then Return
            For Each n As String In names
                ' With False, a value that is already missing is skipped without an exception, so
                ' the cleanup can run even when the test failed before anything was saved.
                k.DeleteValue(n, False)
            Next
        End Using
    End Sub

    ' ---------------------------------------------------------------- Start point

    <Fact>
    Public Sub StartPointMovesTheFirstToolpathAndIsAppliedAgainAtStart()
        ' The first run sets the start point before importing; the second run only imports. Equal
        ' results show the point is applied from what was stored, not only from the dialog.
        Dim first As String = Nothing, shownAgain As String = Nothing, atStart As String = Nothing
        Try
            ' The first of two separate program runs; the second run's checks rest on the start
            ' point having been stored between them.
            Ui.RunProgram(Sub(m)
                              Ui.Item(m, "mnu_file_new").PerformClick()
                              Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_startpoint").PerformClick(),
                                            Sub(f)
                                                Dim d As DlgStartPoint = CType(f, DlgStartPoint)
                                                ' 3.5 checks that the decimal part survives both the
                                                ' saving and the reading back.
                                                Box(d, "txtX").Text = "1" : Box(d, "txtY").Text = "2" : Box(d, "txtZ").Text = "3.5"
                                                Ui.Press(d, "OK")
                                            End Sub)
                              ' The import comes after the start point is set, so the first
                              ' toolpath is built from it.
                              Ui.WithModals(Sub() Ui.Item(m, "mnu_import_fanuc").PerformClick(), Ui.ChooseFile(Ui.DataFile("part.nc")))
                              first = ToolAtFirstStep(m)
                          End Sub)
            Ui.RunProgram(Sub(m)
                              NewWithToolpaths(m)
                              atStart = ToolAtFirstStep(m)
                              Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_startpoint").PerformClick(),
                                            Sub(f)
                                                Dim d As DlgStartPoint = CType(f, DlgStartPoint)
                                                ' The three boxes are read as the dialog opens
                                                ' again, showing what it loaded from the stored
                                                ' settings.
                                                shownAgain = Box(d, "txtX").Text & " " & Box(d, "txtY").Text & " " & Box(d, "txtZ").Text
                                            End Sub)
                          End Sub)
        Finally
            ' Removes the stored point so later tests and later runs start with none.
            DeleteSettings("Start Point", "X", "Y", "Z")
        End Try
        Assert.Equal("1 2 3.5", first)
        Assert.Equal("1 2 3.5", shownAgain)
        Assert.Equal("1 2 3.5", atStart)
    End Sub

    ' ---------------------------------------------------------------- Refusals

    <Fact>
    Public Sub DialogsRefuseBadInputAndChangeNothing()
        ' msgs collects the text of every warning in order; stillOpen records, for each refusal,
        ' whether the dialog was still visible afterwards.
        Dim msgs As New List(Of String)
        Dim stillOpen As New List(Of Boolean)
        ' probes starts at -1 so a run that never reaches the count cannot pass the check for 0.
        Dim savedX As String = Nothing, optimized As Double, baseTime As Double, probes As Integer = -1
        ' Presses the button with WithInnerModals because this runs inside an outer WithModals
        ' answer; it returns whether the dialog stayed up after the warning.
        Dim refuse As Func(Of Form, Action, Boolean) = Function(f, press)
                                                           WithInnerModals(press, Sub(b) msgs.Add(MessageText(b)))
                                                           Return f.Visible
                                                       End Function
        Try
            Ui.RunProgram(Sub(m)
                              NewWithToolpaths(m)
                              ' The workpiece supplies the faces that the probe dialog's click in
                              ' the view can pick.
                              m.ctlExplore.ImportWorkpiece(Ui.DataFile("box.stp"))
                              Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_startpoint").PerformClick(),
                                            Sub(f)
                                                Box(f, "txtX").Text = "4"
                                                ' X is valid but Y is not. The warning names Y, and
                                                ' savedX is later expected empty, so a refusal
                                                ' stores none of the fields, not even the valid
                                                ' ones.
                                                Box(f, "txtY").Text = "two"
                                                stillOpen.Add(refuse(f, Sub() Ui.Press(f, "OK")))
                                            End Sub)
                              savedX = UserSettings.QueryString("Start Point", "X")
                              Dim ws As TreeNode = FirstStep(m)
                              WorkplanTreeTests.Popup(m, ws, "pop_optimize_feeds", Sub(f)
                                                                     ' An override of 0 is refused; the optimized time is
                                                                     ' then expected to equal the base time, showing the
                                                                     ' plan was left unchanged.
                                                                     Box(f, "txtOverride").Text = "0"
                                                                     stillOpen.Add(refuse(f, Sub() Ui.Press(f, "OK")))
                                                                 End Sub)
                              Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                              optimized = find.GetExecutableOptimizedTime(Ui.Id(ws))
                              baseTime = find.GetExecutableBaseTime(Ui.Id(ws))
                              ' The probe dialog is modeless, so the click returns at once and the
                              ' dialog is found among the open forms rather than through
                              ' WithModals.
                              Ui.Item(m, "mnu_probe_create").PerformClick()
                              Dim p As DlgMakeProbe = Application.OpenForms.OfType(Of DlgMakeProbe)().Single()
                              ' The first press comes before any face is picked, giving the "pick
                              ' a face" warning.
                              stillOpen.Add(refuse(p, Sub() Ui.Press(p, "OK")))
                              ' Picks a face, so that the next refusal comes from the points in U
                              ' alone.
                              ClickView(m, 1 / 6, 1 / 4)
                              p.txtU.Text = "0"
                              stillOpen.Add(refuse(p, Sub() Ui.Press(p, "OK")))
                              probes = m.ctlExplore.Data.oTol.GetProbeAllCount()
                              ' The dialog is closed here by hand, since no WithModals call owns
                              ' it.
                              p.Close()
                          End Sub)
        Finally
            DeleteSettings("Start Point", "X", "Y", "Z")
        End Try
        Assert.Equal({True, True, True, True}, stillOpen)
        Assert.Equal({"Please specify a numeric value for Y", "Please specify a positive numeric value for the feed override",
                      "Please pick a face to probe", "Please specify a whole number of at least 1 for the points in U"}, msgs)
        Assert.Equal("", savedX)
        Assert.Equal(baseTime, optimized)
        Assert.Equal(0, probes)
    End Sub

    ' ---------------------------------------------------------------- STRL links

    <Fact>
    Public Sub EditSTRLLinksTheWorkingstep()
        ' A temporary .stp name gives the link a real file path; the part after "#" is passed
        ' through as it stands and only compared at the end.
        Dim link As String = "STRL:" & Ui.TempFile(".stp") & "#2,3,0,0.5"
        Dim tipBefore As String = Nothing, tipAfter As String = Nothing, shown As String = Nothing
        Dim follow As Boolean
        Ui.RunProgram(Sub(m)
                          NewWithToolpaths(m)
                          Dim ws As TreeNode = FirstStep(m)
                          tipBefore = Tip(m, ws)
                          WorkplanTreeTests.Popup(m, ws, "pop_edit_strl", Sub(f)
                                                            Box(f, "txtSTRL").Text = link
                                                            Ui.Press(f, "OK")
                                                        End Sub)
                          tipAfter = Tip(m, ws)
                          ' A right click makes the tree prepare its popup, after which the
                          ' Available state of pop_follow_strl can be read.
                          Mouse(m, ws, "OnMouseDown", MouseButtons.Right)
                          follow = Ui.Item(Tree(m), "pop_follow_strl").Available
                          ' Opening the editor a second time shows which workingstep it edits and
                          ' the stored link.
                          WorkplanTreeTests.Popup(m, ws, "pop_edit_strl", Sub(f) shown = Ui.Field(Of Label)(f, "lblExec").Text & "|" & Box(f, "txtSTRL").Text)
                      End Sub)
        Assert.DoesNotContain("STRL:", tipBefore)
        ' The link is expected as the last line of the tip, after a CRLF.
        Assert.EndsWith(vbCrLf & link, tipAfter)
        Assert.True(follow)
        ' ROUGH POCKET is the name of the first workingstep imported from part.nc.
        Assert.Equal("ROUGH POCKET|" & link, shown)
    End Sub

    <Fact>
    Public Sub EditSTRLKeepsABadLinkWithAWarningAndClearsOnEmptyText()
        Dim msgs As New List(Of String)
        Dim kept As String = Nothing, cleared As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithToolpaths(m)
                          Dim ws As TreeNode = FirstStep(m)
                          WorkplanTreeTests.Popup(m, ws, "pop_edit_strl", Sub(f)
                                                            ' Text without the "STRL:" form is saved anyway, but
                                                            ' with a warning.
                                                            Box(f, "txtSTRL").Text = "part.stp, step 3"
                                                            ' The warning is given by the dialog's own OK button
                                                            ' inside an outer answer, hence the nested helper.
                                                            WithInnerModals(Sub() Ui.Press(f, "OK"), Sub(b) msgs.Add(MessageText(b)))
                                                        End Sub)
                          ' Reads back the link stored on the workingstep, checking that it was
                          ' kept exactly as typed.
                          kept = m.ctlExplore.Data.oApt.SetNameGetSTRL(Ui.Id(ws))
                          WorkplanTreeTests.Popup(m, ws, "pop_edit_strl", Sub(f)
                                                            ' Text that is only spaces counts as empty and
                                                            ' clears the link.
                                                            Box(f, "txtSTRL").Text = "  "
                                                            Ui.Press(f, "OK")
                                                        End Sub)
                          cleared = Tip(m, ws)
                      End Sub)
        Assert.Equal({"The STRL link was saved, but it does not check as a valid link"}, msgs)
        Assert.Equal("part.stp, step 3", kept)
        Assert.DoesNotContain("part.stp", cleared)
    End Sub

    ' ---------------------------------------------------------------- Feed optimisation

    <Fact>
    Public Sub OptimizeFeedsShowsTheOptimizedTimesInTheTree()
        Dim shown As String = Nothing, planBefore As String = Nothing, planAfter As String = Nothing, wsAfter As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithToolpaths(m)
                          Dim ws As TreeNode = FirstStep(m)
                          ' Read before any optimisation, the plan's tip has no Optimized line.
                          planBefore = Tip(m, ws.Parent)
                          WorkplanTreeTests.Popup(m, ws, "pop_optimize_feeds", Sub(f)
                                                                 shown = Ui.Field(Of Label)(f, "lblExec").Text & "|" & Ui.Field(Of Label)(f, "lblBaseTime").Text
                                                                 ' An override of 50 halves the feeds, which doubles
                                                                 ' the cutting time.
                                                                 Box(f, "txtOverride").Text = "50"
                                                                 Ui.Press(f, "OK")
                                                             End Sub)
                          wsAfter = Tip(m, ws)
                          planAfter = Tip(m, ws.Parent)
                      End Sub)
        ' Rough pocket: 0.3 in at 10 in/min and 3 in at 20 in/min, 10.8 s; at half feed 21.6 s.
        ' The finish pocket adds 19.4 s to the plan, which it keeps.
        Assert.Equal("ROUGH POCKET|11 sec", shown)
        Assert.DoesNotContain("Optimized", planBefore)
        ' Times are shown rounded to whole seconds: 10.8 s shows as 11 and 21.6 s as 22.
        Assert.Contains("Base Time: 11 sec" & vbCrLf & "Optimized Time: 22 sec", wsAfter)
        ' The plan sums its steps: 10.8 + 19.4 = 30.2, shown as 30, and 21.6 + 19.4 = 41.0, shown
        ' as 41.
        Assert.Contains("Base Time: 30 sec" & vbCrLf & "Optimized Time: 41 sec", planAfter)
    End Sub

    ' ---------------------------------------------------------------- Probe plan

    <Fact>
    Public Sub ProbePlanMakesAProbeForEachPickedFace()
        Dim picked As String = Nothing, plan As String = Nothing, dirs As String = Nothing
        Dim modeBefore, modeWhileOpen, modeAfter As Integer
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          m.ctlExplore.ImportWorkpiece(Ui.DataFile("box.stp"))
                          ' The view mode is read before the dialog opens, while it is open and
                          ' after OK, to check the dialog enters face picking and then restores
                          ' the earlier mode.
                          modeBefore = m.ctlExplore.ViewMode
                          Ui.Item(m, "mnu_probe_create").PerformClick()
                          Dim p As DlgMakeProbe = Application.OpenForms.OfType(Of DlgMakeProbe)().Single()
                          modeWhileOpen = m.ctlExplore.ViewMode
                          ' Two clicks near opposite corners of the view are expected to hit two
                          ' different faces of the box, so picked holds two distinct names.
                          ClickView(m, 1 / 6, 1 / 4)
                          ClickView(m, 5 / 6, 3 / 4)
                          ' Reads the lstFaces list inside the dialog's lstFace control, leaving
                          ' out the PICKNEW row; the "Probe Face " prefix matches the text the
                          ' plan's nodes get.
                          picked = String.Join(",", Ui.Field(Of ListView)(p.lstFace, "lstFaces").Items.Cast(Of ListViewItem)() _
                                                     .Where(Function(i) i.Name <> "PICKNEW").Select(Function(i) "Probe Face " & i.Name))
                          ' Choosing the Z axis gives every probe made the direction 0 0 1.
                          p.optZAxis.Checked = True
                          Ui.Press(p, "OK")
                          modeAfter = m.ctlExplore.ViewMode
                          plan = String.Join(",", Nodes(m).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                          Dim tol As STEPNCLib.Tolerance = m.ctlExplore.Data.oTol
                          ' For each probe index, GetProbeAllNext gives the probe's id and
                          ' GetProbeInitialData fills in its position and direction; only the
                          ' direction a, b, c is kept.
                          dirs = String.Join(",", Enumerable.Range(0, tol.GetProbeAllCount()).Select(
                                             Function(i)
                                                 Dim x, y, z, a, b, c As Double
                                                 tol.GetProbeInitialData(tol.GetProbeAllNext(i), x, y, z, a, b, c)
                                                 Return a & " " & b & " " & c
                                             End Function))
                      End Sub)
        Assert.Equal(CtlSTEPNCExplore.VIEW_PICK_FACE, modeWhileOpen)
        Assert.Equal(modeBefore, modeAfter)
        Assert.Equal(2, picked.Split(","c).Distinct().Count())
        Assert.Equal(picked, plan)
        Assert.Equal("0 0 1,0 0 1", dirs)
    End Sub

    ' ---------------------------------------------------------------- Cross section palette

    <Fact>
    Public Sub CrossSectionPaletteFollowsTheTool()
        Dim data As String = Ui.TempFile(".csv")
        ' Eight rows, one per toolpath. Row i holds name cs i and X offset i; for example, row 2
        ' reads "cs2, 0.25, 0.1, 2, 0, 0.2, 0.15, 0.05".
        IO.File.WriteAllLines(data, Enumerable.Range(0, 8).Select(Function(i) "cs" & i & ", 0.25, 0.1, " & i & ", 0, 0.2, 0.15, 0.05").ToArray())
        Dim rows As New List(Of String)
        Dim closed As Boolean
        Ui.RunProgram(Sub(m)
                          NewWithToolpaths(m)
                          WorkplanTreeTests.Popup(m, FirstStep(m), "pop_import_csect", Ui.ChooseFile(data))
                          Ui.Item(m, "mnu_view_cross_section").PerformClick()
                          Dim pal As PalCrossSect = Application.OpenForms.OfType(Of PalCrossSect)().Single()
                          Dim lst As ListView = Ui.Field(Of ListView)(pal, "lstParams")
                          ' Only items in the Toolpath group are read, as "label=value" pairs, so
                          ' the Calculated group does not affect the row text.
                          Dim read As Func(Of String) = Function() String.Join(" ", lst.Items.Cast(Of ListViewItem)().Where(Function(i) i.Group.Header = "Toolpath") _
                                                                                 .Select(Function(i) i.Text & "=" & i.SubItems(1).Text))
                          ' Waits, for up to 20 s, for the palette to list its values before the
                          ' first read.
                          Pump(Function() lst.Items.Count > 0)
                          rows.Add(read())
                          ' Two steps forward move the tool to the third toolpath, whose row is
                          ' cs2 with an X offset of 2.0.
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                          Ui.Field(Of Button)(m.ctlExplore, "cmd_fwd").PerformClick()
                          rows.Add(read())
                          ' 16 items in all, of which 8 are in the Calculated group.
                          rows.Add(lst.Items.Count & " " & lst.Items.Cast(Of ListViewItem)().Count(Function(i) i.Group.Header = "Calculated"))
                          ' The toolbar button toggles the palette off; closed holds either way,
                          ' whether the palette was disposed or only hidden.
                          Ui.Item(m, "tb_view_csect").PerformClick()
                          closed = pal.IsDisposed OrElse Not pal.Visible
                      End Sub)
        ' Offsets are shown with one decimal, so 0 from the file appears as 0.0.
        Assert.Equal({"Name=cs0 RC max=0.25 AC max=0.1 X offset=0.0 Y offset=0.0 RD max=0.2 RD avg=0.15 RD offset=0.05",
                      "Name=cs2 RC max=0.25 AC max=0.1 X offset=2.0 Y offset=0.0 RD max=0.2 RD avg=0.15 RD offset=0.05",
                      "16 8"}, rows)
        Assert.True(closed)
    End Sub

    ' ---------------------------------------------------------------- Probe results file

    ''' <summary>
    ''' Exports Fanuc code transformed by a probe results file; returns the messages it shows.
    ''' </summary>
    Private Shared Function ExportUsingProbeFile(ByVal m As Main, ByVal results As String, ByVal output As String) As List(Of String)
        Dim msgs As New List(Of String)
        ' The answer handles two kinds of window: the export dialog, and the file dialog it then
        ' opens for the output.
        Ui.WithModals(Sub() Ui.Item(m, "mnu_code_fanuc").PerformClick(),
                      Sub(f)
                          If TypeOf f Is DlgExportCode Then
                              ' optXform_2 is the option that reads the transform from the probe
                              ' file named in txtProbeFile.
                              Ui.Field(Of RadioButton)(f, "optXform_2").Checked = True
                              Box(f, "txtProbeFile").Text = results
                              ' Warnings raised by OK appear while the outer answer is still
                              ' running, so the nested helper collects them.
                              WithInnerModals(Sub() Ui.Press(f, "OK"), Sub(b) msgs.Add(MessageText(b)))
                          Else
                              ' Any other window is taken to be the file chooser and is given the
                              ' output path.
                              Ui.ChooseFile(output)(f)
                          End If
                      End Sub)
        Return msgs
    End Function

    Private Shared Function Result(ByVal m As Main, ByVal probe As Integer) As Double
        Dim expected As Double
        ' Returns the probe's measured result; the expected value filled into the ByRef argument
        ' is thrown away.
        Return m.ctlExplore.Data.oTol.GetProbeResultData(probe, expected)
    End Function

    <Fact>
    Public Sub ExportReadsTheProbeResultsFile()
        Dim results As String = Ui.TempFile(".prb"), output As String = Ui.TempFile(".fanuc")
        ' Comma and tab are both used as separators, a blank line is included, and there are extra
        ' numbers after the result; the test expects all of this to be read with no warning.
        IO.File.WriteAllText(results, "3,5.02" & vbLf & vbLf & "4" & vbTab & "10.01 9 2" & vbLf)
        Dim msgs As List(Of String) = Nothing
        Dim top, side As Double
        Try
            Ui.RunProgram(Sub(m)
                              m.OpenFile(Ui.DataFile("probed.stp"))
                              msgs = ExportUsingProbeFile(m, results, output)
                              top = Result(m, 3)
                              side = Result(m, 4)
                          End Sub)
        Finally
            ' Clears the export choices remembered from the dialog so later tests start from the
            ' defaults.
            DeleteSettings("CNC Export", "Transform Output", "Probe File")
        End Try
        Assert.Empty(msgs)
        Assert.Equal(5.02, top)
        Assert.Equal(10.01, side)
        Assert.True(IO.File.Exists(output))
    End Sub

    <Fact>
    Public Sub ProbeResultsThatCannotBeReadAreReportedAndChangeNothing()
        Dim missing As String = Ui.TempFile(".prb"), bad As String = Ui.TempFile(".prb"), output As String = Ui.TempFile(".fanuc")
        ' The first line is valid but the second is not; probe 3 is still expected to read 0, so
        ' nothing from the file is applied when any line fails.
        IO.File.WriteAllText(bad, "3,5.02" & vbLf & "4,five" & vbLf)
        Dim msgs As New List(Of String)
        Dim top As Double = -1
        Try
            Ui.RunProgram(Sub(m)
                              m.OpenFile(Ui.DataFile("probed.stp"))
                              ' The file named by missing is never written, so reading it fails.
                              msgs.AddRange(ExportUsingProbeFile(m, missing, output))
                              msgs.AddRange(ExportUsingProbeFile(m, bad, output))
                              top = Result(m, 3)
                          End Sub)
        Finally
            DeleteSettings("CNC Export", "Transform Output", "Probe File")
        End Try
        ' One warning for each failed file, each naming that file, and no output file is made.
        Assert.Equal({"Problems reading probe results in " & missing, "Problems reading probe results in " & bad}, msgs)
        Assert.Equal(0, top)
        Assert.False(IO.File.Exists(output))
    End Sub

    ' ---------------------------------------------------------------- Movie capture

    ''' <summary>
    ''' Walks the chunks of an AVI file, checking that each lies within its list and that the
    ''' index points at frames, and returns the counts and sizes its headers give.
    ''' </summary>
    Private Shared Function ReadAvi(ByVal file As String) As Dictionary(Of String, Integer)
        ' RIFF numbers are little-endian; BitConverter reads in the machine's byte order, which on
        ' x86 and x64 is the same.
        Dim b() As Byte = IO.File.ReadAllBytes(file)
        Dim tag As Func(Of Integer, String) = Function(p) System.Text.Encoding.ASCII.GetString(b, p, 4)
        Dim int As Func(Of Integer, Integer) = Function(p) BitConverter.ToInt32(b, p)
        Dim r As New Dictionary(Of String, Integer) From {{"frames", 0}, {"idx1", 0}}
        Assert.Equal("RIFF", tag(0))
        ' The RIFF size counts every byte after its own first 8 bytes.
        Assert.Equal(b.Length - 8, int(4))
        Assert.Equal("AVI ", tag(8))
        ' The offset of the "movi" tag; idx1 offsets are counted from it.
        Dim movi As Integer = -1
        Dim walk As Action(Of Integer, Integer) = Nothing
        ' Walks the chunks from p up to last, going into each LIST to walk its children.
        walk = Sub(p, last)
                   While p < last
                       ' Every chunk is a four-character id, a 32-bit size and then its body at p
                       ' + 8.
                       Dim id As String = tag(p), size As Integer = int(p + 4), body As Integer = p + 8
                       ' The chunk's body must end within its parent.
                       Assert.InRange(body + size, body, last)
                       Select Case id
                           Case "LIST"
                               ' A LIST body starts with its four-character type, so its children
                               ' begin 4 bytes in.
                               If tag(body) = "movi" Then movi = body
                               walk(body + 4, body + size)
                           Case "avih"
                               ' Main header: total frames at 16, width at 32, height at 36.
                               r("avih frames") = int(body + 16)
                               r("width") = int(body + 32)
                               r("height") = int(body + 36)
                           Case "strh"
                               ' Stream header: the stream length in frames at 32.
                               r("strh length") = int(body + 32)
                           Case "strf"
                               ' Bitmap header: image size in bytes at 20. It is read before the
                               ' frames, since strf comes before movi in the file.
                               r("frame bytes") = int(body + 20)
                           Case "00db"
                               Assert.Equal(r("frame bytes"), size)
                               r("frames") += 1
                           Case "idx1"
                               ' Each index entry is 16 bytes: id, flags, offset and size, with
                               ' the offset at 8.
                               For e As Integer = body To body + size - 16 Step 16
                                   Assert.Equal("00db", tag(e))
                                   ' Offset plus the movi position must land on a frame chunk's
                                   ' id.
                                   Assert.Equal("00db", tag(movi + int(e + 8)))
                                   r("idx1") += 1
                               Next
                       End Select
                       ' Bodies are padded to an even length; for example, a size of 5 puts the
                       ' next chunk at body + 6.
                       p = body + size + (size And 1)
                   End While
               End Sub
        ' Skips the 12-byte header of "RIFF", size and "AVI ".
        walk(12, b.Length)
        Return r
    End Function

    <Fact>
    Public Sub MovieOfToolMovesHoldsAFrameForEachMove()
        Dim movie As String = Ui.TempFile(".avi")
        Dim view As Size, status As String = Nothing, targetChecked As String = Nothing, bar As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithToolpaths(m)
                          Nodes(m).SelectedNode = FirstStep(m)
                          ' Capture of the model view is chosen; the drop-down is shown so the
                          ' checked states of both targets can be read.
                          Ui.Item(m, "cap_winmodel").PerformClick()
                          Dim menu As ToolStripDropDownItem = CType(Ui.Item(m, "cap_menu"), ToolStripDropDownItem)
                          menu.ShowDropDown()
                          targetChecked = CType(Ui.Item(m, "cap_winmain"), ToolStripMenuItem).Checked & " " & CType(Ui.Item(m, "cap_winmodel"), ToolStripMenuItem).Checked
                          menu.HideDropDown()
                          ' Starting the capture asks for the file and then waits for workplan
                          ' play, as the status text shows.
                          Ui.WithModals(Sub() Ui.Item(m, "cap_domoves").PerformClick(), Ui.ChooseFile(movie))
                          status = Ui.Item(m, "cap_status").Text
                          view = m.ctlExplore.ViewCtl.ClientSize
                          ' Workplan play records a frame for each tool move; it is stopped at the third.
                          Dim play As Button = Ui.Field(Of Button)(m.ctlExplore, "cmd_play")
                          ' Counts ToolMoved events; at the third, play is clicked again to stop,
                          ' so exactly three frames are expected.
                          Dim moves As Integer = 0
                          AddHandler m.ctlExplore.ViewCtl.ToolMoved, Sub(sender, e)
                                                                         moves += 1
                                                                         If moves = 3 Then play.PerformClick()
                                                                     End Sub
                          play.PerformClick()
                          ' Waits for the simulation to stop, up to 20 s, before capture is
                          ' stopped and the file finished.
                          Pump(Function() Not m.ctlExplore.MoveSimRunning())
                          Ui.Item(m, "cap_stop").PerformClick()
                          ' After stopping, the capture menu is back and the stop item is gone.
                          bar = Ui.Item(m, "cap_menu").Available & " " & Ui.Item(m, "cap_stop").Available
                      End Sub)
        Dim avi As Dictionary(Of String, Integer) = ReadAvi(movie)
        Assert.Equal("False True", targetChecked)
        Assert.Equal("(press workplan play to start)", status)
        Assert.Equal("True False", bar)
        Assert.Equal({3, 3, 3, 3}, {avi("frames"), avi("avih frames"), avi("strh length"), avi("idx1")})
        Assert.Equal({view.Width, view.Height}, {avi("width"), avi("height")})
        ' Rows are 3 bytes per pixel, padded to 4 bytes; for example, a width of 301 gives 903
        ' rows bytes, rounded up to 904, times the height.
        Assert.Equal(((view.Width * 3 + 3) \ 4) * 4 * view.Height, avi("frame bytes"))
    End Sub

    <Fact>
    Public Sub LiveMovieRecordsOnlyAfterGoAndAFileThatCannotBeMadeIsReported()
        ' bad lies beneath a name from Ui.TempFile, a place where the test expects the movie file
        ' cannot be created.
        Dim idle As String = Ui.TempFile(".avi"), live As String = Ui.TempFile(".avi"), bad As String = Path.Combine(Ui.TempFile(""), "x.avi")
        Dim msgs As New List(Of String), bars As New List(Of String)
        Ui.RunProgram(Sub(m)
                          ' Starts live capture, answering the file dialog or collecting a message
                          ' box, then records which of the four capture items are available.
                          Dim capture As Action(Of String) = Sub(file)
                                                                 Ui.WithModals(Sub() Ui.Item(m, "cap_dolive").PerformClick(),
                                                                               Sub(f)
                                                                                   If f.GetType().Name = "MessageBoxForm" Then msgs.Add(MessageText(f)) Else Ui.ChooseFile(file)(f)
                                                                               End Sub)
                                                                 bars.Add(String.Join(" ", {"cap_status", "cap_go", "cap_stop", "cap_menu"}.Select(Function(n) Ui.Item(m, n).Available)))
                                                             End Sub
                          ' Pumps messages for about 400 ms so frames have time to be recorded.
                          Dim wait As Action = Sub()
                                                   Dim t As DateTime = DateTime.Now.AddMilliseconds(400)
                                                   Pump(Function() DateTime.Now > t)
                                               End Sub
                          Ui.Item(m, "cap_winmain").PerformClick()
                          ' Without Go, nothing is recorded, so the idle file has zero frames.
                          capture(idle)
                          wait()
                          Ui.Item(m, "cap_stop").PerformClick()
                          capture(live)
                          ' Go, a wait, then Go pressed again before stop; the live file must hold
                          ' between 1 and 10 frames.
                          Ui.Item(m, "cap_go").PerformClick()
                          wait()
                          Ui.Item(m, "cap_go").PerformClick()
                          Ui.Item(m, "cap_stop").PerformClick()
                          capture(bad)
                      End Sub)
        Dim noGo As Dictionary(Of String, Integer) = ReadAvi(idle), went As Dictionary(Of String, Integer) = ReadAvi(live)
        Assert.Equal({0, 0, 0, 0}, {noGo("frames"), noGo("avih frames"), noGo("strh length"), noGo("idx1")})
        Assert.InRange(went("frames"), 1, 10)
        Assert.Equal({went("frames"), went("frames"), went("frames")}, {went("avih frames"), went("strh length"), went("idx1")})
        Assert.Single(msgs)
        Assert.StartsWith("Problems creating movie file " & bad, msgs(0))
        ' During each working capture the status, Go and Stop are shown and the menu is hidden;
        ' after the failed start only the menu shows.
        Assert.Equal({"True True True False", "True True True False", "False False False True"}, bars)
    End Sub

    ' ---------------------------------------------------------------- Recent files

    <Fact>
    Public Sub RecentFilesAreKeptAcrossStartsNewestFirstAndOpenWhenClicked()
        ' Five files, one more than the list holds, so the oldest must drop out.
        Dim files() As String = Enumerable.Range(0, 5).Select(Function(i) Ui.TempFile(".stp")).ToArray()
        Dim key As String = UserSettings.KeyName("Recent Files")
        Dim saved As New Dictionary(Of String, Object)
        ' The current recent-files values are kept so they can be put back after the test.
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(key)
            If k IsNot Nothing Then
                For Each n As String In k.GetValueNames()
                    saved(n) = k.GetValue(n)
                Next
            End If
        End Using
        Dim listed As String = Nothing, opened As String = Nothing, first As String = Nothing
        Try
            Ui.RunProgram(Sub(m)
                              Ui.Item(m, "mnu_file_new").PerformClick()
                              For Each f As String In files
                                  ' SaveAs makes each file exist, so opening it can succeed.
                                  m.ctlExplore.SaveAs(f)
                              Next
                              For Each f As String In files
                                  m.OpenFile(f)
                              Next
                              ' Opening files 0 to 4 and then file 1 again leaves 1, 4, 3, 2: file
                              ' 1 moves to the top and file 0 falls off the end.
                              m.OpenFile(files(1))
                          End Sub)
            Ui.RunProgram(Sub(m)
                              Dim mru As ToolStripMenuItem = CType(Ui.Item(m, "mnu_mru_files"), ToolStripMenuItem)
                              listed = String.Join(",", mru.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                              ' The third item is files(3); clicking it opens that file and moves
                              ' it to the top.
                              mru.DropDownItems(2).PerformClick()
                              opened = m.ctlExplore.Data.strFileName
                              first = mru.DropDownItems(0).Text
                          End Sub)
        Finally
            ' Deletes the key and writes back the saved values, so the user's own list is
            ' restored.
            Registry.CurrentUser.DeleteSubKey(key, False)
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(key)
                For Each v As KeyValuePair(Of String, Object) In saved
                    k.SetValue(v.Key, v.Value)
                Next
            End Using
        End Try
        ' The full names are expected in the menu text, so this relies on the temporary names
        ' being at most 50 characters, past which the menu would cut out their middle.
        Assert.Equal("&1 " & files(1) & ",&2 " & files(4) & ",&3 " & files(3) & ",&4 " & files(2), listed)
        Assert.Equal(files(3), opened)
        Assert.Equal("&1 " & files(3), first)
    End Sub

End Class

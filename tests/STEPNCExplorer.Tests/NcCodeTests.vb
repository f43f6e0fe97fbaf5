Imports System.Reflection
Imports System.Text.RegularExpressions
Imports STEPNCExplorer

''' <summary>
''' NC code and toolpaths in and out of a running program: APT/CL and controller code imports,
''' code export through DlgExportCode, creation scripts, and the workplan tree's toolpath and
''' cross-section imports.
''' </summary>
Public Class NcCodeTests

    ''' <summary>Clicks the menu item and chooses the file in the dialog it opens.</summary>
    Private Shared Sub Choose(ByVal m As Main, ByVal item As String, ByVal file As String)
        Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(), Ui.ChooseFile(file))
    End Sub

    ''' <summary>A new project holding part.nc imported as Fanuc code.</summary>
    Private Shared Sub NewWithFanuc(ByVal m As Main)
        ' Starting a new project first makes part.nc the first program under Main Workplan, which
        ' is the tree position the tests below reach with Nodes(0).
        Ui.Item(m, "mnu_file_new").PerformClick()
        Choose(m, "mnu_import_fanuc", Ui.DataFile("part.nc"))
    End Sub

    ''' <summary>What a message box says, or the caption of another window.</summary>
    Private Shared Function Said(ByVal f As Form) As String
        ' Looks up a private instance field by name through reflection; GetField returns Nothing
        ' when the form's type declares no such field, so any window that is not a message box
        ' falls back to its caption.
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>
    ''' Clicks an Export > Code item, saves as file, lets fill set the export dialog's controls and
    ''' presses OK. Returns what the message boxes that OK brings up say.
    ''' </summary>
    Private Shared Function Export(ByVal m As Main, ByVal item As String, ByVal file As String, ByVal fill As Action(Of Form)) As List(Of String)
        ' Filled by the answers of the message boxes in the order OK opens them; an export that
        ' brings up none returns an empty list.
        Dim said As New List(Of String)
        Ui.WithModals(Sub() Ui.Item(m, item).PerformClick(),
                      Sub(f)
                          ' The export dialog is told apart by its type and the save dialog by its
                          ' caption; any other window gets no action from this answer.
                          If TypeOf f Is DlgExportCode Then
                              ' The options are set before OK is pressed, so the export reads them
                              ' when it runs.
                              fill(f)
                              ' The function name is qualified because the local list said hides
                              ' the shared function Said inside this method, VB names being
                              ' case-insensitive.
                              Inner(Sub() Ui.Press(f, "OK"), Sub(g) said.Add(NcCodeTests.Said(g)))
                          ElseIf f.Text = "Export Code As" Then
                              ' Ui.ChooseFile(file) yields an action on a form, applied here to
                              ' the save dialog directly.
                              Ui.ChooseFile(file)(f)
                          End If
                      End Sub)
        Return said
    End Function

    ''' <summary>Sets the export options: unit row, digits and work offset (-1: box unchecked), block numbers, comment level, stops.</summary>
    Private Shared Function Options(ByVal unit As Integer, ByVal digits As Integer, ByVal offset As Integer, ByVal blocks As Boolean,
                                    ByVal comments As Integer, ByVal stops As Boolean) As Action(Of Form)
        ' The returned action only sets controls and presses nothing, so Export decides when OK is
        ' pressed; the tests pair unit 1 with millimetre and unit 2 with inch.
        Return Sub(f)
                   Ui.Field(Of RadioButton)(f, "optUnit_" & unit).Checked = True
                   ' A negative digits value unchecks the box and leaves the drop-down as it was;
                   ' for 0 or more the value is the list index, which the tests pair with that
                   ' many digits after the point, e.g. 2 for X50.80.
                   Ui.Field(Of CheckBox)(f, "chkDigits").Checked = digits >= 0
                   If digits >= 0 Then Ui.Field(Of ComboBox)(f, "pickDigits").SelectedIndex = digits
                   ' Offset follows the same rule; indexes 1, 2 and 3 are expected to give G54,
                   ' G55 and Q339=+3 in the tests below.
                   Ui.Field(Of CheckBox)(f, "chkOffset").Checked = offset >= 0
                   If offset >= 0 Then Ui.Field(Of ComboBox)(f, "pickOffset").SelectedIndex = offset
                   Ui.Field(Of CheckBox)(f, "chkBlknums").Checked = blocks
                   ' Comment level is always an index; the tests expect 0 for no comments, 2 for
                   ' workingstep comments and 3 for toolpath comments.
                   Ui.Field(Of ComboBox)(f, "pickComments").SelectedIndex = comments
                   Ui.Field(Of CheckBox)(f, "chkStop").Checked = stops
               End Sub
    End Function

    ''' <summary>The lines of a written code file, less the block number of each (Fanuc "N10 ", Heidenhain "10 ").</summary>
    Private Shared Function Blocks(ByVal file As String) As String()
        ' The pattern drops an optional N, the digits and one space at a line's start: "N10 G21"
        ' gives "G21" and "10 L X+0.0" gives "L X+0.0", while "%" or "G21" stay as they are.
        Return IO.File.ReadAllLines(file).Select(Function(l) Regex.Replace(l, "^N?\d+ ", "")).ToArray()
    End Function

    ''' <summary>Each workingstep of the tree as "name=number of toolpaths".</summary>
    Private Shared Function Steps(ByVal m As Main) As String
        ' Workingstep checks and path counts go to the project's finder, keyed by the id each tree
        ' node carries.
        Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
        Dim out As New List(Of String)
        ' Declared as Nothing first so the lambda can call itself through the variable.
        Dim walk As Action(Of TreeNodeCollection) = Nothing
        walk = Sub(ns)
                   For Each n As TreeNode In ns
                       ' Only nodes whose name starts with "#" are tested as workingsteps; each
                       ' match is written before its children, giving the tree's top-down order,
                       ' e.g. "ROUGH POCKET=4".
                       If n.Name.StartsWith("#") AndAlso find.IsWorkingstep(Ui.Id(n)) Then out.Add(n.Text & "=" & find.GetWorkingstepPathCount(Ui.Id(n)))
                       walk(n.Nodes)
                   Next
               End Sub
        ' Starts from the root collection of the workplan tree, so workingsteps at any depth,
        ' under any program or workplan, are counted; an empty tree gives an empty string.
        walk(WorkplanTreeTests.Nodes(m).Nodes)
        Return String.Join(",", out)
    End Function

    ''' <summary>
    ''' Runs the action, which an answer of Ui.WithModals runs, and hands the modal windows it opens
    ''' to answer, then closes them: the windows a button of a modal window opens, which the timer
    ''' of Ui.WithModals does not see while its own answer runs.
    ''' </summary>
    Private Shared Sub Inner(ByVal action As Action, ByVal answer As Action(Of Form))
        ' Forms open before the action runs, the calling dialog among them, are marked as seen so
        ' only windows the action opens reach answer.
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Copied to a list because closing a form removes it from OpenForms
                               ' while the loop walks it.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   ' Add returns False for a form already in the set, so each
                                   ' window is answered once even if it stays open across several
                                   ' ticks.
                                   If f.Modal AndAlso f.Visible AndAlso known.Add(f) Then
                                       answer(f)
                                       ' A window the answer left open, e.g. a message box it only
                                       ' read, is closed so the action can return.
                                       If f.Visible Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ' ---- Import -------------------------------------------------------------------------------

    <Fact>
    Public Sub FanucAndAptFilesImportAsWorkingstepsWithToolpaths()
        ' Results are copied out of the program run and asserted only after RunProgram returns.
        Dim outline As String = Nothing, counts As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          ' The APT file is imported into the same project, so it appears as a
                          ' second program after part.nc.
                          Choose(m, "mnu_import_catia", Ui.DataFile("part.apt"))
                          ' Outline gives one line per node, indented two spaces per level, each
                          ' ended by vbLf.
                          outline = WorkplanTreeTests.Outline(WorkplanTreeTests.Nodes(m))
                          counts = Steps(m)
                      End Sub)
        Assert.Equal("New Project" & vbLf & "  Main Workplan" & vbLf & "    part.nc" & vbLf & "      ROUGH POCKET" & vbLf & "      FINISH POCKET" & vbLf &
                     "    part.apt" & vbLf & "      DRILL HOLES" & vbLf & "      CONTOUR" & vbLf, outline)
        ' A toolpath for each run of moves with one feed: rapid, F10, F20, rapid; rapid, F8, rapid; ...
        Assert.Equal("ROUGH POCKET=4,FINISH POCKET=3,DRILL HOLES=3,CONTOUR=3", counts)
    End Sub

    <Fact>
    Public Sub SpindleDirectionsOfAnAptFileShowInTheSetupSheetAndTheCode()
        Dim file As String = Ui.TempFile(".fanuc")
        Dim sheet As String() = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          Choose(m, "mnu_import_catia", Ui.DataFile("part.apt"))
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_setup_sheet_show").PerformClick(),
                                        Sub(f) sheet = CType(f, DlgTextView).txtView.Text.Split({vbCrLf}, StringSplitOptions.None))
                          ' Unit row 0, digits and offset unchecked, no block numbers, comment
                          ' level 2, no stops.
                          Export(m, "mnu_code_fanuc", file, Options(0, -1, -1, False, 2, False))
                      End Sub)
        ' SPINDL/1500,CLW and SPINDL/2500,CCLW
        Assert.Equal({"1500rpm CW", "2500rpm CCW"}, sheet.Where(Function(l) l.Contains("Speed: ")).Select(Function(l) l.Split({"Speed: "}, StringSplitOptions.None)(1)).ToArray())
        ' Block numbers are stripped first, so spindle lines are found by their leading S;
        ' clockwise is expected as M3 and counterclockwise as M4.
        Assert.Equal({"S1500 M3", "S2500 M4"}, Blocks(file).Where(Function(l) l.StartsWith("S")).ToArray())
    End Sub

    <Fact>
    Public Sub ScriptImportBuildsItsStructureAndTheExportedScriptBuildsItAgain()
        Dim script As String = Ui.TempFile(".xml"), exported As String = Ui.TempFile(".xml")
        ' The script holds one tool, a workplan with a workingstep and a message function, and a
        ' workingstep outside that workplan, both steps naming tool 4.
        IO.File.WriteAllText(script, "<script design=''><tool number='4' identifier='DRILL 6MM'/>" &
                             "<workplan name='Holes'><workingstep name='Spot drill' tool='4'/><function type='DISPLAY_MESSAGE' text='Check the clamps'/></workplan>" &
                             "<workingstep name='Deburr' tool='4'/></script>")
        Dim first As String = Nothing, again As String = Nothing, tool As String = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          ' Turned on so the message function shows as a node; the outline below
                          ' expects "Check the clamps" in it.
                          m.ctlExplore.ShowNCFuncs = True
                          Choose(m, "mnu_import_using_script", script)
                          first = WorkplanTreeTests.Outline(WorkplanTreeTests.Nodes(m))
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' Nodes(0).Nodes(0).Nodes(1) goes New Project, Main Workplan, then its
                          ' second child, Deburr; its tool, given only by number 4, is expected to
                          ' resolve to that tool's identifier.
                          tool = find.GetToolIdentifier(find.GetWorkingstepTool(Ui.Id(WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0).Nodes(1))))
                          Choose(m, "mnu_export_using_script", exported)
                          ' A new project clears the imported structure, so the second import
                          ' starts from the same empty tree as the first.
                          Ui.Item(m, "mnu_file_new").PerformClick()
                          Choose(m, "mnu_import_using_script", exported)
                          again = WorkplanTreeTests.Outline(WorkplanTreeTests.Nodes(m))
                      End Sub)
        Assert.Equal("New Project" & vbLf & "  Main Workplan" & vbLf & "    Holes" & vbLf & "      Spot drill" & vbLf & "      Check the clamps" & vbLf &
                     "    Deburr" & vbLf, first)
        Assert.Equal("DRILL 6MM", tool)
        ' Equal outlines show the exported script rebuilds the same workplans, steps and function.
        Assert.Equal(first, again)
    End Sub

    ' ---- Export -------------------------------------------------------------------------------

    <Fact>
    Public Sub CodeIsWrittenForFanucSiemensAndHeidenhainWithTheDialogsOptions()
        Dim fanuc As String = Ui.TempFile(".fanuc"), siemens As String = Ui.TempFile(".mpf"), heidenhain As String = Ui.TempFile(".i")
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          ' Fanuc: unit 1, digits index 2, offset index 2, block numbers, comment
                          ' level 2, stops.
                          Export(m, "mnu_code_fanuc", fanuc, Options(1, 2, 2, True, 2, True))
                          Export(m, "mnu_code_siemens", siemens, Options(2, 3, 1, False, 0, False))
                          Export(m, "mnu_code_heidenhain_ac", heidenhain, Options(1, 1, 3, False, 3, True))
                      End Sub)
        ' Fanuc: millimetre, 2 digits, block numbers, work offset #2, workingstep comments, stops.
        Assert.All(IO.File.ReadAllLines(fanuc).Where(Function(l) l <> "%"), Sub(l) Assert.Matches("^N\d+ ", l))
        Dim code As String() = Blocks(fanuc)
        ' Skip(2) passes the first two lines; then G21 selects millimetres, G90 absolute positions
        ' and G55 the second work offset.
        Assert.Equal({"G21", "G90", "G55"}, code.Skip(2).Take(3).ToArray())
        Assert.Contains("(ROUGH POCKET)", code)
        Assert.Contains("T1 M6 (FLAT END MILL 0.5)", code)
        ' The same move appears in all three files: 50.8 mm is 2 in, -2.54 mm is -0.1 in and F508
        ' is F20 times 25.4, written with 2, 3 and 1 digits.
        Assert.Contains("G1 X50.80 Y0.00 Z-2.54 F508", code)
        ' Two M01 optional stops are expected, the same count as the M1 lines of the Heidenhain
        ' code.
        Assert.Equal(2, code.Count(Function(l) l = "M01"))
        ' Siemens: inch, 3 digits, no block numbers, work offset #1, no comments, no stops.
        code = IO.File.ReadAllLines(siemens)
        ' G70 selects inches and G54 the first work offset; tool change and spindle start follow
        ' at once, with no comment lines between.
        Assert.Equal({"G70", "G90", "G54", "T1 D1 M6", "S1200 M3"}, code.Take(5).ToArray())
        Assert.Contains("G1 X2.000 Y0.000 Z-0.100 F20", code)
        Assert.DoesNotContain(code, Function(l) l.StartsWith("N") OrElse l.StartsWith(";") OrElse l = "M01")
        ' Heidenhain: millimetre, 1 digit, work offset #3, toolpath comments, stops.
        code = Blocks(heidenhain)
        ' Offset index 3 appears as datum setting cycle 247 with Q339=+3 rather than as a G code.
        Assert.Contains("CYCL DEF 247 DATUM SETTING Q339=+3", code)
        Assert.Contains("TOOL CALL 1 Z S1200 ; FLAT END MILL 0.5", code)
        Assert.Contains("L X+0.0 Y+0.0 Z+5.1 FMAX M3", code)
        Assert.Contains("L X+50.8 Y+0.0 Z-2.5 F508", code)
        ' Seven comments match the 4 toolpaths of ROUGH POCKET and the 3 of FINISH POCKET counted
        ' in the import test.
        Assert.Equal(7, code.Count(Function(l) l.StartsWith("; toolpath #") OrElse l.StartsWith("; rapid #")))
        Assert.Equal(2, code.Count(Function(l) l = "M1"))
    End Sub

    <Fact>
    Public Sub DisabledExecutablesAreLeftOutOfTheCode()
        Dim file As String = Ui.TempFile(".fanuc")
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          Choose(m, "mnu_import_catia", Ui.DataFile("part.apt"))
                          Dim main As TreeNode = WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0)
                          Ui.Item(WorkplanTreeTests.Tree(m), "tb_enable").PerformClick()
                          ' main.Nodes(0).Nodes(0) is ROUGH POCKET under part.nc and main.Nodes(1)
                          ' is the whole part.apt program; both are unchecked after the enable
                          ' tool is clicked.
                          main.Nodes(0).Nodes(0).Checked = False
                          main.Nodes(1).Checked = False
                          Export(m, "mnu_code_fanuc", file, Options(0, -1, -1, False, 2, False))
                      End Sub)
        Dim code As String() = Blocks(file)
        ' Only the part.nc heading, FINISH POCKET and its tool change should remain; a line for
        ' ROUGH POCKET, DRILL HOLES, CONTOUR or tool 1 would make the arrays differ.
        Assert.Equal({"(part.nc)", "(FINISH POCKET)", "T2 M6 (BALL END MILL 0.25)"},
                     code.Where(Function(l) l.StartsWith("(part") OrElse l.StartsWith("(FINISH") OrElse l.StartsWith("(ROUGH") OrElse
                                            l.StartsWith("(DRILL") OrElse l.StartsWith("(CONTOUR") OrElse l.StartsWith("T")).ToArray())
        ' FINISH POCKET's moves, from the point where the imported ROUGH POCKET left the tool.
        Assert.Equal(5, code.Count(Function(l) l.StartsWith("G0 ") OrElse l.StartsWith("G1 ")))
    End Sub

    <Fact>
    Public Sub CustomStyleLeftEmptyOrUnknownIsRefusedWithAMessageAndATypedOneIsUsed()
        ' One output path per style attempt, so each file's existence shows whether that attempt
        ' wrote code.
        Dim empty As String = Ui.TempFile(".txt"), unknown As String = Ui.TempFile(".txt"), typed As String = Ui.TempFile(".txt")
        Dim said As New List(Of String), offered As String = Nothing
        Dim results As New List(Of String), shown As Form = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          ' An empty style, an unknown name and "haas" are tried in turn on the
                          ' same project.
                          For Each t As Tuple(Of String, String) In {Tuple.Create("", empty), Tuple.Create("no-such-control", unknown), Tuple.Create("haas", typed)}
                              said.AddRange(Export(m, "mnu_code_custom", t.Item2,
                                                   Sub(f)
                                                       Options(0, -1, -1, False, 1, False)(f)
                                                       ' The style is typed after Options so the text box
                                                       ' holds it when Export presses OK.
                                                       Ui.Field(Of TextBox)(f, "lblStyle").Text = t.Item1
                                                       ' Kept so the dialog's result can be read after it
                                                       ' closes.
                                                       shown = f
                                                   End Sub))
                              ' The empty style adds no result; the unknown style is expected to
                              ' give Cancel and haas OK.
                              If t.Item1 <> "" Then results.Add(shown.DialogResult.ToString())
                          Next
                          ' A named export leaves the custom style as it was typed.
                          Export(m, "mnu_code_fanuc", Ui.TempFile(".fanuc"), Options(0, -1, -1, False, 1, False))
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_code_custom").PerformClick(),
                                        Sub(f)
                                            If f.Text = "Export Code As" Then Ui.ChooseFile(Ui.TempFile(".txt"))(f)
                                            ' Only the style text is read; this dialog is not
                                            ' confirmed.
                                            If TypeOf f Is DlgExportCode Then offered = Ui.Field(Of TextBox)(f, "lblStyle").Text
                                        End Sub)
                      End Sub)
        ' One message each for the empty and unknown styles; the haas export brings up none, so
        ' the list holds just two.
        Assert.Equal({"Please specify an export style", "Problems exporting code for file"}, said)
        Assert.Equal({"Cancel", "OK"}, results) ' the failed export is not reported as done
        ' Neither refused export created its file.
        Assert.False(IO.File.Exists(empty))
        Assert.False(IO.File.Exists(unknown))
        Assert.Contains("T1 M6 (FLAT END MILL 0.5)", IO.File.ReadAllLines(typed))
        Assert.Equal("haas", offered)
    End Sub

    <Fact>
    Public Sub ToolSettingsOfTheExportDialogListTheToolsAndKeepTheActualFlutes()
        Dim tools As String() = Nothing
        Dim flutes As Integer = -1
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_code_fanuc").PerformClick(),
                                        Sub(f)
                                            If f.Text = "Export Code As" Then Ui.ChooseFile(Ui.TempFile(".fanuc"))(f)
                                            If Not TypeOf f Is DlgExportCode Then Return
                                            ' The tool settings window opens from a button inside
                                            ' the export dialog's answer, so Inner answers it.
                                            Inner(Sub() Ui.Press(f, "Tool Settings"),
                                                  Sub(g)
                                                      Dim grid As DataGridView = Ui.Field(Of DataGridView)(g, "toolprops")
                                                      ' One row per tool, read by the "name" column.
                                                      tools = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("name").Value)).ToArray()
                                                      ' Row 1 is the second tool, BALL END MILL 0.25; its
                                                      ' actual flute count is set to 3 before OK.
                                                      grid.Rows(1).Cells("act_flutes").Value = 3
                                                      Ui.Press(g, "OK")
                                                  End Sub)
                                            ' The export itself is cancelled, yet the flute count
                                            ' set through tool settings is expected to stay in the
                                            ' project.
                                            Ui.Press(f, "Cancel")
                                        End Sub)
                          Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                          ' Reads back the actual flutes of the tool at index 1, the same index as
                          ' the grid row changed above.
                          flutes = m.ctlExplore.Data.oApt.GetCNCexportActualFlutes(find.GetToolAllNext(1))
                      End Sub)
        Assert.Equal({"FLAT END MILL 0.5", "BALL END MILL 0.25"}, tools)
        Assert.Equal(3, flutes)
    End Sub

    <Fact>
    Public Sub ProbeFileButtonChoosesTheResultsTheExportReads()
        Dim design As String = Ui.TempFile(".stp"), results As String = Ui.TempFile(".prb"), file As String = Ui.TempFile(".dmi")
        ' A small STEP file, in inch units, whose workplan holds one probing operation and one
        ' complete probing operation.
        IO.File.WriteAllText(design, "ISO-10303-21;" & vbLf & "HEADER;" & vbLf & "FILE_DESCRIPTION((''),'2;1');" & vbLf &
                             "FILE_NAME('probed.stp','',(''),(''),'','','');" & vbLf & "FILE_SCHEMA(('STEPNC_STAND_IN'));" & vbLf & "ENDSEC;" & vbLf & "DATA;" & vbLf &
                             "#1=PROJECT((#2),('name','probed'),('units','inch'));" & vbLf & "#2=WORKPLAN((#3,#4),('name','Main Workplan'));" & vbLf &
                             "#3=WORKPIECE_PROBING((),('direction','0 0 1'),('name','Top'),('point','0 0 1'));" & vbLf &
                             "#4=WORKPIECE_COMPLETE_PROBING((),('name','Locate part'));" & vbLf & "ENDSEC;" & vbLf & "END-ISO-10303-21;" & vbLf)
        ' One results line: a number 3 and a measured value 0.98.
        IO.File.WriteAllText(results, "3 0.98" & vbLf)
        Dim chosen As String = Nothing
        Dim measured As Double, expected As Double
        Ui.RunProgram(Sub(m)
                          m.OpenFile(design)
                          Export(m, "mnu_code_dmis", file,
                                 Sub(f)
                                     Options(0, -1, -1, False, 1, False)(f)
                                     Ui.Field(Of RadioButton)(f, "optXform_2").Checked = True
                                     ' Cleared first so the text read back afterwards can only
                                     ' come from the browse button.
                                     Ui.Field(Of TextBox)(f, "txtProbeFile").Text = ""
                                     ' The file dialog opens from a button inside the export
                                     ' dialog, so Inner answers it with the results file.
                                     Inner(Sub() Ui.Press(f, "..."), Ui.ChooseFile(results))
                                     chosen = Ui.Field(Of TextBox)(f, "txtProbeFile").Text
                                 End Sub)
                          ' Asks for result 3, the number in the results file; the measured value
                          ' is returned and the expected value comes back through the second
                          ' argument.
                          measured = m.ctlExplore.Data.oTol.GetProbeResultData(3, expected)
                      End Sub)
        Assert.Equal(results, chosen)
        Assert.Equal(0.98, measured)
        ' ENDFIL is the DMIS statement closing a program, expected as the last line.
        Assert.Equal("ENDFIL", IO.File.ReadAllLines(file).Last())
    End Sub

    ' ---- Workplan tree pop-ups ------------------------------------------------------------------

    <Fact>
    Public Sub WorkingstepToolpathsAreReplacedFromMax5AndCc1Files()
        Dim cc1 As String = Ui.TempFile(".stp")
        Dim counts As New List(Of String), feeds As New List(Of Double)
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          ' Exported while ROUGH POCKET still has its own four toolpaths, so the
                          ' later CC1 replacement can bring them back.
                          Choose(m, "mnu_export_ap238cc1", cc1)
                          ' A function rather than a stored node, so each pass looks the node up
                          ' in the tree as it stands after the previous replacement.
                          Dim rough As Func(Of TreeNode) = Function() WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                          For Each r As Tuple(Of String, String) In {Tuple.Create("pop_replace_max5", Ui.DataFile("part.apt")), Tuple.Create("pop_replace_paths", cc1)}
                              ' The first pass replaces ROUGH POCKET's paths from the APT file,
                              ' the second from the CC1 file.
                              WorkplanTreeTests.Popup(m, rough(), r.Item1, Ui.ChooseFile(r.Item2))
                              counts.Add(Steps(m))
                              Dim find As STEPNCLib.Finder = m.ctlExplore.Data.oFind
                              Dim feed, rpm As Double, rapid, coolant As Integer
                              ' Path index 1 is the second toolpath, the first cutting one after
                              ' the leading rapid; only its feed is kept.
                              find.GetPathProcess(find.GetWorkingstepPathNext(Ui.Id(rough()), 1, 0), feed, rpm, rapid, coolant)
                              feeds.Add(feed)
                          Next
                      End Sub)
        ' All the moves of the APT file go into the workingstep (rapid, F5, rapid, F12, rapid); the
        ' CC1 file gives back the workingstep's own (rapid, F10, F20, rapid).
        Assert.Equal({"ROUGH POCKET=5,FINISH POCKET=3", "ROUGH POCKET=4,FINISH POCKET=3"}, counts)
        ' The cutting feed of each: FEDRAT/5 from the APT file, then F10 again (in the project's units).
        Assert.Equal(0.5, feeds(0) / feeds(1), 6)
    End Sub

    <Fact>
    Public Sub CrossSectionDataShowsForTheWorkingstepAlongItsPoints()
        Dim csect As String = Ui.TempFile(".txt")
        ' Two sections, each a name and seven numbers on its own line.
        IO.File.WriteAllText(csect, "sec1 0.1 0.2 0.3 0.4 0.5 0.6 0.7" & vbLf & "sec2 1.1 1.2 1.3 1.4 1.5 1.6 1.7" & vbLf)
        Dim shown As New List(Of String)
        Dim selected As String = Nothing
        Ui.RunProgram(Sub(m)
                          NewWithFanuc(m)
                          ' Nodes(0).Nodes(0).Nodes(0).Nodes(1) is FINISH POCKET, the second
                          ' workingstep of part.nc.
                          WorkplanTreeTests.Popup(m, WorkplanTreeTests.Nodes(m).Nodes(0).Nodes(0).Nodes(0).Nodes(1), "pop_import_csect", Ui.ChooseFile(csect))
                          ' The import is expected to leave that workingstep selected.
                          selected = WorkplanTreeTests.Nodes(m).SelectedNode.Text
                          Ui.Item(m, "mnu_view_cross_section").PerformClick()
                          ' The cross section view is expected to open exactly one PalCrossSect
                          ' window; Single throws otherwise.
                          Dim rows As ListView = Ui.Field(Of ListView)(Application.OpenForms.OfType(Of PalCrossSect)().Single(), "lstParams")
                          ' Row 0 column 1 holds the section name and row 1 column 1 its first
                          ' value, so the first reading is "sec1 0.1".
                          shown.Add(rows.Items(0).SubItems(1).Text & " " & rows.Items(1).SubItems(1).Text)
                          ' One step forward in the simulation is expected to move the view to the
                          ' file's next line, read as "sec2 1.1".
                          Ui.Item(m, "mnu_sim_forward").PerformClick()
                          shown.Add(rows.Items(0).SubItems(1).Text & " " & rows.Items(1).SubItems(1).Text)
                      End Sub)
        Assert.Equal("FINISH POCKET", selected)
        Assert.Equal({"sec1 0.1", "sec2 1.1"}, shown)
    End Sub

End Class

' A modal dialog that collects CNC code export options and then writes the current STEP data out
' as machine code in a chosen controller style. The caller hands over the data with Initialize,
' sets the style with CodeStyle, and loads saved choices with DoInitialSetup, which reads oStp, so
' it must come after Initialize. GetFile and GetProbeFile fill the path boxes. OKButton_Click
' copies each choice into oStp.oApt, saves it under the "CNC Export" user settings section, and
' exports. The same setting keys are read back by DoInitialSetup the next time the dialog opens.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class DlgExportCode
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the data passed to Initialize. Every export setting, the probing search and the tool
    ''' dialog go through it.
    ''' </summary>
    Private oStp As StpData 'STEP file data
    ''' <summary>
    ''' Set True only when the probing transform runs WorkpieceCompleteProbing against oStp.oTol
    ''' during export. Every other path leaves it False.
    ''' </summary>
    Public bSyncChanges As Boolean 'TRUE when a change is made, used to synchronize display
    ''' <summary>
    ''' An empty value means the user must type a style; a named value fixes the style and picks the
    ''' file filter in GetFile.
    ''' </summary>
    Private strCodeStyle As String 'NC code output style

    ''' <summary>
    ''' Re-applies whatever style is already recorded. On a fresh form the field is Nothing, which
    ''' VB compares equal to "", so the style box starts editable until CodeStyle is called with a
    ''' named style.
    ''' </summary>
    Public Sub Initialize(ByVal data As StpData)

        oStp = data 'set current data
        CodeStyle(strCodeStyle) 'record code style
        bSyncChanges = False 'no changes to synchronize with

    End Sub
    Public Sub CodeStyle(ByRef style As String)

        strCodeStyle = style 'record NC style

        ' Empty style opens the box for typing and pre-fills the last saved custom style. "Specify
        ' Export Style" is the placeholder that OKButton_Click rejects.
        If strCodeStyle = "" Then
            lblStyle.Text = UserSettings.QueryString("CNC Export", "Custom Style", "Specify Export Style") 'set style to specify
            lblStyle.BackColor = System.Drawing.SystemColors.Window 'set style background
            lblStyle.ReadOnly = False 'enable box
            lblStyle.Select()
            lblStyle.SelectAll()
        Else
            lblStyle.Text = strCodeStyle 'set
            lblStyle.BackColor = System.Drawing.SystemColors.Control 'set background
            lblStyle.ReadOnly = True 'disable box
            OKButton.Select()
        End If

    End Sub
    ''' <summary>
    ''' Picks the file filter from the code style, shows the save dialog and copies its file name to
    ''' the open dialog so both remember the last path. Success is judged by a non-empty file name,
    ''' not by the dialog result. Unknown or custom styles fall to the text filter.
    ''' </summary>
    Public Function GetFile() As Boolean

        dlgFileOpen.Title = "Export Code As" 'set title
        dlgFileSave.Title = "Export Code As" 'set title

        Select Case strCodeStyle
            Case "fanuc"
                dlgFileOpen.Filter = "Fanuc Files (*.fanuc)|*.fanuc|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Fanuc Files (*.fanuc)|*.fanuc|All Files (*.*)|*.*||"
            Case "siemens", "siemens-810", "siemens-traori"
                dlgFileOpen.Filter = "Siemens Files (*.mpf)|*.mpf|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Siemens Files (*.mpf)|*.mpf|All Files (*.*)|*.*||"
            Case "okuma"
                dlgFileOpen.Filter = "Okuma Files (*.min)|*.min|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Okuma Files (*.min)|*.min|All Files (*.*)|*.*||"
            Case "mdsi"
                dlgFileOpen.Filter = "MDSI Files (*.mdsi)|*.mdsi|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "MDSI Files (*.mdsi)|*.mdsi|All Files (*.*)|*.*||"
            Case "haas"
                dlgFileOpen.Filter = "Haas Files (*.nc)|*.nc|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Haas Files (*.nc)|*.nc|All Files (*.*)|*.*||"
            Case "esab"
                dlgFileOpen.Filter = "ESAB Files (*.cnc)|*.cnc|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "ESAB Files (*.cnc)|*.cnc|All Files (*.*)|*.*||"
            Case "dmis", "dmis-manual"
                dlgFileOpen.Filter = "DMIS Files (*.dmi)|*.dmi|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "DMIS Files (*.dmi)|*.dmi|All Files (*.*)|*.*||"
            Case "heidenhain", "heidenhain-ac", "heidenhain-bc"
                dlgFileOpen.Filter = "Heidenhain Files (*.i)|*.i|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Heidenhain Files (*.i)|*.i|All Files (*.*)|*.*||"
            Case "apt"
                dlgFileOpen.Filter = "APT Files (*.cls)|*.cls|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "APT Files (*.cls)|*.cls|All Files (*.*)|*.*||"
            Case Else
                dlgFileOpen.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*||"
                dlgFileSave.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*||"
        End Select

        ' The dialog result is ignored; the file name test below decides whether txtPath is
        ' updated.
        dlgFileSave.ShowDialog()
        dlgFileOpen.FileName = dlgFileSave.FileName

        If dlgFileOpen.FileName <> "" Then
            txtPath.Text = dlgFileOpen.FileName
            GetFile = True
        Else
            GetFile = False
        End If

    End Function
    ''' <summary>
    ''' Mirrors GetFile for the probe results file. It shows the open dialog and copies the name to
    ''' the save dialog, and it returns True only when a name is present.
    ''' </summary>
    Private Function GetProbeFile() As Boolean

        dlgFileOpen.Title = "Use Probing Results File" 'set title
        dlgFileSave.Title = "Use Probing Results File" 'set title

        dlgFileOpen.Filter = "Probing Results (*.prb;*.mpf)|*.prb;*.mpf|All Files (*.*)|*.*||"
        dlgFileSave.Filter = "Probing Results (*.prb;*.mpf)|*.prb;*.mpf|All Files (*.*)|*.*||"

        dlgFileOpen.ShowDialog()
        dlgFileSave.FileName = dlgFileOpen.FileName

        If dlgFileOpen.FileName <> "" Then
            txtProbeFile.Text = dlgFileOpen.FileName
            GetProbeFile = True
        Else
            GetProbeFile = False
        End If

    End Function
    Private Sub cmdProbeFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProbeFile.Click
        GetProbeFile()
    End Sub
    ''' <summary>
    ''' Restores every control from the saved settings and enables the probing transform choices
    ''' only when the main workplan contains a probing operation. The defaults are units row 0,
    ''' offset index 0, 3 digits (index 3 holds "3") and comments index 2 ("each workingstep").
    ''' </summary>
    Public Sub DoInitialSetup()

        Dim hasProbingOps As Boolean, ctl As System.Windows.Forms.Control

        ' Always opens expanded. The saved "Show Options" value is written on OK but not read
        ' here.
        bShowAll = True 'show all fields
        ShowOptions() 'show options on screen

        pickDigits.Items.Clear() 'clear listitems
        pickDigits.Items.Add("0") 'set significant digits
        pickDigits.Items.Add("1") 'set significant digits
        pickDigits.Items.Add("2") 'set significant digits
        pickDigits.Items.Add("3") 'set significant digits
        pickDigits.Items.Add("4") 'set significant digits
        pickDigits.Items.Add("5") 'set significant digits
        pickDigits.Items.Add("6") 'set significant digits

        ' The item index is what reaches SetCNCexportWorkoffset. Index 0 cancels offsets and
        ' indexes 1 to 5 map to G54 to G58, so the order of these items must not change.
        pickOffset.Items.Clear()
        pickOffset.Items.Add("none (cancel offsets)")
        pickOffset.Items.Add("work offset #1 (G54)")
        pickOffset.Items.Add("work offset #2 (G55)")
        pickOffset.Items.Add("work offset #3 (G56)")
        pickOffset.Items.Add("work offset #4 (G57)")
        pickOffset.Items.Add("work offset #5 (G58)")

        ' The list index is passed directly to SetCNCexportComments, so item order is part of the
        ' setting's meaning.
        pickComments.Items.Clear()
        pickComments.Items.Add("none")
        pickComments.Items.Add("basic comments")
        pickComments.Items.Add("each workingstep")
        pickComments.Items.Add("each toolpath")
        pickComments.Items.Add("each movement point")
        pickComments.Items.Add("maximum comments")

        ' The saved Units value is used as a row number in the units container. A value with no
        ' control at that row leaves the radio buttons as they are, which the null test guards.
        ctl = ctnUnit.GetControlFromPosition(0, UserSettings.QueryDword("CNC Export", "Units", 0))
        If Not ctl Is Nothing Then CType(ctl, RadioButton).Checked = True
        chkOffset.Checked = UserSettings.QueryBoolean("CNC Export", "Use Work Offset", False)
        pickOffset.SelectedIndex = UserSettings.QueryDword("CNC Export", "Work Offset", 0)
        ' Called directly because setting Checked raises CheckedChanged only when the value
        ' changes. If the box stays unchecked, the offset list would otherwise keep its designer
        ' enabled state.
        chkOffset_Changed(chkOffset, New System.EventArgs())
        chkDigits.Checked = UserSettings.QueryBoolean("CNC Export", "Use Digits", False)
        pickDigits.SelectedIndex = UserSettings.QueryDword("CNC Export", "Digits", 3)
        chkDigits_Changed(chkDigits, New System.EventArgs())
        pickComments.SelectedIndex = UserSettings.QueryDword("CNC Export", "Comments", 2)
        chkStop.Checked = UserSettings.QueryBoolean("CNC Export", "Use Optional Stop", False)
        chkTCP.Checked = UserSettings.QueryBoolean("CNC Export", "Disable TCP", False)
        chkBlknums.Checked = UserSettings.QueryBoolean("CNC Export", "Use Block Numbers", False)
        chkTrace.Checked = UserSettings.QueryBoolean("CNC Export", "Use Trace Extensions", False)
        chkForceBase.Checked = UserSettings.QueryBoolean("CNC Export", "Disable Feed Optimization", False)
        chkToolFeeds.Checked = UserSettings.QueryBoolean("CNC Export", "Actual Tool Feed Optimization", False)

        ' Transform Output is restored the same way as Units, by row number, with the same null
        ' guard.
        ctl = ctnXform.GetControlFromPosition(0, UserSettings.QueryDword("CNC Export", "Transform Output", 0))
        If Not ctl Is Nothing Then CType(ctl, RadioButton).Checked = True
        txtProbeFile.Text = UserSettings.QueryString("CNC Export", "Probe File", "")

        ' Searches the whole main workplan tree recursively, so a probing step nested in
        ' sub-workplans still counts.
        hasProbingOps = HasWorkpieceCompleteProbing(oStp.oFind.GetMainWorkplan) 'see if any probing ops

        ' Disabled options are skipped by OKButton_Click even if checked. Without probing, the
        ' export keeps the matrix off.
        optXform_0.Enabled = hasProbingOps
        optXform_1.Enabled = hasProbingOps
        optXform_2.Enabled = hasProbingOps
        optXform_3.Enabled = hasProbingOps
        cmdProbeFile.Enabled = hasProbingOps
        txtProbeFile.Enabled = hasProbingOps
        If hasProbingOps Then
            txtProbeFile.BackColor = System.Drawing.SystemColors.Window
        Else
            txtProbeFile.BackColor = System.Drawing.SystemColors.Control
        End If

        bSyncChanges = False 'no changes to synchronize with

    End Sub
    Private Sub btnSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelect.Click
        GetFile()
    End Sub
    Private Sub CancelClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        DialogResult = Windows.Forms.DialogResult.Cancel 'set return value
        Me.Close() 'unload
    End Sub
    ''' <summary>
    ''' Enables the offset list only while the offset check box is ticked, and greys its background
    ''' to match.
    ''' </summary>
    Private Sub chkOffset_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOffset.CheckedChanged

        pickOffset.Enabled = chkOffset.Checked
        If chkOffset.Checked Then
            pickOffset.BackColor = System.Drawing.SystemColors.Window
        Else
            pickOffset.BackColor = System.Drawing.SystemColors.Control
        End If

    End Sub
    ''' <summary>
    ''' Enables the digits list only while the digits check box is ticked, with the same background
    ''' handling as the offset list.
    ''' </summary>
    Private Sub chkDigits_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDigits.CheckedChanged

        pickDigits.Enabled = chkDigits.Checked
        If chkDigits.Checked Then
            pickDigits.BackColor = System.Drawing.SystemColors.Window
        Else
            pickDigits.BackColor = System.Drawing.SystemColors.Control
        End If

    End Sub
    ''' <summary>
    ''' Validates the style, pushes each option into oStp.oApt, saves it, and exports to txtPath.
    ''' Any runtime error jumps to Oops, which reports the problem, sets Cancel and closes the
    ''' dialog.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim nDigits As Integer 'significant digits

        On Error GoTo Oops

        DialogResult = Windows.Forms.DialogResult.OK 'set return value

        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Refresh()

        ' Only an editable style box needs checking. An accepted custom style is saved so
        ' CodeStyle can offer it next time.
        If Not lblStyle.ReadOnly Then
            If lblStyle.Text = "" Or lblStyle.Text = "Specify Export Style" Then
                MsgBox("Please specify an export style", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation)
                Exit Sub 'exit routine
            Else
                strCodeStyle = lblStyle.Text
                UserSettings.SaveString("CNC Export", "Custom Style", strCodeStyle)
            End If
        End If

        bSyncChanges = False

        UserSettings.SaveBoolean("CNC Export", "Show Options", bShowAll)

        ' The radio index matches the Units row number that DoInitialSetup restores from.
        If optUnit_0.Checked Then
            oStp.oApt.SetCNCexportUnits("asis")
            UserSettings.SaveDword("CNC Export", "Units", 0)
        ElseIf optUnit_1.Checked Then
            oStp.oApt.SetCNCexportUnits("millimeter")
            UserSettings.SaveDword("CNC Export", "Units", 1)
        ElseIf optUnit_2.Checked Then
            oStp.oApt.SetCNCexportUnits("inch")
            UserSettings.SaveDword("CNC Export", "Units", 2)
        End If

        ' The matrix is reset first so that only options 1 and 2 below turn it on. Option 0,
        ' option 3 and disabled options all export untransformed.
        oStp.oApt.SetCNCexportMatrixOff()

        If optXform_0.Enabled And optXform_0.Checked Then
            UserSettings.SaveDword("CNC Export", "Transform Output", 0)
        ElseIf optXform_1.Enabled And optXform_1.Checked Then
            oStp.oApt.SetCNCexportMatrixOn()
            UserSettings.SaveDword("CNC Export", "Transform Output", 1)
        ElseIf optXform_3.Enabled And optXform_3.Checked Then
            oStp.oTol.WorkpieceCompleteProbing()
            UserSettings.SaveDword("CNC Export", "Transform Output", 3)
            bSyncChanges = True
        ElseIf optXform_2.Enabled And optXform_2.Checked Then
            If txtProbeFile.Text = "" Then
                MsgBox("Please select a probe results file")
                Call GetProbeFile()
            End If
            If txtProbeFile.Text = "" Then Exit Sub
            If Not ProbeParse.ReadFile(oStp.oTol, txtProbeFile.Text) Then
                MsgBox("Problems reading probe results in " + txtProbeFile.Text, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            oStp.oApt.SetCNCexportMatrixOn()
            UserSettings.SaveDword("CNC Export", "Transform Output", 2)
            UserSettings.SaveString("CNC Export", "Probe File", txtProbeFile.Text)
        End If

        ' The digit count is applied and stored only when enabled; otherwise the previously saved
        ' count stays in settings for the next session.
        If chkDigits.Checked Then
            nDigits = CInt(pickDigits.Text)
            UserSettings.SaveDword("CNC Export", "Digits", nDigits)
            oStp.oApt.SetCNCexportNumberOfDigits(nDigits)
        End If
        UserSettings.SaveBoolean("CNC Export", "Use Digits", chkDigits.Checked)

        ' -1 tells the exporter to use no work offset. The stored index is kept unchanged while
        ' the option is off.
        If chkOffset.Checked Then
            oStp.oApt.SetCNCexportWorkoffset(pickOffset.SelectedIndex)
            UserSettings.SaveDword("CNC Export", "Work Offset", pickOffset.SelectedIndex)
        Else
            oStp.oApt.SetCNCexportWorkoffset(-1)
        End If
        UserSettings.SaveBoolean("CNC Export", "Use Work Offset", chkOffset.Checked)

        oStp.oApt.SetCNCexportInsertStopAfterWorkingstep(chkStop.Checked)
        UserSettings.SaveBoolean("CNC Export", "Use Optional Stop", chkStop.Checked)

        ' The check box means "disable", so the exporter receives the inverse. The same applies to
        ' the feed optimization box below.
        oStp.oApt.SetCNCexportUsingTCP(Not chkTCP.Checked)
        UserSettings.SaveBoolean("CNC Export", "Disable TCP", chkTCP.Checked)

        oStp.oApt.SetCNCexportUsingBlocknumbers(chkBlknums.Checked)
        UserSettings.SaveBoolean("CNC Export", "Use Block Numbers", chkBlknums.Checked)

        oStp.oApt.SetCNCexportTraceability(chkTrace.Checked)
        UserSettings.SaveBoolean("CNC Export", "Use Trace Extensions", chkTrace.Checked)

        oStp.oApt.SetCNCexportSpeedOverride(Not chkForceBase.Checked)
        UserSettings.SaveBoolean("CNC Export", "Disable Feed Optimization", chkForceBase.Checked)

        oStp.oApt.SetCNCexportToolOpts(chkToolFeeds.Checked)
        UserSettings.SaveBoolean("CNC Export", "Actual Tool Feed Optimization", chkToolFeeds.Checked)

        oStp.oApt.SetCNCexportComments(pickComments.SelectedIndex)
        UserSettings.SaveDword("CNC Export", "Comments", pickComments.SelectedIndex)

        ' Runs last, so every setting above is in place before code is written with the chosen
        ' style.
        oStp.oApt.ExportCNC(txtPath.Text, strCodeStyle)

        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close() 'unload

        Exit Sub
Oops:
        MsgBox("Problems exporting code for file")
        DialogResult = Windows.Forms.DialogResult.Cancel 'nothing was exported
        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close() 'unload
    End Sub
    ''' <summary>
    ''' Walks a workplan tree depth first and stops at the first probing operation. For a workplan
    ''' holding a nested workplan that holds a WORKPIECE_COMPLETE_PROBING step, the inner call
    ''' returns True and each outer loop exits with True at once. Non-workplan executables are
    ''' judged only by their type name.
    ''' </summary>
    Private Function HasWorkpieceCompleteProbing(ByRef nID As Integer) As Boolean

        Dim i As Integer

        If oStp.oFind.IsWorkplan(nID) Then
            For i = 0 To oStp.oFind.GetNestedExecutableCount(nID) - 1
                If HasWorkpieceCompleteProbing(oStp.oFind.GetNestedExecutableNext(nID, i)) Then
                    HasWorkpieceCompleteProbing = True
                    Exit Function
                End If
            Next
            HasWorkpieceCompleteProbing = False 'no nested ops with probing
        Else
            HasWorkpieceCompleteProbing = (oStp.oFind.GetExecutableType(nID) = "WORKPIECE_COMPLETE_PROBING")
        End If

    End Function
    ''' <summary>
    ''' Toggled by the More/Less button and read by ShowOptions to choose the expanded or collapsed
    ''' layout.
    ''' </summary>
    Private bShowAll As Boolean 'shows all options on form, or just few
    Private Sub cmdShowOpts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowOpts.Click

        bShowAll = Not bShowAll 'toggle indicator
        ShowOptions()

    End Sub
    ''' <summary>
    ''' Resizes the form so the buttons sit just below the last visible frame. Half a button height
    ''' of space is left above and below the buttons. With frmXform.Top 100, Height 200 and button
    ''' height 24, the buttons go to 312 and the client area becomes 348.
    ''' </summary>
    Private Sub ShowOptions()

        Dim offset As Integer

        ' This is the title bar and border height, added back because the layout is computed in
        ' client coordinates.
        offset = Me.Height - Me.ClientRectangle.Height 'distance from border to client

        If bShowAll Then
            frmXform.Visible = True
            frmSettings.Visible = True
            Me.Height = offset + frmXform.Top + frmXform.Height + OKButton.Height * 2
            ' OKButton.Height / 2 is a Double; Option Strict Off lets it convert to the integer
            ' Top.
            OKButton.Top = frmXform.Top + frmXform.Height + OKButton.Height / 2
            CancelButton_Renamed.Top = OKButton.Top
            cmdShowOpts.Top = OKButton.Top
            cmdShowOpts.Text = "<< Less"
        Else
            frmXform.Visible = False
            frmSettings.Visible = False
            OKButton.Top = frmSettings.Top + OKButton.Height / 2
            CancelButton_Renamed.Top = OKButton.Top
            cmdShowOpts.Top = OKButton.Top
            cmdShowOpts.Text = " More >>"
            Me.Height = offset + frmSettings.Top + OKButton.Height * 2
        End If

    End Sub

    ''' <summary>
    ''' Opens the custom tools dialog modally over this form on the same data, then disposes it
    ''' whatever the result.
    ''' </summary>
    Private Sub cmdToolSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToolSettings.Click
        Dim toolsDialog As DlgCustomTools

        toolsDialog = New DlgCustomTools
        toolsDialog.Initialize(oStp)

        If toolsDialog.ShowDialog(Me.FindForm) = System.Windows.Forms.DialogResult.OK Then
            'don't change anything here. all changes to databases are saved as soon as they are created or edited.
        End If
        toolsDialog.Dispose()

    End Sub
End Class

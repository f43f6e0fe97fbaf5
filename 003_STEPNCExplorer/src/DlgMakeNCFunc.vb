''' <summary>
''' Dialog that inserts an NC function (display message, extended function, optional stop, program
''' stop or go-home) into the workplan the explorer control is viewing. Initialize must run first:
''' it binds the control and its data, follows the control's exec selection for the target label,
''' and restores the last-used type and texts. On OK a locator routine turns the chosen position
''' into a workplan and index, the matching oApt call creates the function after that index,
''' settings are saved, and the control shows the new function.
''' </summary>
Public Class DlgMakeNCFunc

    Dim oCtl As CtlSTEPNCExplore
    Dim oStp As StpData

    ''' <summary>
    ''' Must be called before the dialog is used, since every handler relies on oCtl and oStp. A
    ''' stored Type outside 0 to 4 leaves no option checked, so OK would reach the unknown-type
    ''' branch.
    ''' </summary>
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data

        AddHandler oCtl.SelectedExec, AddressOf SelectExec

        txtPPrint.Text = UserSettings.QueryString("Insert NC Function", "Display Message", "")
        txtExtFn.Text = UserSettings.QueryString("Insert NC Function", "Extended Function", "")

        Select Case UserSettings.QueryDword("Insert NC Function", "Type", 0)
            Case 0 : optPPrint.Checked = True
            Case 1 : optExtFn.Checked = True
            Case 2 : optOptStop.Checked = True
            Case 3 : optProgStop.Checked = True
            Case 4 : optHome.Checked = True
        End Select
        pickInsert.SelectedIndex = 0
        pickExecs.Text = SelectedExecName()
    End Sub

    Private Sub Dlg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored, so closing a dialog whose Initialize never ran does not fail here.
        On Error Resume Next
        RemoveHandler oCtl.SelectedExec, AddressOf SelectExec
    End Sub

    Private Sub SelectExec(ByVal sender As Object, ByVal id As Integer)
        pickExecs.Text = SelectedExecName()
    End Sub

    ''' <summary>
    ''' Exec 0 means the control is viewing the main workplan, not a particular executable.
    ''' </summary>
    Private Function SelectedExecName() As String
        Dim exec As Integer
        exec = oCtl.CurrentlyViewingExec()
        If exec = 0 Then
            Return "Main workplan"
        Else
            Return Utilities.ExecAsString(oStp, exec)
        End If
    End Function

    ''' <summary>
    ''' Shared by all five options: only the text box belonging to the checked option is editable,
    ''' the other is greyed.
    ''' </summary>
    Private Sub OptCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHome.CheckedChanged, optExtFn.CheckedChanged, optOptStop.CheckedChanged, optPPrint.CheckedChanged, optProgStop.CheckedChanged
        Me.txtPPrint.Enabled = Me.optPPrint.Checked
        Me.txtPPrint.BackColor = IIf(Me.optPPrint.Checked, SystemColors.Window, SystemColors.Control)
        Me.txtExtFn.Enabled = Me.optExtFn.Checked
        Me.txtExtFn.BackColor = IIf(Me.optExtFn.Checked, SystemColors.Window, SystemColors.Control)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim functionID As Integer 'Newly created function
        Dim insertExec As Integer 'Insert into mainwp, or into nested wp (special features for branch, whileloop, userdef)
        Dim insertIdx As Integer  'Index inside the insert workplan to insert at


        ' Each locator yields insertExec, the workplan to insert into, and insertIdx, the position
        ' the new function follows; -1 puts it first.
        Select Case pickInsert.SelectedIndex
            Case 0 : FindInsertBefore(oCtl.CurrentlyViewingExec(), oCtl.CurrentlyViewingWorkplan(), insertExec, insertIdx)
            Case 1 : FindInsertAfter(oCtl.CurrentlyViewingExec(), oCtl.CurrentlyViewingWorkplan(), insertExec, insertIdx)
            Case 2 : FindInsertAtStart(oCtl.CurrentlyViewingExec(), oCtl.CurrentlyViewingWorkplan(), insertExec, insertIdx)
            Case 3 : FindInsertAtEnd(oCtl.CurrentlyViewingExec(), oCtl.CurrentlyViewingWorkplan(), insertExec, insertIdx)
        End Select

        ' Both texts are saved whichever type is used, so each is restored next time.
        UserSettings.SaveString("Insert NC Function", "Display Message", Me.txtPPrint.Text)
        UserSettings.SaveString("Insert NC Function", "Extended Function", Me.txtExtFn.Text)

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' The Type code saved with each option matches the Select Case in Initialize.
        If optPPrint.Checked Then
            functionID = oStp.oApt.PPrintAfter(Me.txtLabel.Text, txtPPrint.Text, insertIdx, insertExec)
            UserSettings.SaveDword("Insert NC Function", "Type", 0)
        ElseIf optExtFn.Checked Then
            functionID = oStp.oApt.ExtendedNcFunctionAfter(Me.txtLabel.Text, txtExtFn.Text, insertIdx, insertExec)
            UserSettings.SaveDword("Insert NC Function", "Type", 1)
        ElseIf optOptStop.Checked Then
            functionID = oStp.oApt.OptionalStopAfter(Me.txtLabel.Text, insertIdx, insertExec)
            UserSettings.SaveDword("Insert NC Function", "Type", 2)
        ElseIf optProgStop.Checked Then
            functionID = oStp.oApt.StopAfter(Me.txtLabel.Text, insertIdx, insertExec)
            UserSettings.SaveDword("Insert NC Function", "Type", 3)
        ElseIf optHome.Checked Then
            functionID = oStp.oApt.GoHomeAfter(Me.txtLabel.Text, insertIdx, insertExec)
            UserSettings.SaveDword("Insert NC Function", "Type", 4)
        Else
            MsgBox("Unknown NC Function type - could not create")
        End If

        ' If NC functions are already displayed the execs are reloaded; otherwise the display is
        ' switched on and the data marked changed.
        If oCtl.ShowNCFuncs Then
            oStp.NotifyExecReload(Me, True)
        Else
            oCtl.ShowNCFuncs = True
            oStp.Changed()
        End If
        oCtl.ShowExec(functionID)

        Me.Cursor = Cursors.Default
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The oApt calls insert after an index, so "before exec" means after its predecessor: exec at
    ''' position 2 gives idx 1, at position 0 gives -1, the front. With no owner it falls back to
    ''' the main workplan's start; if exec is 0 or not found, idx stays -1.
    ''' </summary>
    Private Sub FindInsertBefore(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If owner = 0 Then
            FindInsertAtStart(0, 0, wp, idx)
            Return
        End If
        wp = owner
        idx = -1
        If exec = 0 Then Return
        For i As Integer = 0 To oStp.oFind.GetNestedExecutableCount(wp) - 1
            If exec = oStp.oFind.GetNestedExecutableNext(wp, i) Then
                idx = i - 1
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' Defaults to the last index, so exec 0 or an exec not found appends; found at position i it
    ''' returns i, placing the function right after it.
    ''' </summary>
    Private Sub FindInsertAfter(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If owner = 0 Then
            FindInsertAtEnd(0, 0, wp, idx)
            Return
        End If
        wp = owner
        idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
        If exec = 0 Then Return
        For i As Integer = 0 To oStp.oFind.GetNestedExecutableCount(wp) - 1
            If exec = oStp.oFind.GetNestedExecutableNext(wp, i) Then
                idx = i
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' A workplan exec takes the insertion at its own start; otherwise the search moves to the
    ''' owner with owner 0, so a non-workplan owner leads next to exec 0 and the main workplan.
    ''' </summary>
    Private Sub FindInsertAtStart(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If exec = 0 Then
            wp = oStp.oFind.GetMainWorkplan()
            idx = -1
            Return
        End If
        If oStp.oFind.IsWorkplan(exec) <> 0 Then
            wp = exec
            idx = -1
            Return
        End If
        FindInsertAtStart(owner, 0, wp, idx)
    End Sub
    ''' <summary>
    ''' Same walk as FindInsertAtStart, but idx is count minus one; an empty workplan gives -1,
    ''' making the function its first member.
    ''' </summary>
    Private Sub FindInsertAtEnd(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If exec = 0 Then
            wp = oStp.oFind.GetMainWorkplan()
            idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
            Return
        End If
        If oStp.oFind.IsWorkplan(exec) <> 0 Then
            wp = exec
            idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
            Return
        End If
        FindInsertAtEnd(owner, 0, wp, idx)
    End Sub

End Class

''' <summary>
''' Shows the properties of the executable chosen in the explorer tree as name/value rows in the
''' grid dv. Initialize caches the control and its data object, builds the two columns and
''' subscribes to the file-loaded and exec-selected events; the form-closing handler unsubscribes
''' them. Each selection goes through ShowExec, which picks a loader by workingstep type. Every
''' loader clears the grid through LoadWorkingstepBasics, LoadGeneralExec or LoadUnknown, then
''' appends typed rows with the Add*Row helpers. nCurrentExec remembers what is on screen, so
''' repeated selections of the same id are skipped until a file reload resets it to 0.
''' </summary>
Public Class PalExecProps
    Inherits Palette

    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    Private nCurrentExec As Integer

    ''' <summary>
    ''' Must run before any event can reach this palette, because every other method reads oCtl and
    ''' oStp. nCurrentExec is set to 0 first so the ShowExec call at the end draws the current
    ''' selection instead of matching a stale id and returning early.
    ''' </summary>
    Public Overrides Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        nCurrentExec = 0

        Dim nCol As Integer
        ' Column 0 holds the read-only label and column 1 the editable value; the row helpers
        ' below address cells by these positions.
        nCol = dv.Columns.Add("Name", "Name")
        dv.Columns(nCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dv.Columns(nCol).ReadOnly = True
        nCol = dv.Columns.Add("Value", "Value")
        dv.Columns(nCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dv.Columns(nCol).ReadOnly = False

        ' Both subscriptions are removed again in DlgFormClosing, so the handler names there must
        ' match these.
        AddHandler oStp.FileLoaded, AddressOf FileReloadEvent
        AddHandler oCtl.SelectedExec, AddressOf TreeSelectExec


        tb_status.Text = ""

        ShowExec(oCtl.CurrentlyViewingExec)

    End Sub


    Private Sub DlgFormClosing(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
       Handles Me.FormClosing
        ' Any exception from the removals is ignored, for example when Initialize never ran and
        ' oStp is Nothing, so closing the form goes ahead.
        Try
            RemoveHandler oStp.FileLoaded, AddressOf FileReloadEvent
            RemoveHandler oCtl.SelectedExec, AddressOf TreeSelectExec
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid only when a file is loaded. It adds no rows; the next selection refills the
    ''' grid.
    ''' </summary>
    Private Sub Reload()
        If oCtl Is Nothing Then Return
        If oStp.HasData = False Then Return
        dv.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Does nothing when nWS equals the id already shown, which prevents flicker and repeated
    ''' lookups. An id of 0 means nothing is selected and leaves an empty grid.
    ''' </summary>
    Private Sub ShowExec(ByVal nWS As Integer)
        If oCtl Is Nothing Then Return
        If nWS = nCurrentExec Then Return
        nCurrentExec = nWS

        If nWS = 0 Then
            dv.Rows.Clear()
            Return
        End If

        'handle all possible types of worksteps, and the generic executables
        If oStp.oFind.IsWorkingstep(nWS) = 0 Then
            LoadGeneralExec(nWS)
            Return
        End If

        ' Rough and finish variants share a loader with their base type because the same lookup
        ' fills them. Any unlisted type falls through to the three basic rows.
        Dim sType As String = oStp.oFind.GetWorkingstepType(nWS)
        If sType = "TAPPING" Then
            LoadTapping(nWS)
        ElseIf sType = "MULTISTEP_DRILLING" Then
            LoadMultistepDrill(nWS)
        ElseIf sType = "DRILLING" Then
            LoadDrill(nWS)
        ElseIf sType = "REAMING" Then
            LoadReaming(nWS)
        ElseIf sType = "BORING" Then
            LoadBoring(nWS)
        ElseIf sType = "MILLING" Then
            LoadMilling(nWS)
        ElseIf sType = "BOTTOM_AND_SIDE_MILLING" OrElse _
            sType = "BOTTOM_AND_SIDE_ROUGH_MILLING" OrElse _
            sType = "BOTTOM_AND_SIDE_FINISH_MILLING" Then
            LoadMillingBottomSide(nWS)
        ElseIf sType = "PLANE_MILLING" OrElse _
            sType = "PLANE_ROUGH_MILLING" OrElse _
            sType = "PLANE_FINISH_MILLING" Then
            LoadMillingBottom(nWS)
        ElseIf sType = "SIDE_MILLING" OrElse _
            sType = "SIDE_ROUGH_MILLING" OrElse _
            sType = "SIDE_FINISH_MILLING" Then
            LoadMillingSide(nWS)
        ElseIf sType = "FREEFORM_MILLING" OrElse _
           sType = "FREEFORM_ROUGH_MILLING" OrElse _
           sType = "FREEFORM_FINISH_MILLING" Then
            LoadMillingFreeform(nWS)
        Else
            LoadWorkingstepBasics(nWS)
        End If

    End Sub

#Region "Output Values"
    ''' <summary>
    ''' Setting ValueType on the value cell tells the grid how to parse and format edits, so a typed
    ''' value stays a String, Double or Boolean after it is edited.
    ''' </summary>
    Private Sub AddStringRow(ByVal sName As String, ByVal sVal As String)
        Dim r As Integer
        r = dv.Rows.Add
        dv.Rows(r).Cells(0).Value = sName
        dv.Rows(r).Cells(1).Value = sVal
        dv.Rows(r).Cells(1).ValueType = GetType(String)
    End Sub

    Private Sub AddDoubleRow(ByVal sName As String, ByVal sVal As Double)
        Dim r As Integer
        r = dv.Rows.Add
        dv.Rows(r).Cells(0).Value = sName
        dv.Rows(r).Cells(1).Value = sVal
        dv.Rows(r).Cells(1).ValueType = GetType(Double)
    End Sub

    Private Sub AddBooleanRow(ByVal sName As String, ByVal sVal As Boolean)
        Dim r As Integer
        r = dv.Rows.Add
        dv.Rows(r).Cells(0).Value = sName
        dv.Rows(r).Cells(1).Value = sVal
        dv.Rows(r).Cells(1).ValueType = GetType(Boolean)
    End Sub

    ''' <summary>
    ''' Adds a labelled row with an empty value; the 30-pixel divider leaves a visual gap below it
    ''' that separates groups of rows.
    ''' </summary>
    Private Sub AddSpacer(ByVal sName As String)
        Dim r As Integer
        r = dv.Rows.Add
        dv.Rows(r).Cells(0).Value = sName
        dv.Rows(r).Cells(1).Value = ""
        dv.Rows(r).Cells(1).ValueType = GetType(String)
        dv.Rows(r).DividerHeight = 30
    End Sub
#End Region


#Region "Value Loading"

    Private Sub LoadUnknown(ByVal nID As Integer)
        If nID = 0 Then
            dv.Rows.Clear()
            AddStringRow("Object", "<none>")
        Else
            LoadWorkingstepBasics(nID)
        End If
    End Sub

    ''' <summary>
    ''' Clears first. Callers that append detail rows must call this or LoadWorkingstepBasics before
    ''' their Add calls, or old rows would remain.
    ''' </summary>
    Private Sub LoadGeneralExec(ByVal nID As Integer)
        dv.Rows.Clear()
        AddStringRow("Name", oStp.oFind.GetExecutableName(nID))
        AddStringRow("Type", oStp.oFind.GetExecutableType(nID))
        AddStringRow("Object", "#" & nID)
    End Sub

    ''' <summary>
    ''' Same rows as LoadGeneralExec, but the Type row comes from the workingstep type, the same
    ''' string that ShowExec dispatched on.
    ''' </summary>
    Private Sub LoadWorkingstepBasics(ByVal nID As Integer)
        dv.Rows.Clear()
        AddStringRow("Name", oStp.oFind.GetExecutableName(nID))
        AddStringRow("Type", oStp.oFind.GetWorkingstepType(nID))
        AddStringRow("Object", "#" & nID)
    End Sub

    ''' <summary>
    ''' The lookup fills the ByRef locals. Its argument order, with retract feed before the previous
    ''' diameter, differs from the order of the displayed rows. Detail rows are appended only after
    ''' LoadWorkingstepBasics has cleared and reseeded the grid.
    ''' </summary>
    Private Sub LoadTapping(ByVal nID As Integer)
        Dim dCutD As Double
        Dim nClutch As Integer
        Dim dDwell As Double
        Dim dFCutD As Double
        Dim dFRetr As Double

        If (Not oStp.oFind.GetOperationTapping(nID, dCutD, nClutch, dDwell, dFRetr, dFCutD)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Cutting Depth", dCutD)
        AddDoubleRow("Dwell At Bottom", dDwell)
        AddDoubleRow("Retract Feedrate", dFRetr)
        AddDoubleRow("Previous Diameter", dFCutD)
        ' The integer flag becomes a checkbox: any non-zero value shows as checked.
        AddBooleanRow("Compensation Chuck Required", nClutch <> 0)
    End Sub

    ''' <summary>
    ''' Extends the drilling rows with the peck-drilling step depth, first depth, retract distance
    ''' and dwell per step.
    ''' </summary>
    Private Sub LoadMultistepDrill(ByVal nID As Integer)
        Dim dCutD As Double
        Dim dDwell As Double
        Dim dDwStep As Double
        Dim dFCutD As Double
        Dim dFRetr As Double
        Dim dFirstD As Double
        Dim dRetrDis As Double
        Dim dStepD As Double

        If (Not oStp.oFind.GetOperationMultistepDrilling(nID, dCutD, dDwell, dFRetr, dFCutD, dStepD, dFirstD, dRetrDis, dDwStep)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Cutting Depth", dCutD)
        AddDoubleRow("Dwell At Bottom", dDwell)
        AddDoubleRow("Retract Feedrate", dFRetr)
        AddDoubleRow("Previous Diameter", dFCutD)
        AddDoubleRow("Step Depth", dStepD)
        AddDoubleRow("First Depth", dFirstD)
        AddDoubleRow("Retract Distance", dRetrDis)
        AddDoubleRow("Dwell At Step", dDwStep)
    End Sub

    Private Sub LoadDrill(ByVal nID As Integer)
        Dim dCutD As Double
        Dim dDwell As Double
        Dim dFCutD As Double
        Dim dFRetr As Double

        If (Not oStp.oFind.GetOperationDrilling(nID, dCutD, dDwell, dFRetr, dFCutD)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Cutting Depth", dCutD)
        AddDoubleRow("Dwell At Bottom", dDwell)
        AddDoubleRow("Retract Feedrate", dFRetr)
        AddDoubleRow("Previous Diameter", dFCutD)
    End Sub

    ''' <summary>
    ''' Reaming and boring show the same eight values, the four drilling values plus a wait position
    ''' and a test cut depth.
    ''' </summary>
    Private Sub LoadReaming(ByVal nID As Integer)
        Dim dCutD As Double
        Dim dDwell As Double
        Dim dFCutD As Double
        Dim dFRetr As Double
        Dim dWaitX As Double
        Dim dWaitY As Double
        Dim dWaitZ As Double
        Dim dTestCD As Double

        If (Not oStp.oFind.GetOperationReaming(nID, dCutD, dDwell, dFRetr, dFCutD, dWaitX, dWaitY, dWaitZ, dTestCD)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Cutting Depth", dCutD)
        AddDoubleRow("Dwell At Bottom", dDwell)
        AddDoubleRow("Retract Feedrate", dFRetr)
        AddDoubleRow("Previous Diameter", dFCutD)
        AddDoubleRow("Wait X Pos", dWaitX)
        AddDoubleRow("Wait Y Pos", dWaitY)
        AddDoubleRow("Wait Z Pos", dWaitZ)
        AddDoubleRow("Test Cut Depth", dTestCD)
    End Sub

    Private Sub LoadBoring(ByVal nID As Integer)
        Dim dCutD As Double
        Dim dDwell As Double
        Dim dFCutD As Double
        Dim dFRetr As Double
        Dim dWaitX As Double
        Dim dWaitY As Double
        Dim dWaitZ As Double
        Dim dTestCD As Double

        If (Not oStp.oFind.GetOperationBoring(nID, dCutD, dDwell, dFRetr, dFCutD, dWaitX, dWaitY, dWaitZ, dTestCD)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Cutting Depth", dCutD)
        AddDoubleRow("Dwell At Bottom", dDwell)
        AddDoubleRow("Retract Feedrate", dFRetr)
        AddDoubleRow("Previous Diameter", dFCutD)
        AddDoubleRow("Wait X Pos", dWaitX)
        AddDoubleRow("Wait Y Pos", dWaitY)
        AddDoubleRow("Wait Z Pos", dWaitZ)
        AddDoubleRow("Test Cut Depth", dTestCD)
    End Sub

    ''' <summary>
    ''' Plain, bottom-and-side and side milling show the allowances and cutting depths their lookups
    ''' return. Bottom milling has no side allowance or radial depth.
    ''' </summary>
    Private Sub LoadMilling(ByVal nID As Integer)
        Dim dBottomAll As Double
        Dim dSideAll As Double
        Dim dADep As Double
        Dim dRDep As Double

        If (Not oStp.oFind.GetOperationMilling(nID, dBottomAll, dSideAll, dADep, dRDep)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Bottom Allowance", dBottomAll)
        AddDoubleRow("Side Allowance", dSideAll)
        AddDoubleRow("Axial Cutting Depth", dADep)
        AddDoubleRow("Radial Cutting Depth", dRDep)

    End Sub

    Private Sub LoadMillingBottomSide(ByVal nID As Integer)
        Dim dBottomAll As Double
        Dim dSideAll As Double
        Dim dADep As Double
        Dim dRDep As Double

        If (Not oStp.oFind.GetOperationMillingBottomAndSide(nID, dBottomAll, dSideAll, dADep, dRDep)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Bottom Allowance", dBottomAll)
        AddDoubleRow("Side Allowance", dSideAll)
        AddDoubleRow("Axial Cutting Depth", dADep)
        AddDoubleRow("Radial Cutting Depth", dRDep)
    End Sub

    Private Sub LoadMillingBottom(ByVal nID As Integer)
        Dim dBottomAll As Double
        Dim dADep As Double

        If (Not oStp.oFind.GetOperationMillingBottom(nID, dBottomAll, dADep)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
        AddDoubleRow("Bottom Allowance", dBottomAll)
        AddDoubleRow("Axial Cutting Depth", dADep)
    End Sub

    Private Sub LoadMillingSide(ByVal nID As Integer)
        Dim dSideAll As Double
        Dim dADep As Double
        Dim dRDep As Double

        If (Not oStp.oFind.GetOperationMillingSide(nID, dSideAll, dADep, dRDep)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)

        AddDoubleRow("Side Allowance", dSideAll)
        AddDoubleRow("Axial Cutting Depth", dADep)
        AddDoubleRow("Radial Cutting Depth", dRDep)
    End Sub

    ''' <summary>
    ''' The lookup only decides between the fallback and the basic rows, because freeform milling
    ''' adds no detail rows here.
    ''' </summary>
    Private Sub LoadMillingFreeform(ByVal nID As Integer)
        If (Not oStp.oFind.GetOperationMillingFreeform(nID)) = 0 Then
            LoadUnknown(nID)
            Return
        End If

        LoadWorkingstepBasics(nID)
    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' Normalizes a speed/direction pair when a "Spindle" cell is edited. Edits to header cells
    ''' (index -1) and to "Feed" are ignored, and any conversion or lookup error inside the Try is
    ''' swallowed.
    ''' </summary>
    Private Sub ToolValChanged(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
      Handles dv.CellValueChanged
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
        Try
            Dim nID As Integer

            ' Cell 0 is read as an integer id; a non-numeric label throws here and ends up in the
            ' empty Catch.
            nID = dv.Rows(e.RowIndex).Cells(0).Value
            Dim v As Object = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sDir As String
            Dim dSpd As Double

            'new value
            If dv.Columns(e.ColumnIndex).Name = "Feed" Then
                Return
            ElseIf dv.Columns(e.ColumnIndex).Name = "Spindle" Then
                dSpd = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                sDir = dv.Rows(e.RowIndex).Cells("Dir").Value

                'make sure that if they change the direction of the spindle, the direction is correct
                Select Case sDir
                    Case "CCW"
                        If dSpd < 0 Then
                            sDir = "CW"
                        End If
                    Case "CW"
                        If dSpd < 0 Then
                            sDir = "CCW"
                        End If
                    Case "off"
                        If dSpd < 0 Then
                            sDir = "CW"
                        End If
                        If dSpd > 0 Then
                            sDir = "CCW"
                        End If
                End Select

                'see if value was changed to zero
                If dSpd = 0 Then
                    sDir = "off"
                End If

                'make sure value has correct sign based on newly set direction
                Select Case sDir
                    Case "CCW"
                        dSpd = Math.Abs(dSpd)
                    Case "CW"
                        dSpd = -Math.Abs(dSpd)
                    Case "off"
                        dSpd = 0
                End Select
                dv.Rows(e.RowIndex).Cells("Dir").Value = sDir
                dv.Rows(e.RowIndex).Cells("Spindle").Value = Math.Abs(dSpd)

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles values the grid cannot convert to a cell's ValueType, such as text in a Double row.
    ''' The error is neither rethrown nor cancelled, so no exception dialog appears.
    ''' </summary>
    Private Sub BadData(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
       Handles dv.DataError
        e.ThrowException = False
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' nCurrentExec is reset so that, after a new file loads, selecting the same id as before still
    ''' redraws the grid.
    ''' </summary>
    Private Sub FileReloadEvent(ByVal sender As Object)
        nCurrentExec = 0
        Reload()
    End Sub

    ''' <summary>
    ''' In the designer, oCtl and oStp are not set up, so selection events are ignored there.
    ''' </summary>
    Private Sub TreeSelectExec(ByVal sender As Object, ByVal id As Integer)
        If DesignMode Then Return
        ShowExec(id)
    End Sub
#End Region


End Class

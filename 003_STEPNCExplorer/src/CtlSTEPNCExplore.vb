Option Compare Text

''' <summary>
''' main interface class that manages the STEP-NC database and tools
''' </summary>
''' <remarks></remarks>
Public Class CtlSTEPNCExplore

#Region "================================================== VARIABLE DECLARATIONS =================================================="
    ''' <summary>
    ''' View mouse click modes
    ''' </summary>
    ''' <remarks></remarks>
    Public Const VIEW_ROTATE = 17           ''' <remarks>rotate via mouse move</remarks>
    Public Const VIEW_PAN = 33              ''' <remarks>pan via mouse move</remarks>
    Public Const VIEW_PICK = 2              ''' <remarks>pick via left-mouse-click</remarks>
    Public Const VIEW_SELECT = 16           ''' <remarks>select via right-mouse-click</remarks>
    Public Const VIEW_PICK_SOLID = 50       ''' <remarks>pick solid</remarks>
    Public Const VIEW_PICK_SHAPE = 82       ''' <remarks>pick body</remarks>
    Public Const VIEW_PICK_FACE = 146       ''' <remarks>pick face</remarks>
    Public Const VIEW_PICK_EDGE = 274       ''' <remarks>pick edge</remarks>
    Public Const VIEW_MOVE_TOOL = 514       ''' <remarks>move tool via mouse move</remarks>
    ''' <summary>
    ''' Tool shape display modes
    ''' </summary>
    ''' <remarks></remarks>
    Public Const TOOLMODE_NONE = 0      ''' <remarks>do not show any tools or NC functions</remarks>
    Public Const TOOLMODE_AXES = 1      ''' <remarks>show only tool position</remarks>
    Public Const TOOLMODE_ENVELOPE = 2  ''' <remarks>show a cube around the tool</remarks>
    Public Const TOOLMODE_GEOM = 3      ''' <remarks>show the tool as defined in the WS</remarks>
    ''' <summary>
    ''' View contents modes
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DISPLAYMODE_VIEW = 1       ''' <remarks>show all STEP-NC objects in non-simulated order</remarks>
    Public Const DISPLAYMODE_SIMULATE = 2   ''' <remarks>show only simulated order, and highlight when tool moves over feature</remarks>
    ''' <summary>
    ''' Dimensional unit constants
    ''' </summary>
    ''' <remarks></remarks>
    Public Const UNIT_UNKNOWN = 0   ''' <remarks>unspecified units (generic native units)</remarks>
    Public Const UNIT_MM = 1        ''' <remarks>millimeters</remarks>
    Public Const UNIT_INCH = 2      ''' <remarks>inches</remarks>

    ''' <summary>
    ''' Default workpiece color constants
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COLOR_WS_FACE = &HFF

    ''' <summary>
    ''' Color constants for finding faces by datum
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COLOR_DATUM_A As Integer = &HFF8C00
    Private Const COLOR_DATUM_B As Integer = &H32CD32
    Private Const COLOR_DATUM_C As Integer = &HC000C0
    Private Const COLOR_DATUM_D As Integer = &H1E90FF
    Private Const COLOR_DATUM_E As Integer = &HF0E68C
    Private Const COLOR_DATUM_F As Integer = &H7FFFD4

    ''' <summary>
    ''' Color constants for finding faces by tolerance satisfaction
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COLOR_TOL_UNKNOWN As Integer = &H33CCCC
    Private Const COLOR_TOL_GOOD As Integer = &HFF00
    Private Const COLOR_TOL_BAD As Integer = &HFF0000
    Private Const COLOR_TOL_MIXED As Integer = &HFFFF00

    ''' <summary>
    ''' Main control, for interface and object storage
    ''' </summary>
    ''' <remarks></remarks>
    Private bRun As Boolean
    ''' <summary>
    ''' Set while several datum boxes change together, to hold off face recoloring until they are
    ''' done.
    ''' </summary>
    Private bSuppressFaceUpdate As Boolean
    Public StatusLabel As ToolStripItem

    ''' <summary>
    ''' Simulation control
    ''' </summary>
    ''' <remarks></remarks>
    Private bWorkplanPreview As Boolean = False
    ''' <summary>
    ''' Fraction of the speed slider range where the timer reaches 1 ms and extra moves per tick
    ''' begin.
    ''' </summary>
    Private Const OverDrivePoint As Double = 0.5
    ''' <summary>
    ''' Extra tool moves per tick for each slider step above the overdrive point.
    ''' </summary>
    Private Const OverDriveMultiplier As Integer = 5

    ''' <summary>
    ''' Dimensional unit control
    ''' </summary>
    ''' <remarks></remarks>
    Private nDfltUnit As Integer = UNIT_UNKNOWN
    Public Event ViewModeChanged(ByVal sender As Object)

    ''' <summary>
    ''' Selection variables
    ''' </summary>
    ''' <remarks></remarks>
    Private nLastFace As Integer = 0

    Private nLastEdge As Integer = 0

    Private nLastBody As Integer = 0

    Public Event PositionChanged(ByVal sender As Object)

    Public Event PositionUnknown(ByVal sender As Object)

    Public Event SelectedExec(ByVal sender As Object, ByVal nID As Integer)

    Public Event SelectedTool(ByVal sender As Object, ByVal nID As Integer)

    Public Event SelectedToolpath(ByVal sender As Object, ByVal nID As Integer)

    Private WithEvents oStp As StpData

    ''' <summary>
    ''' Face display variables
    ''' </summary>
    ''' <remarks></remarks>
    Private blinkstate As Boolean

    ''' <summary>
    ''' Faces recolored on each blink tick.
    ''' </summary>
    Private blinkfaces As Queue(Of Integer)

    ''' <summary>
    ''' View handles of the shapes now shown for the current executable; 0 means none is shown.
    ''' </summary>
    Private nWP_asis As Integer
    Private nWP_tobe As Integer
    Private nWP_delta As Integer
    Private nWP_fixture As Integer
    ''' <summary>
    ''' Handle of the single shape shown by the part and feature trees; 0 means none.
    ''' </summary>
    Private nWP_other As Integer
#End Region

#Region "================================================== PROPERTIES =================================================="
    ''' <summary>
    ''' Entire STP file object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Data() As StpData
        Get
            Return Me.oStp
        End Get
    End Property

    ''' <summary>
    ''' Indicates if STEP file is loaded in
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HasData() As Boolean
        Get
            Dim fReturn As Boolean = False
            If Not Me.oStp Is Nothing Then
                fReturn = Me.oStp.HasData
            End If
            Return fReturn
        End Get
    End Property

    ''' <summary>
    ''' View mouse-click mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewMode() As Integer
        Get
            Return Me.ctlView.mouse_mode
        End Get
        Set(ByVal Value As Integer)

            ' The event is raised only on an actual change, which is why Initialize raises it
            ' itself.
            If Me.ctlView.mouse_mode = Value Then Exit Property

            Me.ctlView.mouse_mode = Value
            RaiseEvent ViewModeChanged(Me)

        End Set
    End Property

    ''' <summary>
    ''' view control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ViewCtl() As AxSTEPNCLib.AxGeomView
        Get
            Return Me.ctlView
        End Get
    End Property

    ''' <summary>
    ''' view as-is WS geometry
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewShapeAsIs() As Boolean
        Get
            Return Me.chkAsIs.Checked
        End Get
        Set(ByVal fDo As Boolean)
            If Me.chkAsIs.Checked <> fDo Then
                Me.chkAsIs.Checked = fDo
            End If
        End Set
    End Property

    ''' <summary>
    ''' view to-be WS geometry
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewShapeToBe() As Boolean
        Get
            Return Me.chkToBe.Checked
        End Get
        Set(ByVal fDo As Boolean)
            If Me.chkToBe.Checked <> fDo Then
                Me.chkToBe.Checked = fDo
            End If
        End Set
    End Property

    ''' <summary>
    ''' view fixture geometry
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewShapeFixture() As Boolean
        Get
            Return Me.chkFixture.Checked
        End Get
        Set(ByVal fDo As Boolean)
            If Me.chkFixture.Checked <> fDo Then
                Me.chkFixture.Checked = fDo
            End If
        End Set
    End Property

    ''' <summary>
    ''' view delta WP geometry
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ViewShapeDelta() As Boolean
        Get
            Return Me.chkDelta.Checked
        End Get
        Set(ByVal fDo As Boolean)
            If Me.chkDelta.Checked <> fDo Then
                Me.chkDelta.Checked = fDo
            End If
        End Set
    End Property


    ''' <summary>
    ''' Current dimensional unit (inch or mm) used for saving any new dimensional data
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DfltUnit() As Integer
        Get
            Return Me.nDfltUnit
        End Get
        Set(ByVal nUnit As Integer)

            ' Ignored before Initialize creates the data area, which is why Initialize creates it
            ' before assigning a unit.
            If Me.oStp Is Nothing Then Exit Property
            ' The field starts as UNIT_UNKNOWN, so the first assignment from Initialize is always
            ' applied.
            If Me.nDfltUnit = nUnit Then Exit Property

            Select Case nUnit
                Case UNIT_MM

                    Me.oStp.oApt.DefaultToMillimeters()
                    UserSettings.SaveBoolean("Settings", "Metric", True)

                Case UNIT_INCH

                    Me.oStp.oApt.DefaultToInches()
                    UserSettings.SaveBoolean("Settings", "Metric", False)

            End Select

            ' A value other than mm or inch is stored without changing the data area or the saved
            ' setting.
            Me.nDfltUnit = nUnit

        End Set
    End Property

    ''' <summary>
    ''' if the simulation controls (play, step and speed) show
    ''' </summary>
    Public Property ShowSimulation() As Boolean
        Get
            Return Me.cmd_play.Visible
        End Get
        Set(ByVal fShow As Boolean)
            Me.cmd_rev.Visible = fShow
            Me.cmd_play.Visible = fShow
            Me.cmd_fwd.Visible = fShow
            Me.slideSpeed.Visible = fShow
        End Set
    End Property

    ''' <summary>
    ''' if workingsteps should show NC function graphics or not
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShowNCFuncs() As Boolean
        Get
            Return Me.treeWorkplans.ShowNCFuncs
        End Get
        Set(ByVal fShow As Boolean)

            If Me.treeWorkplans.ShowNCFuncs = fShow Then Exit Property

            ' Errors in the steps below are skipped, so the saved setting and the reload still run
            ' if one of them fails.
            On Error Resume Next

            Me.treeWorkplans.ShowNCFuncs = fShow
            UserSettings.SaveBoolean("Settings", "Show NC Functions", fShow)

            ' Without data there is nothing to rebuild; the flag alone takes effect at the next
            ' load.
            If oStp.HasData Then
                Me.treeWorkplans.Reload()
            End If

        End Set
    End Property
#End Region

#Region "================================================== CURRENT SELECTION =================================================="

    ''' <summary>
    ''' last picked body
    ''' </summary>
    Public Function LastBody() As Integer
        Return Me.nLastBody
    End Function

    ''' <summary>
    ''' last picked face
    ''' </summary>
    Public Function LastFace() As Integer
        Return Me.nLastFace
    End Function

    ''' <summary>
    ''' last picked edge
    ''' </summary>
    Public Function LastEdge() As Integer
        Return Me.nLastEdge
    End Function

    ''' <summary>
    ''' indicates if the main workplan has a finished workpiece
    ''' </summary>
    Public Function HasWorkpiece() As Boolean

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then Return False
        ' A zero id from the finder means the main workplan has no such shape.
        Return Me.oStp.oFind.GetWorkpieceToBeOfMain <> 0

    End Function

    ''' <summary>
    ''' indicates if the main workplan has a raw stock shape
    ''' </summary>
    Public Function HasRawpiece() As Boolean

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then Return False
        Return Me.oStp.oFind.GetWorkpieceAsIsOfMain <> 0

    End Function

    ''' <summary>
    ''' indicates if the main workplan has a fixture
    ''' </summary>
    Public Function HasFixture() As Boolean

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then Return False
        Return Me.oStp.oFind.GetWorkpieceFixtureOfMain <> 0

    End Function

    ''' <summary>
    ''' indicates if a tool is currently being viewed
    ''' </summary>
    Public Function HasTool() As Boolean
        Return CurrentlyViewingTool() <> 0
    End Function

    ''' <summary>
    ''' tool currently shown in the lists or trees
    ''' </summary>
    Public Function CurrentlyViewingTool() As Integer

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then Return 0

        ' The tool list tab takes precedence over both trees when choosing the current tool.
        If Me.tabsMain.SelectedTab Is Me.tabTools Then
            Return Me.lstTools.SelectedTool
        End If

        If Me.tabsProg.SelectedTab Is Me.tabWorkplans Then
            Dim nExec As Integer = Me.treeWorkplans.SelectedExec
            ' Only workingsteps carry a tool; a selected workplan or other node gives 0.
            If nExec <> 0 AndAlso Me.oStp.oFind.IsWorkingstep(nExec) <> 0 Then
                Return Me.oStp.oFind.GetWorkingstepTool(nExec)
            End If
        End If

        ' The part and feature trees never supply a tool.
        If Me.tabsProg.SelectedTab Is Me.tabToolProp Then
            Return Me.treeToolProp.SelectedTool
        End If

        Return 0

    End Function

    ''' <summary>
    ''' indicates if an executable is currently being viewed
    ''' </summary>
    Public Function HasExec() As Boolean
        Return CurrentlyViewingExec() <> 0
    End Function

    ''' <summary>
    ''' executable currently selected in the trees
    ''' </summary>
    Public Function CurrentlyViewingExec() As Integer

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then Return 0

        If Me.tabsProg.SelectedTab Is Me.tabWorkplans Then
            Return Me.treeWorkplans.SelectedExec
        End If

        If Me.tabsProg.SelectedTab Is Me.tabToolProp Then
            Return Me.treeToolProp.SelectedExec
        End If

        Return 0

    End Function

    ''' <summary>
    ''' workplan holding the executable currently viewed
    ''' </summary>
    Public Function CurrentlyViewingWorkplan() As Integer
        Return Me.treeWorkplans.FindExecWorkplanID(Me.CurrentlyViewingExec())
    End Function

    ''' <summary>
    ''' select an executable in the workplan tree
    ''' </summary>
    Public Sub ShowExec(ByVal nID As Integer)
        Me.treeWorkplans.ShowExec(nID)
    End Sub

    ''' <summary>
    ''' select a tool in the tool tree
    ''' </summary>
    Public Sub ShowTool(ByVal nID As Integer)
        Me.treeToolProp.ShowTool(nID)
    End Sub

#End Region

#Region "================================================== INITIALIZATION =================================================="

    ''' <summary>
    ''' create the data area and set up all child controls from saved settings
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()

        ' The designer hosts the control without data or settings, so no setup runs there.
        If Me.DesignMode Then Exit Sub

        ' Created first because DfltUnit and every child Initialize below need it.
        Me.oStp = New StpData
        Me.oStp.Initialize()

        ' The designer colors do not all match the COLOR_DATUM_* values used for faces, so they
        ' are set again here from the same values with an FF alpha byte added to make them opaque.
        Me.chkDatumA.BackColor = Color.FromArgb(&HFFFF8C00)
        Me.chkDatumB.BackColor = Color.FromArgb(&HFF32CD32)
        Me.chkDatumC.BackColor = Color.FromArgb(&HFFC000C0)
        Me.chkDatumD.BackColor = Color.FromArgb(&HFF1E90FF)
        Me.chkDatumE.BackColor = Color.FromArgb(&HFFF0E68C)
        Me.chkDatumF.BackColor = Color.FromArgb(&HFF7FFFD4)

        ' With no data loaded yet, these refreshes disable the run buttons and hide the datum
        ' boxes.
        Me.RefreshRunControls()
        Me.RefreshPartCheckboxes()
        Me.RefreshDatumCheckboxes()

        Me.lstTols.Initialize(Me.oStp)
        Me.lstTools.Initialize(Me.oStp)
        Me.lstFeats.Initialize(Me.oStp)
        Me.lstProbe.Initialize(Me.oStp)
        Me.treePartProp.Initialize(Me.oStp)
        Me.treeToolProp.Initialize(Me.oStp)
        Me.treeFeatureProp.Initialize(Me.oStp)
        Me.treeWorkplans.Initialize(Me.oStp)

        Me.treeWorkplans.ShowNCFuncs = UserSettings.QueryBoolean("Settings", "Show NC Functions", False)

        If UserSettings.QueryBoolean("Settings", "Metric", False) Then
            Me.DfltUnit = UNIT_MM
        Else
            Me.DfltUnit = UNIT_INCH
        End If

        Me.ctlView.SetMachineMode("default")
        Me.ctlView.perspective = UserSettings.QueryBoolean("Settings", "Perspective", True)

        ' Raised directly because setting ViewMode does nothing when the saved mode already
        ' matches.
        RaiseEvent ViewModeChanged(Me)

        Me.bRun = False
        Me.blinkfaces = New Queue(Of Integer)

        Me.nWP_asis = 0
        Me.nWP_tobe = 0
        Me.nWP_delta = 0
        Me.nWP_fixture = 0

        ' Restore tree width
        Dim nDfltWidth As Integer
        Dim nWidth As Integer
        ' The designer width is both the fallback and the value written back when the saved width
        ' is rejected.
        nDfltWidth = Me.SplitContainer1.SplitterDistance
        nWidth = UserSettings.QueryDword("Settings", "Tree Width", nDfltWidth)

        ' A saved width is used only if it is at least the panel minimum and under three quarters
        ' of the control width, e.g. under 530 pixels for a 707-pixel control.
        If nWidth >= Me.SplitContainer1.Panel1MinSize And nWidth < Me.Width * 0.75 Then
            Me.SplitContainer1.SplitterDistance = nWidth
        Else
            UserSettings.SaveDword("Settings", "Tree Width", nDfltWidth)
        End If

        ' Restore simulation speed
        Me.slideSpeed.Value = UserSettings.QueryDword("Settings", "Simulation Speed", Me.slideSpeed.Maximum)
        ' Setting Value in code does not raise the TrackBar Scroll event, so the handler is called
        ' by hand to set the timer interval from the restored value.
        SimSpeed_Scroll(Me.slideSpeed, EventArgs.Empty)

        My.Forms.DlgStartPoint.SetDefaultStartPoint(Me.oStp)

    End Sub

    ''' <summary>
    ''' reload all geometry and lists after the data area changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="preserve_view"></param>
    ''' <remarks></remarks>
    Private Sub DoCompleteReload(ByVal sender As Object, ByVal preserve_view As Boolean) Handles oStp.CompleteReload

        Me.DoWaitCursor()

        ' Nothing is reloaded for a data area without a file name, since the view loads its
        ' geometry from that file.
        If Not Me.oStp Is Nothing And Not Me.oStp.strFileName = "" Then

            ' The zoom is read before the view reloads so preserve_view can put it back.
            Dim dZoom As Double = Me.ctlView.zoom

            ' Cached handles point at geometry from before the reload and are cleared so later
            ' hide and show calls do not use them.
            Me.nWP_asis = 0
            Me.nWP_tobe = 0
            Me.nWP_delta = 0
            Me.nWP_fixture = 0

            DoStatus("Refreshing Geometry ...")
            Me.ctlView.LoadSTEPFile(Me.oStp.strFileName)
            Me.LoadExtraGeometry()
            DoStatus("")

            DoStatus("Refreshing Content Lists ...")
            Me.oStp.NotifyFileLoaded(Me)

            Me.RefreshRunControls()
            Me.RefreshPartCheckboxes()
            Me.RefreshDatumCheckboxes()

            If preserve_view Then
                Me.ctlView.zoom = dZoom
            Else
                ' A full reload resets the display to finished part, tool and annotations, with
                ' raw and delta shapes off.
                Me.chkTool.CheckState = CheckState.Checked
                Me.chkAsIs.CheckState = CheckState.Unchecked
                Me.chkToBe.CheckState = CheckState.Checked
                Me.chkDelta.CheckState = CheckState.Unchecked
                Me.chkAnnotations.CheckState = CheckState.Checked

                Me.ViewMode = VIEW_ROTATE
                Me.ZoomAll()
            End If

            ' An existing selection survives the reload; only an empty tree jumps to the first
            ' significant workingstep.
            If Me.treeWorkplans.SelectedExec = 0 Then
                Me.treeWorkplans.OpenFirstSignificantWorkingstep()
            End If

            Me.TabsNotifySelected()

        End If

        Me.DoDefaultCursor()

    End Sub

    ''' <summary>
    ''' reload only the geometry in the view
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub DoGeometryReload(ByVal sender As Object) Handles oStp.GeometryReload

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.DoWaitCursor()
        DoStatus("Refreshing Geometry ...")

        Me.nWP_asis = 0
        Me.nWP_tobe = 0
        Me.nWP_delta = 0
        Me.nWP_fixture = 0
        Me.nWP_other = 0

        Me.ctlView.Reload()
        Me.LoadExtraGeometry()
        ' Everything is hidden after the reload; the selection handlers show the shapes again.
        Me.ctlView.HideAllProducts()
        Me.ctlView.Refresh()

        DoStatus("")

        Me.RefreshRunControls()
        Me.RefreshPartCheckboxes()
        Me.RefreshDatumCheckboxes()
        Me.TabsNotifySelected()

        Me.DoDefaultCursor()

    End Sub

    ''' <summary>
    ''' redraw toolpaths after they were changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub DoToolpathRefresh(ByVal sender As Object) Handles oStp.ToolpathRefresh

        Dim nExec As Integer = Me.CurrentlyViewingExec()

        ' PositionChanged is raised with the sender of the data event, not this control.
        Me.ctlView.InvalidateToolpaths()
        RaiseEvent PositionChanged(sender)

    End Sub

#End Region

#Region "================================================== GENERAL INFORMATION DISPLAY =================================================="

    ''' <summary>
    ''' show the head of tree
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TabsShowDefault()

        Me.treeWorkplans.ShowDefault()
        Me.treePartProp.ShowDefault()
        Me.treeFeatureProp.ShowDefault()
        Me.treeToolProp.ShowDefault()

    End Sub

    ''' <summary>
    ''' select the current node in the current tree
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TabsNotifySelected()

        Me.treeWorkplans.NotifySelected()
        Me.treePartProp.NotifySelected()
        Me.treeFeatureProp.NotifySelected()
        Me.treeToolProp.NotifySelected()

    End Sub

    ''' <summary>
    ''' show informational status message to user
    ''' </summary>
    ''' <param name="strmsg"></param>
    ''' <remarks></remarks>
    Private Sub DoStatus(ByVal strmsg As String)

        If Not Me.StatusLabel Is Nothing Then
            StatusLabel.Text = strmsg
            ' The strip is repainted at once so the message is seen during long synchronous work.
            StatusLabel.Owner.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' indicate to user system is busy
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoWaitCursor()
        Me.Cursor = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' indicate to user system is not busy, able to do other actions
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoDefaultCursor()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' save control size after user prefs
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainSplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

        ' Splitter moves before Initialize are not saved, so layout during construction cannot
        ' overwrite the stored width before it is restored.
        If oStp Is Nothing Then Exit Sub
        UserSettings.SaveDword("Settings", "Tree Width", Me.SplitContainer1.SplitterDistance)

    End Sub

#End Region

#Region "================================================== DOCUMENT/OBJECT MANAGEMENT =================================================="

    ''' <summary>
    ''' reset entire workspace
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NewProject()

        ' Cancel stops here before anything is reset.
        If Me.PromptToSaveChanges() = MsgBoxResult.Cancel Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' The simulation is stopped first so timer ticks do not move the tool in a view being
        ' reset.
        Me.DoMoveSim(False)
        ' The position is recorded before the design is replaced, while the current tool position
        ' still refers to it.
        Me.STRLCapture()
        RaiseEvent PositionUnknown(Me)

        Me.ctlView.Reset()
        DoStatus("Creating New Project ...")

        oStp.OpenNew()
        oStp.NotifyCompleteReload(Me, False, False)

        DoStatus("")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' create data area for new empty STEP-NC file
    ''' </summary>
    Public Sub OpenAsSTEPNC(ByVal strFile As String)

        Try
            Me.DoMoveSim(False)

            If Me.PromptToSaveChanges() = MsgBoxResult.Cancel Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            ' Failures while recording the position are handled inside STRLCapture and do not stop
            ' the open.
            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)

            Me.ctlView.Reset()

            DoStatus("Reading " & strFile)

            ' Option Compare Text makes this case-insensitive; any name whose last three
            ' characters are "224", such as "part.ap224", is read by the AP224 path.
            If Strings.Right(strFile, 3) = "224" Then

                Me.oStp.OpenAsAP224(strFile)

            Else

                Me.oStp.OpenAsSTEPNC(strFile)

            End If

            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)

            Dim nDoneWS As Integer
            Dim nMainWP As Integer
            Dim nMainWS As Integer
            Dim dPercent As Double

            ' A non-zero result means the opened file carried a saved position; the tree then
            ' jumps to the saved workingstep and the tool to its saved parameter.
            If Me.oStp.oFind.Opened238Strl(nMainWP, nMainWS, nDoneWS, dPercent) <> 0 Then
                DoStatus("Restoring Saved STRL")
                Me.treeWorkplans.ShowExec(nMainWS)
                Me.ctlView.SetT(dPercent)
            End If

            If Me.oStp.oApt.URLHas Then
                Dim strurl As String
                strurl = Me.oStp.oApt.URLGet

                ' A blank saved URL leaves the navigation box unchanged.
                If strurl.Trim.Length <> 0 Then

                    Main.nav_text.Text = strurl

                End If

            End If

        Catch ex As Exception

            MsgBox("Problems loading " & strFile)

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")

    End Sub

    ''' <summary>
    ''' go back to the previously saved STRL position
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub STRLRestore()

        Dim nDoneWS As Integer
        Dim nMainWP As Integer
        Dim nMainWS As Integer
        Dim dPercent As Double

        ' A zero result leaves the tree and tool where the reload put them.
        If Me.oStp.oApt.STRLRestore(nMainWP, nMainWS, nDoneWS, dPercent) <> 0 Then
            Me.treeWorkplans.ShowExec(nMainWS)
            Me.ctlView.SetT(dPercent)
        End If

        ' The navigation box is overwritten even when no position was restored.
        Main.nav_text.Text = Me.oStp.oApt.URLGet

    End Sub

    ''' <summary>
    ''' save current position as STRL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub STRLCapture()

        ' With no data there is no position to record.
        If Not Me.oStp.HasData Then Return

        Try

            Dim dCR As Double
            Dim dCH As Double
            Dim dPT As Double
            Dim dEh As Double
            Dim dEp As Double
            Dim dEt As Double
            Dim dX As Double
            Dim dY As Double
            Dim dZ As Double

            Dim nPathID As Integer
            Dim dStepID As Double
            Dim dParam As Double
            Dim nFstID As Integer
            Dim nFcnID As Integer

            ' Only the function id and step value from this call are used; the coordinates and
            ' angles are required out arguments.
            Me.ViewCtl.GetCurrentPos(nFcnID, dStepID, dX, dY, dZ, dCR, dCH, dPT, dEh, dEp, dEt)
            nPathID = Me.ViewCtl.GetCurrentToolpath
            dParam = Me.ViewCtl.GetCurrentToolpathParam

            ' The workplan is found through the tree node that holds the function, so an id not in
            ' the tree yields whatever WorkplanForNode returns for a missing node.
            nFstID = Me.treeWorkplans.WorkplanForNode(Me.treeWorkplans.FindExec(nFcnID))
            Me.oStp.oApt.STRLCapture(nFstID, nFcnID, nPathID, dStepID)

        Catch ex As Exception

            DoStatus("Problems capturing position")

        End Try

    End Sub

    Public Function STRLCaptureAsText() As String

        ' Returns an empty string when there is no data or the capture fails.
        If Not Me.oStp.HasData Then Return String.Empty

        Try

            Dim dCR As Double
            Dim dCH As Double
            Dim dPT As Double
            Dim dEh As Double
            Dim dEp As Double
            Dim dEt As Double
            Dim dX As Double
            Dim dY As Double
            Dim dZ As Double

            Dim nPathID As Integer
            Dim dStepID As Double
            Dim dParam As Double
            Dim nFstID As Integer = 0
            Dim nFcnID As Integer = 0

            Me.ViewCtl.GetCurrentPos(nFcnID, dStepID, dX, dY, dZ, dCR, dCH, dPT, dEh, dEp, dEt)
            nPathID = Me.ViewCtl.GetCurrentToolpath
            dParam = Me.ViewCtl.GetCurrentToolpathParam

            ' When the tool stands on no function, the tree selection is used instead; a selected
            ' workplan becomes the workplan part of the link and the function part stays 0.
            If nFcnID = 0 Then

                nFcnID = Me.treeWorkplans.SelectedExec

                If Me.oStp.oFind.IsProgramStructure(nFcnID) <> 0 Then

                    nFstID = nFcnID
                    nFcnID = 0

                End If

            End If

            ' A known function always takes its workplan from the tree, overriding any workplan
            ' set just above.
            If nFcnID <> 0 Then
                nFstID = Me.treeWorkplans.WorkplanForNode(Me.treeWorkplans.FindExec(nFcnID))
            End If

            Return Me.oStp.oApt.SetNameCreateSTRL(nFstID, nFcnID, nPathID, dStepID)

        Catch ex As Exception

            DoStatus("Problems capturing position")
            Return String.Empty

        End Try

    End Function

    ''' <summary>
    ''' go back to the previously saved design snapshot
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenBack()

        Try
            Me.DoMoveSim(False)

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)

            Me.ctlView.Reset()

            Me.oStp.MoveBack()
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)
            STRLRestore()

        Catch ex As Exception

            MsgBox("Problems moving to previous design")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")

    End Sub

    ''' <summary>
    ''' go forward to the next snapshot
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenForward()

        Try
            Me.DoMoveSim(False)

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)

            Me.ctlView.Reset()

            Me.oStp.MoveForward()
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)
            STRLRestore()

        Catch ex As Exception

            MsgBox("Problems moving to next design")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")

    End Sub

    ''' <summary>
    ''' move to specifically indexed snapshot
    ''' </summary>
    ''' <param name="idx"></param>
    ''' <remarks></remarks>
    Public Sub OpenItemAt(ByVal idx As Integer)

        Try

            Me.DoMoveSim(False)

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)
            Me.ctlView.Reset()

            Me.oStp.MoveToItemAt(idx)
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)
            STRLRestore()

        Catch ex As Exception

            MsgBox("Problems moving to different design")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")


    End Sub

    ''' <summary>
    ''' reread design from disk
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenRefresh()

        Try

            Me.DoMoveSim(False)
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            RaiseEvent PositionUnknown(Me)
            Me.ctlView.Reset()

            Me.oStp.OpenRefresh()
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)

        Catch ex As Exception

            MsgBox("Problems rereading design")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")

    End Sub

    ''' <summary>
    ''' follow STRL command link that references another snapshot
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub OpenFollowLink(ByVal nID As Integer)

        Try

            Me.DoMoveSim(False)

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)

            Me.ctlView.Reset()

            ' A zero result is turned into an exception so the shared Catch reports it and the
            ' reload below is skipped.
            If Me.oStp.oApt.SetNameHitSTRL(nID) = 0 Then Throw New System.Exception

            Me.oStp.ChangedDesign()
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)
            STRLRestore()

        Catch ex As Exception

            MsgBox("Problems following STRL Link")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")

    End Sub

    ''' <summary>
    ''' follow STRL text link that references another snapshot
    ''' </summary>
    ''' <param name="strl"></param>
    ''' <remarks></remarks>
    Public Sub OpenSTRLText(ByVal strl As String)

        Try
            Me.DoMoveSim(False)

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Me.STRLCapture()
            RaiseEvent PositionUnknown(Me)

            Me.ctlView.Reset()

            Me.oStp.oApt.OpenUsingSTRL(strl)

            Me.oStp.ChangedDesign()
            Me.oStp.NotifyCompleteReload(Me, False, False)

            RaiseEvent ViewModeChanged(Me)
            STRLRestore()

        Catch ex As Exception

            MsgBox("Problems following STRL Link")

        End Try

        Me.Cursor = Cursors.Default
        DoStatus("")


    End Sub

    ''' <summary>
    ''' gives the user the option of saving modifications to current document before disposing of contents
    ''' </summary>
    ''' <remarks></remarks>
    Public Function PromptToSaveChanges() As MsgBoxResult

        ' The prompt appears only when there are unsaved changes and GetKeyPresent is non-zero;
        ' otherwise the result is No and nothing is saved.
        If Me.oStp.HasChanges And Me.oStp.oSys.GetKeyPresent <> 0 Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel button set, so the
            ' result is Yes, No or Cancel. Callers treat only Cancel as a reason to stop.
            PromptToSaveChanges = MsgBox("Do you want to save your current project?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If PromptToSaveChanges = MsgBoxResult.Yes Then
                Me.oStp.Save()
            End If

        Else

            PromptToSaveChanges = MsgBoxResult.No

        End If

    End Function

    ''' <summary>
    ''' save all changes to a STEP-NC file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Save()

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        DoStatus("Saving " & Me.oStp.strFileName)

        Try

            Me.oStp.Save()

            ' Reload data from new file
            Me.oStp.NotifyFileLoaded(Me)

        Catch ex As Exception

            MsgBox("Problems saving STEP-NC data." & ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation, "Problems Saving")

        End Try

        DoStatus("")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' save all changes to a new filename
    ''' </summary>
    ''' <param name="newname"></param>
    ''' <remarks></remarks>
    Public Sub SaveAs(ByVal newname As String)

        ' The new name stays set even if the save that follows fails.
        Me.oStp.strFileName = newname
        Me.Save()

    End Sub

    ''' <summary>
    ''' save all changes to a STRL-referencable file
    ''' </summary>
    ''' <param name="newname"></param>
    ''' <remarks></remarks>
    Public Sub SaveSTRL(ByVal newname As String)

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim oldname As String
        oldname = Me.oStp.strFileName
        ' The file name is swapped for the duration of the save so the STRL data goes to the new
        ' file while the project keeps its own name.
        Me.oStp.strFileName = newname

        DoStatus("Saving position as STRL to " & Me.oStp.strFileName)

        Try
            Dim dCC As Double
            Dim dCR As Double
            Dim dCH As Double
            Dim dPT As Double
            Dim dEh As Double
            Dim dEp As Double
            Dim dEt As Double
            Dim dX As Double
            Dim dY As Double
            Dim dZ As Double

            Dim nPathID As Integer
            Dim nFstID As Integer
            Dim nFcnID As Integer
            Dim dStepID As Double

            Me.ViewCtl.GetCurrentPos(nFcnID, dCC, dX, dY, dZ, dCR, dCH, dPT, dEh, dEp, dEt)
            nPathID = Me.ViewCtl.GetCurrentToolpath

            dStepID = Me.ViewCtl.GetCurrentToolpathParam
            nFstID = Me.treeWorkplans.WorkplanForNode(Me.treeWorkplans.FindExec(nFcnID))

            Me.oStp.SaveSTRL(nFstID, nFcnID, nPathID, dStepID)

            ' Reload data from new file
            Me.oStp.NotifyFileLoaded(Me)

        Catch ex As Exception

            MsgBox("Problems saving STEP-NC data." & ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation, "Problems Saving")

        End Try

        ' The original name is restored whether or not the save succeeded, because the Catch above
        ' does not rethrow.
        Me.oStp.strFileName = oldname

        DoStatus("")
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' initialize the STRL file by loading all geometry into the viewer
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadExtraGeometry()

        Dim i As Integer
        Dim j As Integer
        Dim dtum As Integer
        Dim setid As Integer
        Dim strlabel As String

        For i = 0 To Me.oStp.oFind.GetWorkpieceCount - 1
            Dim wpid As Integer = Me.oStp.oFind.GetWorkpieceNext(i)

            For j = 0 To Me.oStp.oTol.GetWorkpieceDatumCount(wpid) - 1
                dtum = Me.oStp.oTol.GetWorkpieceDatumNext(wpid, j)
                strlabel = Me.oStp.oTol.GetDatumLabel(dtum)

                ' Only target-defined datums get points here; feature-defined datums are shown by
                ' coloring their faces.
                If Me.oStp.oTol.GetDatumType(dtum) = "DATUM_DEFINED_BY_TARGETS" Then
                    ' Labels are compared in upper case, and any label outside A to F is drawn in
                    ' the A color.
                    Select Case strlabel.ToUpperInvariant
                        Case "A"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_A)
                        Case "B"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_B)
                        Case "C"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_C)
                        Case "D"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_D)
                        Case "E"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_E)
                        Case "F"
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_F)
                        Case Else
                            LoadDatumTargets(wpid, dtum, COLOR_DATUM_A)
                    End Select
                End If
            Next

            For j = 0 To Me.oStp.oTol.GetWorkpieceGeometricSetCount(wpid) - 1
                setid = Me.oStp.oTol.GetWorkpieceGeometricSetNext(wpid, j)
                ' Every point of every geometric set is drawn in the mixed-tolerance color.
                LoadGeometricSet(wpid, setid, COLOR_TOL_MIXED)
            Next

        Next i

    End Sub

    ''' <summary>
    ''' draw each point of a geometric set in the given color
    ''' </summary>
    ''' <param name="nWPID"></param>
    ''' <param name="nSetID"></param>
    ''' <param name="nColor"></param>
    ''' <remarks></remarks>
    Private Sub LoadGeometricSet(ByVal nWPID As Integer, ByVal nSetID As Integer, ByVal nColor As Integer)

        Dim i As Integer
        For i = 0 To Me.oStp.oTol.GetWorkpieceGeometricSetPointCount(nSetID) - 1
            Dim strName As String
            Dim dX As Double, dY As Double, dZ As Double
            strName = Me.oStp.oTol.GetWorkpieceGeometricSetPointNext(nSetID, i, dX, dY, dZ)
            ' Points are stored under the set id and workpiece; the point name is not used.
            Me.ctlView.DisplayProductPoint(nSetID, nWPID, dX, dY, dZ, nColor)
        Next i

    End Sub

    ''' <summary>
    ''' draw points for colored targets
    ''' </summary>
    ''' <param name="nWPID"></param>
    ''' <param name="nDatID"></param>
    ''' <remarks></remarks>
    Private Sub LoadDatumTargets(ByVal nWPID As Integer, ByVal nDatID As Integer, ByVal nColor As Integer)

        Dim a As Double, b As Double, h As Double, i As Double, _
        j As Double, k As Double, l As Double, m As Double, n As Double

        Dim strType As String
        Dim x As Integer

        Dim nTargetID As Integer

        Dim xT As Double
        Dim yT As Double
        Dim zT As Double

        ' Each target type fills a different set of out values, but only xT, yT and zT are drawn.
        For x = 0 To Me.oStp.oTol.GetDatumTargetCount(nDatID) - 1
            nTargetID = Me.oStp.oTol.GetDatumTargetNext(nDatID, x)
            strType = Me.oStp.oTol.GetDatumTargetType(nTargetID)
            Select Case strType
                Case "TARGET_CIRCLE"
                    Me.oStp.oTol.GetDatumTargetCircle(nTargetID, h, xT, yT, zT, i, j, k)
                Case "TARGET_POINT"
                    Me.oStp.oTol.GetDatumTargetPoint(nTargetID, xT, yT, zT)
                Case "TARGET_RECTANGLE"
                    Me.oStp.oTol.GetDatumTargetRectangle(nTargetID, a, b, xT, yT, zT, l, m, n, h, i, j)
                Case "TARGET_STRAIGHT_LINE"
                    Me.oStp.oTol.GetDatumTargetStraightLine(nTargetID, h, xT, yT, zT, l, m, n)
            End Select

            ' Every target kind reduces to one point at its location, stored under the datum's id;
            ' DisplayDatum later colors, shows and hides target datums through that same id.
            Me.ctlView.DisplayProductPoint(nDatID, nWPID, xT, yT, zT, nColor)

        Next x

    End Sub

    ''' <summary>
    ''' assign part from disk to the data area and show it
    ''' </summary>
    ''' <param name="wpname"></param>
    ''' <remarks></remarks>
    Public Sub ImportWorkpiece(ByVal wpname As String)

        If Me.oStp Is Nothing Then Exit Sub
        If wpname = "" Then Exit Sub

        Me.oStp.oApt.Workpiece(wpname)
        ' The to-be box is checked before the reload so the new shape is shown by it.
        Me.chkToBe.Checked = True
        Me.oStp.NotifyCompleteReload(Me, True, True)

        Me.ZoomAll()

        ' An empty main workplan has no workingsteps to browse, so the part tree is shown instead.
        If Me.oStp.oFind.GetWorkplanSize(Me.oStp.oFind.GetMainWorkplan) = 0 Then
            Me.tabsProg.SelectedTab = Me.tabPartProp
        End If

    End Sub

    ''' <summary>
    ''' assign raw stock shape from disk to data area and show it
    ''' </summary>
    ''' <param name="rpname"></param>
    ''' <remarks></remarks>
    Public Sub ImportRawpiece(ByVal rpname As String)

        If Me.oStp Is Nothing Then Exit Sub
        If rpname = "" Then Exit Sub

        Me.oStp.oApt.Rawpiece(rpname)
        Me.oStp.NotifyCompleteReload(Me, True, True)

        Me.chkAsIs.Checked = True
        Me.ZoomAll()

    End Sub

    ''' <summary>
    ''' assign fixture shape from disk to data area and show it
    ''' </summary>
    ''' <param name="fixname"></param>
    ''' <remarks></remarks>
    Public Sub ImportFixture(ByVal fixname As String)

        If Me.oStp Is Nothing Then Exit Sub
        If fixname = "" Then Exit Sub

        Me.oStp.oApt.Fixture(fixname)
        Me.oStp.NotifyCompleteReload(Me, True, True)

        Me.chkFixture.Checked = True
        ' RefreshWorkpiecesForExec shows the fixture only when its box is enabled as well as
        ' checked.
        Me.chkFixture.Enabled = True

        Me.ZoomAll()

    End Sub

    ''' <summary>
    ''' assign fixture shape from disk to current workingstep and show it
    ''' </summary>
    ''' <param name="wsname"></param>
    ''' <remarks></remarks>
    Public Sub ImportFixtureForExec(ByVal wsname As String)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nWS As Integer
        ' The executable is read before the reload so it can be selected again afterwards.
        nWS = Me.CurrentlyViewingExec()

        If wsname <> "" Then
            ' An empty file name does nothing; a name with no current executable also does
            ' nothing.
            If nWS = 0 Then Exit Sub

            Me.oStp.oApt.ExecutableWorkpieceFixture(nWS, wsname)

            Me.oStp.NotifyCompleteReload(Me, True, True)

            Me.chkFixture.Checked = True
            Me.chkFixture.Enabled = True

            ' Selecting the executable again shows the newly assigned shape for it.
            Me.ShowExec(nWS)
            Me.ZoomAll()
        End If

    End Sub

    ''' <summary>
    ''' assign as-is shape from disk to current workingstep and show it
    ''' </summary>
    ''' <param name="wsname"></param>
    ''' <remarks></remarks>
    Public Sub ImportAsIs(ByVal wsname As String)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nWS As Integer
        nWS = Me.CurrentlyViewingExec()

        If wsname <> "" Then
            If nWS = 0 Then Exit Sub

            Me.oStp.oApt.ExecutableWorkpieceAsIs(nWS, wsname)
            Me.oStp.NotifyCompleteReload(Me, True, True)

            Me.chkAsIs.Checked = True
            Me.ShowExec(nWS)
            Me.ZoomAll()
        End If

    End Sub


    ''' <summary>
    ''' assign to be shape from disk to current workingstep and show it
    ''' </summary>
    ''' <param name="wsname"></param>
    ''' <remarks></remarks>
    Public Sub ImportToBe(ByVal wsname As String)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nWS As Integer
        nWS = Me.CurrentlyViewingExec()

        If wsname <> "" Then
            If nWS = 0 Then Exit Sub

            Me.oStp.oApt.ExecutableWorkpieceToBe(nWS, wsname)
            Me.oStp.NotifyCompleteReload(Me, True, True)

            Me.chkToBe.Checked = True
            Me.ShowExec(nWS)
            Me.ZoomAll()
        End If

    End Sub

    ''' <summary>
    ''' assign delta shape from disk to current workingstep and show it
    ''' </summary>
    ''' <param name="wsname"></param>
    ''' <remarks></remarks>
    Public Sub ImportDelta(ByVal wsname As String)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nWS As Integer
        nWS = Me.CurrentlyViewingExec()

        If wsname <> "" Then
            If nWS = 0 Then Exit Sub

            Me.oStp.oApt.ExecutableWorkpieceRemoval(nWS, wsname)
            Me.oStp.NotifyCompleteReload(Me, True, True)

            Me.chkDelta.Checked = True
            Me.ShowExec(nWS)
            Me.ZoomAll()
        End If

    End Sub

    ''' <summary>
    ''' read raw, to-be, and fixture data from STRL and load into this work area
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub ImportWorkpieceFromSTRL(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nWS As Integer
        Dim n As Integer = Me.oStp.oApt.ImportWorkpiecesFromSTRL(nID, nWS)
        Me.oStp.NotifyCompleteReload(Me, True, True)

        Me.ZoomAll()

    End Sub

    ''' <summary>
    ''' read workingstep content from STRL and load into this work area
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub ImportWorkstepFromSTRL(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub

        Dim n As Integer = Me.oStp.oApt.ImportWorkingstepOperationFromSTRL(nID)
        Me.oStp.NotifyCompleteReload(Me, True, True)

        Me.ZoomAll()
        ' The executable returned by the import is selected so its content is shown.
        Me.ShowExec(n)

    End Sub


    ''' <summary>
    ''' read tool parameters from STRL and load into this work area
    ''' </summary>
    Public Sub ImportToolParamsFromSTRL(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub

        Dim nX As Integer
        nX = Me.oStp.oApt.ImportToolParametersFromSTRL(nID)
        ' Zero means no tool parameters were imported; the tree is left as it was.
        If nX = 0 Then Exit Sub

        Me.oStp.NotifyToolsReload(Me, True)
        Me.tabsProg.SelectedTab = Me.tabToolProp
        Me.ShowTool(nX)

    End Sub

    ''' <summary>
    ''' prompt user to bring shape from disk to existing tool
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ImportTool()

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Dim nTool As Integer
        Dim nPrevShape As Integer
        Dim strPath As String = ""

        nTool = CurrentlyViewingTool()
        If nTool = 0 Then
            MsgBox("Please select a tool or single workingstep", MsgBoxStyle.Exclamation, "Import Tool Shape")
            Exit Sub
        End If

        nPrevShape = Me.oStp.oFind.GetToolProductID(nTool)
        If nPrevShape <> 0 Then
            ' Only an explicit Yes replaces an existing shape.
            If MsgBox("Replace existing shape '" & Me.oStp.oFind.GetWorkpieceName(nPrevShape) & "' in tool?", MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Import Tool Shape") <> MsgBoxResult.Yes Then Exit Sub
        End If

        If Utilities.GetOpenFile(strPath, "step", "Import Tool Geometry") Then
            Main.Refresh()
            If strPath = "" Then Exit Sub

            ' The shape is attached through the tool number, not the tool id.
            Me.oStp.oApt.GeometryForToolNumber(strPath, Me.oStp.oFind.GetToolNumber(nTool))
            Me.oStp.NotifyCompleteReload(Me, True, True)
            Me.chkTool.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' export only the shape of the tool
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExportTool()

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Dim nTool As Integer
        Dim nShape As Integer
        Dim strPath As String = ""

        nTool = CurrentlyViewingTool()
        If nTool = 0 Then
            MsgBox("Please select a tool or single workingstep", MsgBoxStyle.Exclamation, "Export Tool Shape")
            Exit Sub
        End If

        nShape = Me.oStp.oFind.GetToolProductID(nTool)
        ' Export needs a shape product on the tool; a tool without one is refused with a message.
        If nShape = 0 Then
            MsgBox("The tool description has no shape data to export", MsgBoxStyle.Exclamation, "Export Tool Shape")
            Exit Sub
        End If

        If Utilities.GetSaveFile(strPath, "step", "Save Tool as STEP File") Then
            Main.Refresh()
            If strPath = "" Then Exit Sub

            Try
                ' Export failures are reported to the user.
                Me.oStp.oApt.ExportToolGeometry(Me.oStp.oFind.GetToolIdentifier(nTool), strPath)
            Catch ex As Exception
                MsgBox("Problems exporting tool shape." & ControlChars.CrLf & ex.Message, MsgBoxStyle.Exclamation, "Export Tool Shape")
            End Try

        End If

    End Sub
#End Region

#Region "================================================== VIEW CONTROL =================================================="
    ''' <summary>
    ''' return to full model view for workingstep set view
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TreeExecShowing(ByVal sender As Object) Handles treeWorkplans.ShowingTree, treeToolProp.ShowingTree, treeFeatureProp.ShowingTree

        'all parts may be seen
        Me.chkAsIs.Enabled = True
        Me.chkToBe.Enabled = True
        Me.chkDelta.Enabled = True
        Me.chkFixture.Enabled = True
        Me.chkTool.Enabled = True

        'all tools may be seen
        Me.ctlView.SetDisplayMode(DISPLAYMODE_SIMULATE)

        'hide all parts
        HideAllWorkpieces()

    End Sub

    ''' <summary>
    ''' show model with entire toolpath to see overall design
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TreeExecSelectProject(ByVal sender As Object) Handles treeWorkplans.SelectNone, treeWorkplans.SelectProject

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        ' Zero means the main workplan's shapes, no toolpaths and no highlighted faces.
        Me.RefreshWorkpiecesForExec(0)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForExec(0)

        Me.DoDefaultCursor()

        RaiseEvent SelectedExec(Me, 0)

    End Sub

    ''' <summary>
    ''' zoom to toolpath's geometry
    ''' </summary>
    ''' <param name="id"></param>
    ''' <remarks></remarks>
    Private Sub TreeExecSelectExec(ByVal sender As Object, ByVal id As Long) Handles treeWorkplans.SelectExec

        If Me.DesignMode Then Exit Sub

        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForExec(id)
        Me.ShowToolpathsForExec(id)
        Me.RefreshFaceForExec(id)

        Me.DoDefaultCursor()

        RaiseEvent SelectedExec(Me, id)


    End Sub

    ''' <summary>
    ''' rebuild geometry after user deletes or moves a toolpath; call this once per STEP-NC data set rather than geometry segment
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TreeExecDeleteRefresh(ByVal sender As Object) Handles treeWorkplans.DeleteRefresh

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.DoStatus("Refreshing geometry view")

        ' Reload generic geometry
        Me.ctlView.Reload()

        ' Show all toolpaths in current workplan
        Me.TreeExecSelectExec(sender, Me.treeWorkplans.SelectedExec)

        ' The selection handler above already redisplayed the toolpaths after the view reload.
        Me.ctlView.Refresh()
        Me.DoStatus("")

        Me.DoDefaultCursor()

    End Sub

    Public Sub TreeExecPlacementChanged(ByVal nID As Integer)

        Me.treeWorkplans.SetupPlacementChanged(nID)

    End Sub

#End Region

#Region "================================================== GEOMETRY REFRESH =================================================="

    Private Sub ShowOnlyPart(ByVal nID As Integer)

        ' Selecting the same part again leaves the view as it is.
        If Me.nWP_other = nID Then Exit Sub

        ' Only one part is shown at a time; the previous one is hidden first.
        If Not Me.nWP_other = 0 Then Me.ctlView.DisplayInstance(Me.nWP_other, 0)
        Me.ctlView.DisplayInstance(nID, 1)
        Me.ctlView.DefaultTransparent(nID, 0)

        Me.nWP_other = nID

    End Sub

    ''' <summary>
    ''' With the part boxes disabled, RefreshWorkpiecesForExec loads no workingstep shapes while
    ''' this tree is shown.
    ''' </summary>
    Private Sub TreePartsShowing(ByVal sender As Object) Handles treePartProp.ShowingTree

        'no part
        Me.chkAsIs.Enabled = False
        Me.chkToBe.Enabled = False
        Me.chkDelta.Enabled = False
        Me.chkFixture.Enabled = False

        'no tool
        Me.chkTool.Enabled = False

        'show annotations
        Me.ctlView.SetDisplayMode(DISPLAYMODE_VIEW)

        'hide all parts
        HideAllWorkpieces()

    End Sub

    Private Sub TreePartsSelectCategory(ByVal sender As Object) Handles treePartProp.SelectCategory

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(0)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreePartsSelectPart(ByVal sender As Object, ByVal id As Long) Handles treePartProp.SelectPart

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(id)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(0)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreePartsSelectTolerance(ByVal sender As Object, ByVal id As Long) Handles treePartProp.SelectTolerance

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(Me.treePartProp.SelectedTolerance)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreePartsSelectDatum(ByVal sender As Object, ByVal id As Long) Handles treePartProp.SelectDatum

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForDatum(id)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreePartsSelectDatumTarget(ByVal sender As Object, ByVal id As Long) Handles treePartProp.SelectDatumTarget

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForDatum(id)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreePartsSelectTool(ByVal sender As Object, ByVal id As Long) Handles treePartProp.SelectTool

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForToolAndTolerance(id, Me.treePartProp.SelectedTolerance)
        Me.RefreshFaceForToleranceAndTool(Me.treePartProp.SelectedTolerance, id)

        Me.DoDefaultCursor()
        RaiseEvent SelectedTool(Me, id)

    End Sub

    Private Sub TreePartsSelectNone(ByVal sender As Object) Handles treePartProp.SelectNone

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.ShowOnlyPart(Me.treePartProp.SelectedWorkpiece(Nothing))
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(0)

        Me.DoDefaultCursor()
        RaiseEvent SelectedExec(Me, 0)

    End Sub

    Private Sub TreeToolSelectNone(ByVal sender As Object) Handles treeToolProp.SelectOther, treeToolProp.SelectNone

        If Me.DesignMode Then Exit Sub

        Me.RefreshWorkpiecesForExec(0)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(0)

        RaiseEvent SelectedTool(Me, Me.treeToolProp.SelectedTool)

    End Sub

    Private Sub TreeToolSelectCategory(ByVal sender As Object) Handles treeToolProp.SelectCategory

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForExec(0)

        ' The "dependent-ws" category shows every toolpath of the tool; any other category colors
        ' the tool's faces by status with no toolpaths.
        If Me.treeToolProp.SelectedNode.Name = "dependent-ws" Then
            Me.ShowToolpathsForTool(Me.treeToolProp.SelectedTool)
            Me.RefreshFaceForTool(Me.treeToolProp.SelectedTool)
        Else
            Me.ShowToolpathsForExec(0)
            Me.ClearFaceForTool(Me.treeToolProp.SelectedTool)
        End If

        RaiseEvent SelectedTool(Me, Me.treeToolProp.SelectedTool)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeToolSelectExec(ByVal sender As Object, ByVal id As Long) Handles treeToolProp.SelectExec

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForExec(0)
        Me.ShowToolpathsForExec(id)
        Me.RefreshFaceForExec(id)

        RaiseEvent SelectedExec(Me, id)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeToolSelectTolerance(ByVal sender As Object, ByVal id As Long) Handles treeToolProp.SelectTolerance

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForExec(0)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForToleranceAndTool(id, Me.treeToolProp.SelectedTool)

        RaiseEvent SelectedTool(Me, Me.treeToolProp.SelectedTool)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeFeatureSelectNone(ByVal sender As Object) Handles treeFeatureProp.SelectNone

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForFeature(0)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForFeature(0)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeFeatureSelectFeature(ByVal sender As Object, ByVal id As Long) Handles treeFeatureProp.SelectFeature

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForFeature(id)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForFeature(id)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeFeatureSelectCategory(ByVal sender As Object) Handles treeFeatureProp.SelectCategory

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForFeature(Me.treeFeatureProp.SelectedFeature)
        Me.ShowToolpathsForExec(0)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeFeatureSelectWorkingstep(ByVal sender As Object, ByVal id As Long) Handles treeFeatureProp.SelectExec

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForExec(id)
        Me.ShowToolpathsForExec(id)
        Me.RefreshFaceForExec(id)

        RaiseEvent SelectedExec(Me, id)
        Me.DoDefaultCursor()

    End Sub

    Private Sub TreeFeatureSelectTolerance(ByVal sender As Object, ByVal id As Long) Handles treeFeatureProp.SelectTolerance

        If Me.DesignMode Then Exit Sub
        Me.DoWaitCursor()

        Me.RefreshWorkpiecesForFeature(Me.treeFeatureProp.SelectedFeature)
        Me.ShowToolpathsForExec(0)
        Me.RefreshFaceForTolerance(id)

        RaiseEvent SelectedExec(Me, 0)
        Me.DoDefaultCursor()

    End Sub

#End Region

#Region "================================================== SIMULATION =================================================="

    ''' <summary>
    ''' enable/disable run controls as data is loaded and reset
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshRunControls()

        If oStp.HasData Then
            ' Run

            Me.cmd_play.Enabled = True

            ' The recording icons are used only when recording to a file rather than live.
            If ScreenCap.Recording And Not ScreenCap.Live Then

                Me.cmd_play.Image = IIf(Me.bRun, My.Resources.button_stop_record, My.Resources.button_go_record)

            Else

                Me.cmd_play.Image = IIf(Me.bRun, My.Resources.button_stop, My.Resources.button_go)

            End If

            ' Rewind
            Me.cmd_rev.Enabled = True
            Me.cmd_rev.Image = My.Resources.button_rev
            ' Forward
            Me.cmd_fwd.Enabled = True
            Me.cmd_fwd.Image = My.Resources.button_fwd

        Else

            ' Run
            Me.cmd_play.Enabled = False
            Me.cmd_play.Image = My.Resources.button_go_disable
            ' Rewind
            Me.cmd_rev.Enabled = False
            Me.cmd_rev.Image = My.Resources.button_rev_disable
            ' Forward
            Me.cmd_fwd.Enabled = False
            Me.cmd_fwd.Image = My.Resources.button_fwd_disable
        End If

    End Sub

    ''' <summary>
    ''' starts or stops animating through toolpath
    ''' </summary>
    ''' <param name="yn"></param>
    ''' <remarks></remarks>
    Public Sub DoMoveSim(ByVal yn As Boolean)

        ' The flag and the timer are changed together so MoveSimRunning always matches whether
        ' ticks are arriving.
        Me.bRun = yn
        Me.timeMoveSim.Enabled = yn

        RefreshRunControls()

    End Sub

    ''' <summary>
    ''' returns if currently running and animating through toolpath
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoveSimRunning() As Boolean
        MoveSimRunning = Me.bRun
    End Function

    ''' <summary>
    ''' toggle on/off animate mode
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_play.Click
        Me.DoMoveSim(Not Me.bRun)
    End Sub

    ''' <summary>
    ''' click while paused to simulate one tool segment
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_fwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_fwd.Click
        Me.MoveSimFwd()
    End Sub

    ''' <summary>
    ''' click while paused to simulate back a tool segment
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_rev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_rev.Click
        Me.MoveSimBkwd()
    End Sub

    ''' <summary>
    ''' advance one tool move
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveSimFwd()

        ' Do not perform operation if no more geometry
        On Error Resume Next

        ' After a workplan preview the first step enters its first workingstep before any tool
        ' move, so the move happens inside that workingstep.
        If Me.bWorkplanPreview Then
            Me.treeWorkplans.NextWorkingstep()
            Me.bWorkplanPreview = False
        End If

        ' OrElse means the tree advances to the next workingstep only when the tool cannot move
        ' further in the current one.
        If Me.ctlView.MoveToolFwd <> 0 OrElse Me.treeWorkplans.NextWorkingstep() Then
            RaiseEvent PositionChanged(Me)
        End If

    End Sub


    ''' <summary>
    ''' retreat one tool move
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveSimBkwd()

        ' Do not perform operation if no more geometry

        On Error Resume Next

        ' Same rule backwards: the previous workingstep is opened only when the tool cannot move
        ' back any further.
        If Me.ctlView.MoveToolRev <> 0 OrElse Me.treeWorkplans.PrevWorkingstep() Then
            RaiseEvent PositionChanged(Me)
        End If

    End Sub

    ''' <summary>
    ''' adjust timer for next event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub timeMoveSim_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeMoveSim.Tick

        If Me.bWorkplanPreview Then
            Me.treeWorkplans.NextWorkingstep()
            Me.bWorkplanPreview = False
        End If

        ' Extra tool moves per tick, five per slider step above the midpoint: with the TrackBar
        ' default Maximum of 10 the midpoint is CInt(5); Value 10 gives (10 - 5) * 5 = 25 extra
        ' moves, and Value 5 or less gives none.
        Dim nUntil As Integer = (Me.slideSpeed.Value - CInt(Me.slideSpeed.Maximum * OverDrivePoint)) * OverDriveMultiplier
        Dim bUpdate As Boolean

        ' Do not perform operation if no more geometry
        bUpdate = Me.ctlView.MoveToolFwd <> 0
        ' One frame is recorded per tick, not per move, so the extra overdrive moves below are not
        ' recorded.
        ScreenCap.RecordFrame()

        ' The extra moves stop early as soon as the current toolpath has no more geometry.
        While bUpdate And nUntil > 0
            bUpdate = Me.ctlView.MoveToolFwd <> 0
            nUntil = nUntil - 1
        End While

        ' Do not perform operation if no more geometry
        If bUpdate OrElse Me.treeWorkplans.NextWorkingstep Then
            RaiseEvent PositionChanged(Me)

        Else

            ' Stopping here with no move left and no next workingstep ends playback and restores
            ' the play button.
            Me.DoMoveSim(False)

        End If

    End Sub

    Public Sub MoveSimSpeedReset()

        ' The Double result is rounded to the same midpoint that CInt gives in SimSpeed_Scroll and
        ' timeMoveSim_Tick, so a reset lands at 1 ms with no extra moves.
        Me.slideSpeed.Value = Me.slideSpeed.Maximum * OverDrivePoint
        SimSpeed_Scroll(Me.slideSpeed, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' update timer based on user input
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SimSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slideSpeed.Scroll

        ' Above the midpoint the timer runs at its 1 ms floor, and speed comes only from the extra
        ' moves counted in timeMoveSim_Tick.
        If Me.slideSpeed.Value > CInt(Me.slideSpeed.Maximum * OverDrivePoint) Then
            Me.timeMoveSim.Interval = 1
        Else
            ' At or below the midpoint the tick interval grows by 50 ms per step: with Maximum 10,
            ' Value 0 gives (5 - 0) * 50 + 1 = 251 ms and Value 5 gives 1 ms, so both halves of
            ' the slider meet at 1 ms.
            Me.timeMoveSim.Interval = (CInt(Me.slideSpeed.Maximum * OverDrivePoint) - Me.slideSpeed.Value) * 50 + 1
        End If

        UserSettings.SaveDword("Settings", "Simulation Speed", Me.slideSpeed.Value)

    End Sub

#End Region

#Region "================================================== VIEW TOOLPATH =================================================="
    ''' <summary>
    ''' show a specific toolpath or workplan in the view
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowToolpathsForExec(ByVal id As Long)

        Me.Cursor = Cursors.WaitCursor

        ' Id 0 clears the tool, the lists and the active workingstep; the lists fall back to
        ' whole-workpiece content.
        If id = 0 Then

            Me.ctlView.HideToolpaths()
            Me.ctlView.SetActiveWorkingStep(0)
            RaiseEvent PositionUnknown(Me)

            Me.bWorkplanPreview = False

            Me.lstTools.ResetItems()
            Me.lstFeats.ResetItems()
            Me.lstProbe.ShowWorkpiece()
            Me.lstTols.ResetItems()

        ElseIf Me.oStp.oFind.IsWorkingstep(id) Then

            ' A single workingstep is entered directly, so no preview step is pending.
            Me.bWorkplanPreview = False

            Me.ctlView.HideToolpaths()
            Me.ctlView.DisplayToolpath(id)
            Me.ctlView.SetActiveWorkingStep(id)
            RaiseEvent PositionChanged(Me)

            Me.lstTools.ShowWorkingstep(CInt(id))
            Me.lstFeats.ShowWorkingstep(CInt(id))
            Me.lstProbe.ShowWorkingstep(CInt(id))

            If Me.oStp.HasTols Then
                Me.lstTols.ShowWorkingstep(CInt(id))
            Else
                Me.lstTols.ResetItems()
            End If

        ElseIf Me.oStp.oFind.IsProgramStructure(id) Then

            Me.ctlView.HideToolpaths()
            RaiseEvent PositionUnknown(Me)

            Dim nFirstToolpath As Integer
            nFirstToolpath = Me.DisplayWorkplan(id)

            ' A non-zero first toolpath makes it the active workingstep, and the preview flag
            ' makes the next play or forward step enter it before moving.
            If nFirstToolpath Then
                Me.ctlView.SetActiveWorkingStep(nFirstToolpath)
                Me.bWorkplanPreview = True
            Else
                Me.ctlView.SetActiveWorkingStep(0)
                Me.bWorkplanPreview = False
            End If

            Me.lstTools.ShowWorkplan(CInt(id))
            Me.lstFeats.ShowWorkplan(CInt(id))
            Me.lstProbe.ShowWorkplan(CInt(id))

            If Me.oStp.HasTols Then
                Me.lstTols.ShowWorkplan(CInt(id))
            Else
                Me.lstTols.ResetItems()
            End If

        Else

            Me.ctlView.HideToolpaths()
            Me.ctlView.SetActiveWorkingStep(0)
            RaiseEvent PositionUnknown(Me)

            Me.bWorkplanPreview = False

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' show the first valid workingstep geometry in a workplan
    ''' </summary>
    ''' <param name="wpid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DisplayWorkplan(ByVal wpid As Integer) As Integer

        Dim i As Integer
        Dim n As Integer
        Dim m As Integer

        ' fEnabled is True when the workplan's own export flag is zero, and then every child is
        ' drawn; when the flag is non-zero only children whose own flag is non-zero are drawn.
        Dim fEnabled As Boolean = (Not Me.oStp.oApt.GetCNCexportExecIsEnabled(wpid) <> 0)

        DisplayWorkplan = 0

        For i = 0 To Me.oStp.oFind.GetNestedExecutableCount(wpid) - 1
            n = Me.oStp.oFind.GetNestedExecutableNext(wpid, i)

            If fEnabled OrElse Me.oStp.oApt.GetCNCexportExecIsEnabled(n) <> 0 Then
                If Me.oStp.oFind.IsWorkingstep(n) <> 0 Then
                    ' show NC graphics
                    Me.ctlView.DisplayToolpath(n)
                    ' The result is 0 when no drawable workingstep exists anywhere under the
                    ' workplan.
                    If DisplayWorkplan = 0 Then
                        DisplayWorkplan = n
                    End If
                ElseIf Me.oStp.oFind.IsProgramStructure(n) <> 0 Then
                    ' Nested workplans are always drawn in full, but only the first workingstep
                    ' found, depth first in execution order, is kept as the result.
                    m = DisplayWorkplan(n)
                    If DisplayWorkplan = 0 Then
                        DisplayWorkplan = m
                    End If
                End If
            End If

        Next i

    End Function

    ''' <summary>
    ''' zoom to toolpath geometry for a specific tool
    ''' </summary>
    ''' <param name="tool_id"></param>
    ''' <remarks></remarks>
    Private Sub ShowToolpathsForTool(ByVal tool_id As Long)

        Me.ctlView.HideToolpaths()
        Me.ctlView.SetActiveWorkingStep(0)
        RaiseEvent PositionUnknown(Me)

        Me.lstTools.ResetItems()
        Me.lstFeats.ResetItems()
        Me.lstProbe.ShowWorkpiece()
        Me.lstTols.ResetItems()

        Dim i As Integer
        Dim j As Integer
        Dim max_ws As Integer = 0
        For i = 0 To Me.oStp.oTol.NavigateToolToWorkingstepCount(tool_id) - 1
            j = Me.oStp.oTol.NavigateToolToWorkingstepNext(tool_id, i)
            Me.ctlView.DisplayToolpath(j)
            ' max_ws only records whether a workingstep was activated; the first one listed for
            ' the tool becomes active, not the largest id.
            If max_ws = 0 Then
                Me.ctlView.SetActiveWorkingStep(j)
                max_ws = j
            End If
        Next

    End Sub

    ''' <summary>
    ''' zoom to toolpath geometry for a specific tool that has a specific tolerance
    ''' </summary>
    ''' <param name="tool_id"></param>
    ''' <param name="gdt_id"></param>
    ''' <remarks></remarks>
    Private Sub ShowToolpathsForToolAndTolerance(ByVal tool_id As Long, ByVal gdt_id As Long)

        Me.ctlView.HideToolpaths()
        Me.ctlView.SetActiveWorkingStep(0)
        RaiseEvent PositionUnknown(Me)

        Me.lstTools.ResetItems()
        Me.lstFeats.ResetItems()
        Me.lstProbe.ShowWorkpiece()
        Me.lstTols.ResetItems()

        Dim i As Integer
        Dim j As Integer
        Dim max_ws As Integer = 0
        For i = 0 To Me.oStp.oTol.NavigateToleranceAndToolToWorkingstepCount(gdt_id, tool_id) - 1
            j = Me.oStp.oTol.NavigateToleranceAndToolToWorkingstepNext(gdt_id, tool_id, i)
            Me.ctlView.DisplayToolpath(j)
            If max_ws = 0 Then
                Me.ctlView.SetActiveWorkingStep(j)
                max_ws = j
            End If
        Next

    End Sub

#End Region

#Region "================================================== SELECT TECHNOLOGY =================================================="

    Public Sub HighlightTechnology(ByVal tech_id As Long)

        Me.treeWorkplans.HighlightTechnology(tech_id)

    End Sub
#End Region

#Region "================================================== VIEW FACES =================================================="

    ''' <summary>
    ''' update WS geometry that has been checked to be displayed
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshFaceColors()

        Me.RefreshFaceForExec(Me.treeWorkplans.SelectedExec)

    End Sub
    ''' <summary>
    ''' update workingstep geometry
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForExec(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        ' Set only while RefreshDatumCheckboxes changes the datum boxes.
        If Me.bSuppressFaceUpdate Then Exit Sub

        ' Faces are reset before the id check, so selecting nothing still clears earlier
        ' highlights.
        Me.ResetWorkpieceFaces()

        If nID <> 0 Then

            ' NC functions have no faces; the reset above is the whole result.
            If Me.oStp.oFind.IsNcFunction(nID) <> 0 Then Exit Sub

            Dim i As Integer
            Dim n As Integer

            For i = 0 To Me.oStp.oFind.GetFeatureFaceCount(nID) - 1
                n = Me.oStp.oFind.GetFeatureFaceNext(nID, i)
                Me.ctlView.ColorInstance(n, COLOR_WS_FACE)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' highlight faces that satisfy tolerance
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForTolerance(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        ' Reset all colors to default
        Me.ResetWorkpieceFaces()

        If nID <> 0 Then
            ' color only the faces from the tolerance
            Dim i As Integer
            Dim n As Integer
            For i = 0 To Me.oStp.oTol.GetToleranceFaceCount(nID) - 1
                n = Me.oStp.oTol.GetToleranceFaceNext(nID, i)
                SetFaceColorByStatus(n, Me.oStp.oTol.GetFaceStatusTolerance(n, nID))
            Next i

        Else
            Dim i As Integer
            Dim nF As Integer
            Dim strStatus As String
            ' With no tolerance selected, every face that has a status is colored by it.
            For i = 0 To Me.oStp.oTol.GetFaceStatusCount - 1
                strStatus = Me.oStp.oTol.GetFaceStatusNext(i, nF)
                SetFaceColorByStatus(nF, strStatus)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' color faces that satisfy tolerance
    ''' </summary>
    ''' <param name="gdt_id"></param>
    ''' <param name="tool_id"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForToleranceAndTool(ByVal gdt_id As Integer, ByVal tool_id As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        ' Reset all colors to default
        Me.ResetWorkpieceFaces()

        ' color only the faces from the tolerance
        Dim i As Integer
        Dim n As Integer
        For i = 0 To Me.oStp.oTol.GetToleranceAndToolFaceCount(gdt_id, tool_id) - 1
            n = Me.oStp.oTol.GetToleranceAndToolFaceNext(gdt_id, tool_id, i)
            SetFaceColorByStatus(n, Me.oStp.oTol.GetFaceStatusTolerance(n, gdt_id))
        Next i

    End Sub

    ''' <summary>
    ''' on user selection of datum on part, reset face colors
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForDatum(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        Me.ResetWorkpieceFaces()

    End Sub

    ''' <summary>
    ''' color workingstep geometry's related face
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForFeature(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        Me.ResetWorkpieceFaces()

        If nID <> 0 Then

            Dim i As Integer
            Dim n As Integer

            For i = 0 To Me.oStp.oFind.GetFeatureFaceCount(nID) - 1
                n = Me.oStp.oFind.GetFeatureFaceNext(nID, i)
                Me.ctlView.ColorInstance(n, COLOR_WS_FACE)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' get all faces that can be done with a tool
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub RefreshFaceForTool(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        Me.ResetWorkpieceFaces()

        Dim i As Integer
        Dim n As Integer

        For i = 0 To Me.oStp.oTol.NavigateToolToFaceCount(nID) - 1
            n = Me.oStp.oTol.NavigateToolToFaceNext(nID, i)
            Me.ctlView.ColorInstance(n, COLOR_WS_FACE)
        Next i

    End Sub

    ''' <summary>
    ''' color faces of a tool by their status
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <remarks></remarks>
    Public Sub ClearFaceForTool(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub
        If Me.bSuppressFaceUpdate Then Exit Sub

        Me.ResetWorkpieceFaces()

        Dim i As Integer
        Dim n As Integer

        For i = 0 To Me.oStp.oTol.NavigateToolToFaceCount(nID) - 1
            n = Me.oStp.oTol.NavigateToolToFaceNext(nID, i)
            SetFaceColorByStatus(n, Me.oStp.oTol.GetFaceStatusTool(n, nID))
        Next i

    End Sub

    ''' <summary>
    ''' reset face and underlying objects back to default color
    ''' </summary>
    ''' <param name="face_id"></param>
    ''' <remarks></remarks>
    Private Sub ClearFaceColor(ByRef face_id As Integer)

        ' Color the default
        If face_id Then
            Me.ctlView.DefaultColor(face_id, 0)
        End If

    End Sub


    ''' <summary>
    ''' reset provided workpiece and underlying objects back to default color
    ''' </summary>
    ''' <param name="wpid"></param>
    ''' <remarks></remarks>
    Private Sub ClearWorkpieceColor(ByRef wpid As Integer)

        If wpid = 0 Then Exit Sub

        Dim i As Integer
        For i = 0 To Me.oStp.oApt.GetWorkpieceShapeCount(wpid) - 1
            Me.ctlView.DefaultColor(Me.oStp.oApt.GetWorkpieceShapeNext(wpid, i), 1)
        Next i

    End Sub

    ''' <summary>
    ''' Supply color to the current face
    ''' </summary>
    ''' <param name="face_id"></param>
    ''' <param name="stat"></param>
    ''' <remarks></remarks>
    Private Sub SetFaceColorByStatus(ByVal face_id As Integer, ByVal stat As String)

        ' Option Compare Text makes these string cases case-insensitive, so "Datum A" matches
        ' "datum a". A status not listed leaves the face as ResetWorkpieceFaces left it.
        Select Case stat

            Case "none"
                ' Do Nothing

            Case "datum a"

                If Me.chkDatumA.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_A)

            Case "datum b"

                If Me.chkDatumB.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_B)

            Case "datum c"

                If Me.chkDatumC.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_C)

            Case "datum d"

                If Me.chkDatumD.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_D)

            Case "datum e"

                If Me.chkDatumE.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_E)

            Case "datum f"

                If Me.chkDatumF.CheckState = CheckState.Checked Then Me.ctlView.ColorInstance(face_id, COLOR_DATUM_F)

            Case "tolerance unknown"

                Me.ctlView.ColorInstance(face_id, COLOR_TOL_UNKNOWN)

            Case "tolerance green"

                Me.ctlView.ColorInstance(face_id, COLOR_TOL_GOOD)

            Case "tolerance yellow"

                Me.ctlView.ColorInstance(face_id, COLOR_TOL_MIXED)

            Case "tolerance red"

                Me.ctlView.ColorInstance(face_id, COLOR_TOL_BAD)

        End Select

    End Sub

    ''' <summary>
    ''' color/restore the datum face
    ''' </summary>
    ''' <param name="nID"></param>
    ''' <param name="nColor"></param>
    ''' <param name="yn"></param>
    ''' <remarks></remarks>
    Private Sub DisplayDatum(ByVal nID As Integer, ByVal nColor As Integer, ByVal yn As Boolean)

        If nID = 0 Then Exit Sub

        Dim i As Integer
        Dim j As Integer

        Select Case Me.oStp.oTol.GetDatumType(nID)

            ' Feature-defined datums have real faces, which are colored or returned to their
            ' default color one by one.
            Case "DATUM_DEFINED_BY_FEATURE"

                If yn Then
                    For i = 0 To Me.oStp.oTol.GetDatumFaceCount(nID) - 1
                        Me.ctlView.ColorInstance(Me.oStp.oTol.GetDatumFaceNext(nID, i), nColor)
                    Next i
                Else
                    For j = 0 To Me.oStp.oTol.GetDatumFaceCount(nID) - 1
                        Me.ctlView.DefaultColor(Me.oStp.oTol.GetDatumFaceNext(nID, j), 0)
                    Next j
                End If

            ' Target-defined datums exist in the view only as the points added by
            ' LoadExtraGeometry, so they are colored and shown or hidden as one instance keyed by
            ' the datum id.
            Case "DATUM_DEFINED_BY_TARGETS"

                If yn Then

                    Me.ctlView.ColorInstance(nID, nColor)

                Else

                    Me.ctlView.DefaultColor(nID, 0)

                End If

                Me.ctlView.DisplayInstance(nID, yn)

            Case Else
                'do nothing

        End Select


    End Sub

    ''' <summary>
    ''' color prv workpiece's datum geometry
    ''' </summary>
    ''' <param name="wpid"></param>
    ''' <remarks></remarks>
    Private Sub SetWorkpieceDatumColors(ByVal wpid As Integer)

        If wpid = 0 Then Exit Sub
        If Me.oStp.oTol.GetWorkpieceDatumCount(wpid) = 0 Then Exit Sub

        Dim i As Integer

        Dim nColor As Integer
        Dim chkDatum As CheckBox
        Dim fVis As Boolean
        Dim strlabel As String
        Dim dtum As Integer

        For i = 0 To Me.oStp.oTol.GetWorkpieceDatumCount(wpid) - 1

            dtum = Me.oStp.oTol.GetWorkpieceDatumNext(wpid, i)
            ' Labels other than A to F fall back to the D color and have no checkbox, so they are
            ' always drawn.
            nColor = COLOR_DATUM_D

            strlabel = Me.oStp.oTol.GetDatumLabel(dtum)
            chkDatum = Nothing

            Select Case strlabel.ToUpperInvariant

                Case "A"
                    nColor = COLOR_DATUM_A
                    chkDatum = Me.chkDatumA

                Case "B"
                    nColor = COLOR_DATUM_B
                    chkDatum = Me.chkDatumB

                Case "C"
                    nColor = COLOR_DATUM_C
                    chkDatum = Me.chkDatumC

                Case "D"
                    nColor = COLOR_DATUM_D
                    chkDatum = Me.chkDatumD

                Case "E"

                    nColor = COLOR_DATUM_E
                    chkDatum = Me.chkDatumE

                Case "F"
                    nColor = COLOR_DATUM_F
                    chkDatum = Me.chkDatumF

            End Select

            fVis = True

            If Not chkDatum Is Nothing Then

                fVis = chkDatum.CheckState = CheckState.Checked

                ' Only boxes for labels that a displayed workpiece actually carries are made
                ' visible again after ResetWorkpieceFaces hides all six.
                If Not chkDatum.Visible Then chkDatum.Visible = True

            End If

            Me.DisplayDatum(dtum, nColor, fVis)

        Next i

    End Sub

    ''' <summary>
    '''resets the current workpieces to their default color
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResetWorkpieceFaces()

        ' Hide all defined datums
        Me.chkDatumA.Visible = False
        Me.chkDatumB.Visible = False
        Me.chkDatumC.Visible = False
        Me.chkDatumD.Visible = False
        Me.chkDatumE.Visible = False
        Me.chkDatumF.Visible = False

        ' For an Integer, comparing with Nothing is comparing with 0, the value used here for "no
        ' shape shown".
        If Not Me.nWP_asis = Nothing Then
            Me.ClearWorkpieceColor(Me.nWP_asis)
            Me.SetWorkpieceDatumColors(Me.nWP_asis)
        End If

        If Not Me.nWP_tobe = Nothing Then
            Me.ClearWorkpieceColor(Me.nWP_tobe)
            Me.SetWorkpieceDatumColors(Me.nWP_tobe)
        End If

        If Not Me.nWP_other = Nothing Then
            Me.ClearWorkpieceColor(Me.nWP_other)
            Me.SetWorkpieceDatumColors(Me.nWP_other)
        End If

    End Sub


    Private Sub RefreshPartCheckboxes()

        Me.chkTool.Enabled = Me.HasData

    End Sub

#End Region

#Region "================================================== VIEW GEOMETRY =================================================="

    ''' <summary>
    ''' show or hide geometry, attempting to make it seethrough if applicable
    ''' </summary>
    ''' <param name="nWP"></param>
    ''' <param name="bShow"></param>
    ''' <param name="bTrans"></param>
    ''' <remarks></remarks>
    Private Sub DisplayWorkpiece(ByVal nWP As Integer, ByVal bShow As Boolean, ByVal bTrans As Boolean)

        If nWP = Nothing Then Exit Sub
        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.ctlView.DisplayInstance(nWP, bShow)
        Me.ctlView.DisplayTransparent(nWP, bTrans)

    End Sub

    ''' <summary>
    ''' show or hide model annotation graphics based on user request
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshAnnotationDisplay()

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.ctlView.DisplayAllAnnotations(Me.chkAnnotations.Checked)

    End Sub


    Private Sub RefreshWorkpiecesForExec(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        ' Zero selects the main workplan, so the project level still shows the main workplan's
        ' shapes.
        If nID = 0 Then nID = Me.oStp.oFind.GetMainWorkplan

        ' Shapes from the previous call are hidden before the handles are replaced; a handle left
        ' over here would stay on screen with no way to hide it later.
        If Not Me.nWP_asis = Nothing Then Me.ctlView.DisplayInstance(Me.nWP_asis, 0)
        If Not Me.nWP_tobe = Nothing Then Me.ctlView.DisplayInstance(Me.nWP_tobe, 0)
        If Not Me.nWP_delta = Nothing Then Me.ctlView.DisplayInstance(Me.nWP_delta, 0)
        If Not Me.nWP_fixture = Nothing Then Me.ctlView.DisplayInstance(Me.nWP_fixture, 0)

        Me.nWP_asis = Nothing
        Me.nWP_tobe = Nothing
        Me.nWP_delta = Nothing
        Me.nWP_fixture = Nothing

        ' If we want to see the As-Is Workpiece and it exists
        If Me.chkAsIs.Enabled AndAlso Me.chkAsIs.Checked Then
            ' Both Enabled and Checked must hold, so while the part tree has these boxes disabled
            ' no workingstep shape is loaded, whatever the check state.
            Me.nWP_asis = Me.oStp.oFind.GetExecutableWorkpieceAsIs(nID)
        End If

        ' If we want to see the To-Be Workpiece and it exists
        If Me.chkToBe.Enabled AndAlso Me.chkToBe.Checked Then
            Me.nWP_tobe = Me.oStp.oFind.GetExecutableWorkpieceToBe(nID)
        End If

        ' If we want to see the Delta Workpiece and it exists
        If Me.chkDelta.Enabled AndAlso Me.chkDelta.Checked Then
            Me.nWP_delta = Me.oStp.oFind.GetExecutableWorkpieceRemoval(nID)
        End If

        ' If we want to see the Fixture and it exists
        If Me.chkFixture.Enabled AndAlso Me.chkFixture.Checked Then
            Me.nWP_fixture = Me.oStp.oFind.GetExecutableWorkpieceFixture(nID)
        End If

        ' As-is and delta shapes are drawn transparent only when the to-be shape is also shown, so
        ' the finished part stays visible inside them; alone, they are drawn opaque.
        Dim bHasAsIs As Boolean = (Me.nWP_asis <> Nothing) And (Me.nWP_tobe <> Nothing)
        Dim bHasDelta As Boolean = (Me.nWP_delta <> Nothing) And (Me.nWP_tobe <> Nothing)

        ' all geometry shapes in the workplan must be shown
        If Not Me.nWP_asis = Nothing Then
            Me.ctlView.DisplayInstance(Me.nWP_asis, 1)
            Me.ctlView.DisplayTransparent(Me.nWP_asis, bHasAsIs)
        End If

        If Not Me.nWP_tobe = Nothing Then
            Me.ctlView.DisplayInstance(Me.nWP_tobe, 1)
            ' The to-be shape is always opaque, since it is the one the others are made
            ' see-through for.
            Me.ctlView.DisplayTransparent(Me.nWP_tobe, 0)
        End If

        If Not Me.nWP_delta = Nothing Then
            Me.ctlView.DisplayInstance(Me.nWP_delta, 1)
            Me.ctlView.DisplayTransparent(Me.nWP_delta, bHasDelta)
        End If

        If Not Me.nWP_fixture = Nothing Then
            Me.ctlView.DisplayInstance(Me.nWP_fixture, 1)
        End If


    End Sub

    Private Sub RefreshWorkpiecesForFeature(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.HideAllWorkpieces()

        If nID = 0 Then Exit Sub

        If Me.oStp.oTol.NavigateFeatureToWorkingstepCount(nID) > 0 Then

            Dim nWS As Integer
            nWS = Me.oStp.oTol.NavigateFeatureToWorkingstepNext(nID, 0)
            ' A feature shows the to-be shape of the first workingstep that machines it.
            Me.nWP_other = Me.oStp.oFind.GetExecutableWorkpieceToBe(nWS)

        End If

        If Not Me.nWP_other = Nothing Then

            Me.ctlView.DisplayInstance(Me.nWP_other, 1)
            Me.ctlView.DisplayTransparent(Me.nWP_other, 0)

        End If

    End Sub

    Private Sub RefreshWorkpiecesForTolerance(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.HideAllWorkpieces()

        If nID = 0 Then Exit Sub

        Me.nWP_other = Me.oStp.oTol.GetWorkpieceOfTolerance(nID)

        ' Show main part
        Me.ctlView.DisplayInstance(Me.nWP_other, 1)
        Me.ctlView.DisplayTransparent(Me.nWP_other, 0)

    End Sub

    Private Sub RefreshWorkpiecesForDatum(ByVal nID As Integer)

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.HideAllWorkpieces()

        If nID = 0 Then Exit Sub

        Me.nWP_other = Me.oStp.oTol.GetWorkpieceOfDatum(nID)

        ' Show main part
        Me.ctlView.DisplayInstance(Me.nWP_other, 1)
        Me.ctlView.DisplayTransparent(Me.nWP_other, 0)

    End Sub

    ''' <summary>
    ''' make all geometry invisible
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HideAllWorkpieces()

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        Me.ctlView.HideAllProducts()

        ' Set all handles to nothing
        Me.nWP_asis = Nothing
        Me.nWP_tobe = Nothing
        Me.nWP_delta = Nothing
        Me.nWP_fixture = Nothing
        Me.nWP_other = Nothing

    End Sub


    Private Sub ShowAllWorkpieces()

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        ' Shows every product regardless of the cached handles, which are left unchanged.
        Me.ctlView.ShowAll()
        Me.ctlView.DefaultTransparentAll()

    End Sub

    ''' <summary>
    ''' adjust geometry to match checkbox
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub DisplayWorkpieceChanged(ByVal ctl As System.Object, ByVal eventArgs As System.EventArgs) Handles chkToBe.CheckStateChanged, chkFixture.CheckStateChanged, chkAsIs.CheckStateChanged, chkDelta.CheckStateChanged

        ' All four shape boxes share this handler, and each change reloads all four shapes for the
        ' current executable.
        Me.RefreshWorkpiecesForExec(Me.CurrentlyViewingExec)

    End Sub

    ''' <summary>
    ''' adjust annotation display to match checkbox
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub chkAnnotation_Changed(ByVal ctl As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAnnotations.CheckStateChanged

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        ' The indeterminate state is ignored and leaves the display unchanged.
        If CType(ctl, CheckBox).CheckState = CheckState.Indeterminate Then Exit Sub

        RefreshAnnotationDisplay()

    End Sub

    ''' <summary>
    ''' show the tool shape or only its position to match checkbox
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub chkTool_Changed(ByVal ctl As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTool.CheckStateChanged

        If Me.oStp Is Nothing Then Exit Sub
        If Not Me.oStp.HasData Then Exit Sub

        If CType(ctl, CheckBox).CheckState = CheckState.Indeterminate Then Exit Sub

        ' Checked shows the tool geometry; unchecked shows only the tool position axes.
        Me.ctlView.SetToolMode(IIf(CType(ctl, CheckBox).CheckState = CheckState.Checked, TOOLMODE_GEOM, TOOLMODE_AXES))

    End Sub

#End Region

#Region "================================================== VIEW DATUMS =================================================="
    ''' <summary>
    ''' initialize datum checkboxes on load
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshDatumCheckboxes()

        If Me.oStp Is Nothing OrElse Not Me.oStp.HasData Then
            Me.chkDatumA.Visible = False
            Me.chkDatumB.Visible = False
            Me.chkDatumC.Visible = False
            Me.chkDatumD.Visible = False
            Me.chkDatumE.Visible = False
            Me.chkDatumF.Visible = False
        Else
            ' Otherwise, turn all datums on by default
            Me.bSuppressFaceUpdate = True
            ' Face updates are suppressed while all six boxes change, so their CheckStateChanged
            ' handlers do not recolor every face six times in a row. A box that was already
            ' checked raises no event at all.
            Me.chkDatumA.CheckState = CheckState.Checked
            Me.chkDatumB.CheckState = CheckState.Checked
            Me.chkDatumC.CheckState = CheckState.Checked
            Me.chkDatumD.CheckState = CheckState.Checked
            Me.chkDatumE.CheckState = CheckState.Checked
            Me.chkDatumF.CheckState = CheckState.Checked
            ' The flag must be cleared here; while it is set, every RefreshFaceFor* call returns
            ' without doing anything.
            Me.bSuppressFaceUpdate = False
        End If

    End Sub

    ''' <summary>
    ''' update coloring based on displayed datum checkboxes
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub chkDatum_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDatumA.CheckStateChanged, _
        chkDatumB.CheckStateChanged, chkDatumC.CheckStateChanged, chkDatumD.CheckStateChanged, _
        chkDatumE.CheckStateChanged, chkDatumF.CheckStateChanged

        ' Colors are rebuilt for the workplan tree's selected executable, whichever tree is
        ' showing.
        Me.RefreshFaceColors()

    End Sub

    ''' <summary>
    ''' track blinking status using timer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub timeBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeBlink.Tick

        blinkstate = Not blinkstate
        ' Faces in the queue alternate between white and gray on each tick.
        Dim nColor As Integer = IIf(blinkstate, &HFFFFFF, &H808080)

        Dim f As Integer

        For Each f In Me.blinkfaces
            Me.ctlView.ColorInstance(f, nColor)
        Next f

    End Sub

#End Region

#Region "================================================== VIEW CONTROL =================================================="
    ''' <summary>
    ''' Modify linear scale of the image
    ''' </summary>
    ''' <param name="dScale"></param>
    ''' <remarks></remarks>
    Public Sub Zoom(ByVal dScale As Double)

        ' The factor multiplies the current zoom: 2 doubles it and 0.5 halves it.
        Me.ctlView.zoom = Me.ctlView.zoom * dScale

    End Sub

    ''' <summary>
    ''' Fill view window with this STEP model
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ZoomAll()

        Me.ctlView.ZoomAll()

    End Sub

    ''' <summary>
    ''' Fill view window with the tool
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ZoomTool()

        Me.ctlView.CenterToolPosition()

    End Sub

    ''' <summary>
    ''' standard viewports
    ''' </summary>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Sub StandardView(ByVal name As String)

        Dim nSize As Double
        ' The current zoom is kept so changing direction does not change the scale.
        nSize = Me.ctlView.zoom

        Select Case name

            Case "ISO"
                Dim sqr2 As Double
                Dim sqr3 As Double
                Dim sqr6 As Double
                sqr2 = System.Math.Sqrt(2)
                sqr3 = System.Math.Sqrt(3)
                sqr6 = System.Math.Sqrt(6)
                ' Each group of three is a unit vector: (-0.707, -0.408, 0.577) has squared length
                ' 0.5 + 0.167 + 0.333 = 1, and the second group differs only in the sign of its
                ' first part.
                Me.ViewCtl.SetView(0, 0, 0, -sqr3 / sqr6, -1 / sqr6, sqr2 / sqr6, sqr3 / sqr6, -1 / sqr6, sqr2 / sqr6, nSize)

            Case "FRONT"
                Me.ViewCtl.SetView(0, 0, 0, 0, 0, 1, 1, 0, 0, nSize)

            Case "BACK"
                Me.ViewCtl.SetView(0, 0, 0, 0, 0, -1, -1, 0, 0, nSize)

            Case "RIGHT"
                Me.ViewCtl.SetView(0, 0, 0, -1, 0, 0, 0, 0, 1, nSize)

            Case "LEFT"
                Me.ViewCtl.SetView(0, 0, 0, 1, 0, 0, 0, 0, -1, nSize)

            Case "TOP"
                Me.ViewCtl.SetView(0, 0, 0, 1, 0, 0, 0, 1, 0, nSize)

            Case "BOTTOM"
                Me.ViewCtl.SetView(0, 0, 0, 1, 0, 0, 0, -1, 0, nSize)

        End Select

    End Sub

#End Region

#Region "================================================== VIEW SELECTION =================================================="
    Private Sub ctlView_NotifyMessage(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_NotifyMessageEvent) Handles ctlView.NotifyMessage

        DoStatus(e.msg)

    End Sub

    ''' <summary>
    ''' selection of face or edges
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlView_PickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent) Handles ctlView.PickFace

        ' Picking one kind of entity clears the other two, so the color menu item acts on exactly
        ' the last pick.
        Me.nLastFace = e.eid
        Me.nLastEdge = Nothing
        Me.nLastBody = Nothing

        If e.eid Then
            ' "0.0###" keeps at least one decimal and at most four: 2 shows as "2.0" and 1.23456
            ' as "1.2346".
            DoStatus("Selected Face #" & Me.nLastFace & " at (" & Format(e.x, "0.0###") & ", " & Format(e.y, "0.0###") & ", " & Format(e.z, "0.0###") & ")")
        Else
            DoStatus("")
        End If

        ' The position palette is left alone while the simulation runs.
        If Not Me.bRun Then
            If e.eid Then
                Main.PositionPalette.ShowFacePos(e.eid)
            Else
                Main.PositionPalette.ShowToolPos()
            End If
        End If

    End Sub

    ''' <summary>
    ''' selection of solid bodies
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlView_PickShape(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickShapeEvent) Handles ctlView.PickShape

        Me.nLastFace = Nothing
        Me.nLastEdge = Nothing
        Me.nLastBody = e.eid

        If e.eid Then
            DoStatus("Selected Shape #" & Me.nLastBody & " at (" & Format(e.x, "0.0###") & ", " & Format(e.y, "0.0###") & ", " & Format(e.z, "0.0###") & ")")
        Else
            DoStatus("")
        End If

    End Sub

    ''' <summary>
    ''' selection of edges
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlView_PickEdge(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickEdgeEvent) Handles ctlView.PickEdge

        Me.nLastFace = Nothing
        Me.nLastEdge = e.eid
        Me.nLastBody = Nothing

        If e.eid Then
            DoStatus("Selected Edge #" & Me.nLastEdge & " at (" & Format(e.x, "0.0###") & ", " & Format(e.y, "0.0###") & ", " & Format(e.z, "0.0###") & ")")
        Else
            DoStatus("")
        End If

    End Sub

#End Region

#Region "================================================== VIEW POPUP MENU =================================================="
    ''' <summary>
    ''' moved simulated tool
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlView_ToolMoved(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlView.ToolMoved

        RaiseEvent PositionChanged(Me)

    End Sub

    ''' <summary>
    ''' show the pop menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlView_RButtonDown(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_RButtonDownEvent) Handles ctlView.RButtonDown

        ' Check marks and the Color item are updated before the menu opens so they match the
        ' current mode and pick.
        UpdatePopViewMode()
        Me.pop_viewer.Show(Me.ctlView, e.x, e.y)

    End Sub

    ''' <summary>
    ''' pop menu's rotate button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Orbit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_orbit.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' pop menu's pan button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Pan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_pan.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_PAN
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' pop menu's pick shape button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PickShape_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_pickbody.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_PICK_SHAPE
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' pop menu's pick face button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PickFace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_pickface.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' pop menu's pick edge button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PickEdge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_pickedge.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_PICK_EDGE
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' pop menu's move tool button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MoveTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_picktool.Click

        Me.ViewMode = CtlSTEPNCExplore.VIEW_MOVE_TOOL
        Me.UpdatePopViewMode()

    End Sub

    ''' <summary>
    ''' setting menu's checkboxes to match current mouse mode
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdatePopViewMode()

        Dim nMode As Integer = ViewMode

        pop_hide.Enabled = True
        pop_transparent.Enabled = True
        ' Color is offered only after something has been picked.
        pop_color.Enabled = (Me.nLastBody <> 0) Or (Me.nLastFace <> 0) Or (Me.nLastEdge <> Nothing)

        pop_orbit.Checked = (nMode = CtlSTEPNCExplore.VIEW_ROTATE)
        pop_pan.Checked = (nMode = CtlSTEPNCExplore.VIEW_PAN)
        pop_pickbody.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_SHAPE)
        pop_pickface.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_FACE)
        pop_pickedge.Checked = (nMode = CtlSTEPNCExplore.VIEW_PICK_EDGE)
        pop_picktool.Checked = (nMode = CtlSTEPNCExplore.VIEW_MOVE_TOOL)

    End Sub

    ''' <summary>
    ''' show all geometry
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShowAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_show.Click

        Me.ShowAllWorkpieces()

    End Sub

    ''' <summary>
    ''' make selected body transparent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TransparentFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_transparent.Click

        Me.ctlView.TransparentSelected()

    End Sub

    ''' <summary>
    ''' hide the selected body
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HideFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_hide.Click

        Me.ctlView.HideSelected()


    End Sub

    ''' <summary>
    ''' change the color of a body
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ColorFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_color.Click

        Dim cDlg As New ColorDialog

        ' Cancelling the dialog keeps the current pick so the user can try again.
        If cDlg.ShowDialog <> DialogResult.OK Then Exit Sub

        If Me.nLastBody <> 0 Then
            Me.ctlView.ColorInstance(Me.nLastBody, cDlg.Color.ToArgb)
        End If

        If Me.nLastFace <> 0 Then
            Me.ctlView.ColorInstance(Me.nLastFace, cDlg.Color.ToArgb)
        End If

        If Me.nLastEdge <> Nothing Then
            Me.ctlView.ColorInstance(Me.nLastEdge, cDlg.Color.ToArgb)
        End If

        ' After coloring, the view selection and remembered picks are cleared, which disables the
        ' Color item until the next pick.
        Me.ctlView.ClearSelection()
        Me.nLastBody = Nothing
        Me.nLastEdge = Nothing
        Me.nLastFace = Nothing

    End Sub
#End Region

#Region "================================================== FORM LAYOUT && COORDINATION =================================================="
    ''' <summary>
    ''' only hide or show a form's tab so the layout doesn't have to be shifted
    ''' </summary>
    ''' <param name="pg"></param>
    ''' <param name="vis"></param>
    ''' <remarks></remarks>
    Private Sub SetTabVisible(ByRef pg As TabPage, Optional ByVal vis As Boolean = True)

        pg.Tag = vis

    End Sub

    ''' <summary>
    ''' adding and order the tabs based on their corresponding data availability
    ''' </summary>
    ''' <param name="pg"></param>
    ''' <param name="idx"></param>
    ''' <remarks></remarks>
    Private Sub AddTabIfAbsent(ByRef pg As TabPage, ByRef idx As Integer)

        ' A Tag that was never set converts to False, so a tab not marked by SetTabVisible is
        ' removed.
        If CType(pg.Tag, Boolean) Then
            If Not Me.tabsMain.TabPages.Contains(pg) Then
                Me.tabsMain.TabPages.Insert(idx, pg)
            End If
            ' The insert position advances only for visible tabs, so the next visible tab goes
            ' right after this one.
            idx += 1
        Else
            If Me.tabsMain.TabPages.Contains(pg) Then
                Me.tabsMain.TabPages.Remove(pg)
            End If
        End If

    End Sub

    ''' <summary>
    ''' main tab selection changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tabsMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabsMain.SelectedIndexChanged

        If Me.tabsMain.SelectedTab Is Nothing Then

        End If

    End Sub

    ''' <summary>
    ''' hide the workpieces that the newly selected tree does not use
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tabsProg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabsProg.SelectedIndexChanged

        ' Entering the part tree hides the workingstep shapes, which that tree does not manage;
        ' leaving it hides the single part it showed.
        If Me.tabsProg.SelectedTab Is Me.tabPartProp Then

            ' Hide all workingstep parts
            Me.ctlView.DisplayInstance(Me.nWP_asis, 0)
            Me.ctlView.DisplayInstance(Me.nWP_tobe, 0)
            Me.ctlView.DisplayInstance(Me.nWP_delta, 0)
            Me.ctlView.DisplayInstance(Me.nWP_fixture, 0)

            Me.nWP_asis = 0
            Me.nWP_tobe = 0
            Me.nWP_delta = 0
            Me.nWP_fixture = 0

        Else

            Me.ctlView.DisplayInstance(Me.nWP_other, 0)
            Me.nWP_other = 0

        End If

    End Sub

#End Region

#Region "================================================== FEATURE INFO =================================================="
    ''' <summary>
    ''' show the floating palette that has detailed info on feature
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstFeats_DblClickItem(ByVal Sender As Object, ByVal e As CtlFeatureList.DblClickItemEventArgs) Handles lstFeats.DblClickItem

        ' A double-click with no item under it does nothing.
        If e.nID = Nothing Then Exit Sub

        Dim f As New DlgFeatureInfo
        f.Initialize(Main.ctlExplore)
        f.ManageFeature(e.nID)
        ' The palette is modeless and owned by this control's form, so several can be open at
        ' once.
        f.Show(Me)

    End Sub

#End Region

#Region "================================================== MILLER =================================================="
    ''' <summary>
    ''' export the data into miller's code
    ''' </summary>
    ''' <param name="strStyle">extension of code to generate</param>
    ''' <remarks></remarks>
    Public Sub ExportCode(ByVal strStyle As String)

        Dim dlgMdb As New DlgExportCode
        dlgMdb.Initialize(Me.oStp)
        dlgMdb.CodeStyle(strStyle)

        dlgMdb.DoInitialSetup()

        ' The dialog opens only after the user picks an output file.
        If dlgMdb.GetFile() Then
            dlgMdb.ShowDialog(Me.FindForm)
        End If

        ' A reload follows only if the dialog flagged changes to the data area, including when it
        ' was never shown.
        If dlgMdb.bSyncChanges Then
            Me.oStp.NotifyCompleteReload(Me, True, True)
        End If

        ' Disposed here because the dialog is not used again after it closes.
        dlgMdb.Dispose()
        Me.Refresh()

    End Sub

#End Region

End Class

''' <summary>
''' The view's mouse modes under the names the dialogs use.
''' </summary>
Public Enum ViewModeEnum
    stpncex_VIEWMODE_Rotate = CtlSTEPNCExplore.VIEW_ROTATE
    stpncex_VIEWMODE_Pan = CtlSTEPNCExplore.VIEW_PAN
    stpncex_VIEWMODE_PickFace = CtlSTEPNCExplore.VIEW_PICK_FACE
End Enum

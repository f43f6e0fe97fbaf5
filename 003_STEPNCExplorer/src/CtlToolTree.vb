''' <summary>
''' Shows the tools of the loaded StpData as a tree, where each tool node holds its properties, its
''' workpiece shape, optional ISO 13399 attributes, and the tolerances and workingsteps tied to it.
''' Nodes are told apart by their Tag string (TOOL, TOLERANCE, WORKINGSTEP, CATEGORY, WORKPIECE or a
''' PROP- tag), and entity nodes are keyed "#" plus the entity id so that StpData change and delete
''' notifications can find them. Initialize must run first to hook the shared StpData. A reload or
''' text refresh asked for while the control is hidden is only flagged, and it runs when the control
''' becomes visible. Selection changes are turned into the Select… events, and values are edited in
''' place: BeginPropEdit starts a label edit and Tree_AfterLabelEdit writes the result back to
''' StpData.
''' </summary>
Public Class CtlToolTree

    Public ShowNCFuncs As Boolean

    ''' <summary>
    ''' Set by BeginPropEdit and read later in Tree_AfterLabelEdit, where it chooses between the
    ''' current and the nominal setter for diameter, length and radius. It outlives the edit, so
    ''' each edit must go through BeginPropEdit to set it first.
    ''' </summary>
    Private eEditType As EditType

    ''' <summary>
    ''' Fore colour for workingstep nodes whose CNC export is disabled. The system grey is only a
    ''' starting value: Initialize replaces it with a colour worked out from this control's own fore
    ''' and back colours.
    ''' </summary>
    Private DisabledColor As Color = SystemColors.GrayText

    ''' <summary>
    ''' CurrentValue edits start from the advice value and go to the SetToolCurrent… setters, while
    ''' NominalValue edits start from and go to the nominal value. Tags other than diameter, length
    ''' and radius ignore the choice.
    ''' </summary>
    Private Enum EditType
        CurrentValue
        NominalValue
    End Enum

    ' Occurs when a tolerance is selected.
    ' PARAM: nID - the index of the tolerance selected.
    Public Event SelectTolerance(ByVal sender As Object, ByVal id As Long)
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ' Occurs when an execute base data is selected.
    ' PARAM: nID - the index of the executable base data selected.
    Public Event SelectExec(ByVal sender As Object, ByVal id As Long)

    ' Occurs when a generic category is selected.
    Public Event SelectCategory(ByVal sender As Object)

    ' Occurs when nothing is selected in the tree.
    Public Event SelectNone(ByVal sender As Object)

    ' Occurs when something else is selected.
    Public Event SelectOther(ByVal sender As Object)

    ''' <summary>
    ''' Raised each time the control becomes visible, before any deferred reload or text refresh
    ''' runs, so listeners see it ahead of the selection events that follow.
    ''' </summary>
    Public Event ShowingTree(ByVal sender As Object)

    ''' <summary>
    ''' The shared model. Assigning it in Initialize attaches every Handles oStp.… handler below.
    ''' Each handler first ignores events whose sender is this control, so the control's own
    ''' notifications do not bounce back into it.
    ''' </summary>
    Private WithEvents oStp As StpData

    ''' <summary>
    ''' True only while Reload is rebuilding the tree. NotifySelected checks it so that the
    ''' selection churn caused by clearing and refilling the nodes raises no Select… events.
    ''' </summary>
    Private bUpdating As Boolean

    ''' <summary>
    ''' Node under the last right-click, set by Tree_MouseDown. The popup menu handlers act on it
    ''' rather than on the current selection, and AddEditPropertyClick moves it to the property node
    ''' it finds or creates.
    ''' </summary>
    Private ContextNode As TreeNode

    ''' <summary>
    ''' Set when Reload is asked for while hidden, and cleared at the start of Reload. While it is
    ''' set, change and delete notifications are skipped because the pending rebuild will redo the
    ''' whole tree anyway.
    ''' </summary>
    Private NeedsReload As Boolean

    ''' <summary>
    ''' Set when RefreshText is asked for while hidden, and cleared by RefreshText and by Reload,
    ''' since a rebuild also produces fresh text.
    ''' </summary>
    Private NeedsRefreshText As Boolean

#Region "Program-wide data change handlers"
    ''' <summary>
    ''' Any whole-set reload from StpData (file, tolerances, executables or tools) rebuilds the
    ''' tree, unless this control raised the event itself.
    ''' </summary>
    Private Sub StpDataReload(ByVal sender As Object) Handles oStp.FileLoaded, _
        oStp.ToleranceReload, oStp.ExecReload, oStp.ToolsReload
        If sender.Equals(Me) Then Return
        Reload()
    End Sub

    ''' <summary>
    ''' Values changed in bulk: node text, icons and tooltips are recomputed in place, and the
    ''' selection is re-announced so that listeners show the new values for the selected entity.
    ''' </summary>
    Private Sub StpDataRefreshValues(ByVal sender As Object) Handles oStp.ToleranceRefreshValues, _
        oStp.ExecRefreshValues, oStp.ToolsRefreshValues
        If sender.Equals(Me) Then Return
        RefreshText()
        NotifySelected()
    End Sub

    ''' <summary>
    ''' A single tolerance or executable changed, so only its nodes are re-texted. This is skipped
    ''' when a pending reload or refresh will redo the text anyway.
    ''' </summary>
    Private Sub StpDataChange(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceChange, oStp.ExecChange
        If sender.Equals(Me) Or NeedsReload Or NeedsRefreshText Then Return
        ' Find with searchAllChildren matches every node whose Name key is "#id" at any depth. The
        ' same tolerance or workingstep can sit under several tools, so every match is refreshed.
        Dim nodes() As TreeNode = Me.treeVals.Nodes.Find("#" & id, True)

        For Each n As TreeNode In nodes
            Me.RefreshNodeText(n)
        Next
    End Sub

    ''' <summary>
    ''' A change of faces for an executable can alter which tolerances hang under each tool, so the
    ''' whole tree is rebuilt instead of one node being re-texted.
    ''' </summary>
    Private Sub StpExecChangeFaces(ByVal sender As Object, ByVal id As Long) Handles oStp.ExecChangeFaces
        If sender.Equals(Me) Then
            Return
        End If
        Reload()
    End Sub

    ''' <summary>
    ''' Removes every copy of the deleted tolerance or workingstep, wherever it appears. This is
    ''' skipped when a reload is pending, since the rebuild will leave it out.
    ''' </summary>
    Private Sub StpDataDelete(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceDelete, oStp.ExecDelete
        If sender.Equals(Me) Or NeedsReload Then Return

        Dim nodes() As TreeNode = Me.treeVals.Nodes.Find("#" & id, True)
        For Each n As TreeNode In nodes
            n.Remove()
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Must be called before the control is used: it binds the model, resets the deferred-work
    ''' flags, turns on node tooltips (used by the tolerance, property and tool nodes) and hooks the
    ''' shared image list, whose indices the insert methods rely on.
    ''' </summary>
    Public Sub Initialize(ByRef data As StpData)
        oStp = data
        bUpdating = False
        Me.treeVals.ShowNodeToolTips = True
        Me.treeVals.ImageList = Icons.GetList()

        Me.NeedsReload = False
        NeedsRefreshText = False

        ' Derived from the control's actual colours, so disabled workingsteps stay readable
        ' against whatever back colour the control has.
        DisabledColor = Utilities.GetInactiveTextColor(Me.ForeColor, Me.BackColor)

        ' set the tree to handle owner draw
        treeVals.DrawMode = TreeViewDrawMode.OwnerDrawText
        ' With OwnerDrawText the control draws no node text itself, so this handler is what makes
        ' any text appear.
        AddHandler treeVals.DrawNode, AddressOf Utilities.DrawTreeNodeTextWithProperHighlight
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from StpData. While hidden it only sets NeedsReload, and
    ''' DoVisibleChanged calls it again once shown. Each tool from the model's full tool list
    ''' becomes a top-level node and is expanded.
    ''' </summary>
    Public Sub Reload()
        If Not Me.Visible Then
            NeedsReload = True
            Return
        End If

        Dim last As TreeNode = Nothing
        ' Any runtime error during the rebuild jumps to Canceled. The rebuild then stops, but
        ' EndUpdate, bUpdating and the status line are still restored.
        On Error GoTo Canceled

        Main.Cursor = Cursors.WaitCursor
        Main.DoStatus("Refreshing tool properties ...")
        ' Both flags are cleared before rebuilding, because a full rebuild also produces fresh
        ' text.
        NeedsReload = False
        NeedsRefreshText = False
        ' Start the update, populate the tree
        bUpdating = True
        ' Suspends repainting while nodes are cleared and added. It is paired with the EndUpdate
        ' after Canceled, which is reached on both the normal and the error path.
        treeVals.BeginUpdate()

        treeVals.Nodes.Clear()
        If oStp Is Nothing Then
        Else
            ' cycle through the tools
            For i As Integer = 0 To oStp.oFind.GetToolAllCount - 1
                ' last keeps the most recently inserted tool node. It stays Nothing when there is
                ' no model, when the model reports zero tools, or when an error hits before the
                ' first insert.
                last = Me.TreeInsertTool(oStp.oFind.GetToolAllNext(i), Nothing)
                last.Expand()
            Next i
        End If

' Both normal completion and the error path end up here.
Canceled:

        ' The placeholder has no Tag, so selecting it raises SelectOther and a right-click on it
        ' shows no menu.
        If last Is Nothing Then
            treeVals.Nodes.Add("<no tools present>")
        End If

        treeVals.EndUpdate()
        ' Restore status
        bUpdating = False
        Main.DoStatus("")
        Main.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Re-texts every node in place without rebuilding the tree, so expansion and selection
    ''' survive. While hidden it only sets NeedsRefreshText for DoVisibleChanged to pick up.
    ''' </summary>
    Public Sub RefreshText()
        If Not Me.Visible Then
            NeedsRefreshText = True
            Return
        End If
        NeedsRefreshText = False

        For Each n As TreeNode In treeVals.Nodes
            RefreshRecursiveNodes(n)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first walk: a node is re-texted before its children. RefreshNodeText ignores tags it
    ''' does not know, so category and ISO 13399 nodes pass through unchanged.
    ''' </summary>
    Private Sub RefreshRecursiveNodes(ByVal n As TreeNode)
        RefreshNodeText(n)

        For Each n2 As TreeNode In n.Nodes
            RefreshRecursiveNodes(n2)
        Next
    End Sub

    ''' <summary>
    ''' Both lookups hand the selected node, which may be Nothing, to Utilities helpers that decide
    ''' what id it stands for.
    ''' </summary>
    Public Function SelectedTolerance() As Integer
        Return Utilities.GetTreeNodeTolerance(treeVals.SelectedNode)
    End Function

    Public Function SelectedTool() As Integer
        Return Utilities.GetTreeNodeTool(treeVals.SelectedNode)
    End Function

    ''' <summary>
    ''' Only a workingstep node yields an id, taken from its "#id" key. Any other selection, or
    ''' none, gives 0.
    ''' </summary>
    Public Function SelectedExec() As Integer
        Dim n As TreeNode = treeVals.SelectedNode
        If n IsNot Nothing AndAlso CStr(n.Tag) = "WORKINGSTEP" Then
            Return Utilities.EntityStringToNumber(n.Name)
        End If
        Return 0
    End Function

    Public Function SelectedNode() As TreeNode
        Return Me.treeVals.SelectedNode
    End Function

    ''' <summary>
    ''' Selects the first top-level node when nothing is selected. The tree needs at least one node
    ''' for this, which a Reload done while visible provides (a tool or the placeholder).
    ''' </summary>
    Public Sub ShowDefault()
        If treeVals.SelectedNode Is Nothing Then treeVals.SelectedNode = treeVals.Nodes(0)
    End Sub

    ' Lines up the display to show a given tol.
    ' PARAM: nID - the tol we want.
    Public Sub ShowTool(ByVal nID As Integer)
        ' Expands ancestors and scrolls as needed before selecting, and the selection then raises
        ' the matching Select… event through AfterSelect. An unknown id does nothing.
        Dim n As TreeNode = FindTool(nID)
        If n IsNot Nothing Then
            n.EnsureVisible()
            treeVals.SelectedNode = n
        End If
    End Sub

    ' Retrieves the node given its ID. If the tol does not exist, returns nothing.
    Public Function FindTool(ByVal nID As Integer) As TreeNode
        ' 0 is treated as "no tool" and never searched for.
        If nID = 0 Then Return Nothing
        Try
            Dim key As String = "#" & nID
            ' Find returns an empty array when no node has the key. Indexing it then throws, and
            ' the Catch turns that into Nothing. When several nodes share the key, the first match
            ' from Find is returned.
            Return treeVals.Nodes.Find(key, True)(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function FormatProp(ByVal strName As String, ByVal dNominal As Double, ByVal bNomSet As Integer) As String
        Dim strTmp As String
        strTmp = strName & " = "
        If bNomSet Then
            strTmp = strTmp & dNominal
        Else
            strTmp = strTmp & "<none>"
        End If
        Return strTmp
    End Function

    ''' <summary>
    ''' Appends the current and advised values in parentheses after the nominal text, and only the
    ''' ones whose flags are set. For nominal 10, current 9.98 and advised 9.97, all set, the result
    ''' is "Diameter = 10 (9.98, 9.97)". With only advised set it is "Diameter = 10 (9.97)", and
    ''' with neither set it is "Diameter = 10".
    ''' </summary>
    Private Function FormatToolProp(ByVal strName As String, ByVal dNominal As Double, ByVal bNomSet As Integer, _
                                    ByVal dCurrent As Double, ByVal bCurSet As Integer, _
                                    ByVal dAdvised As Double, ByVal bAdvSet As Integer) As String
        Dim s As String = FormatProp(strName, dNominal, bNomSet)
        ' The parentheses open and close only when at least one of the two extra values is
        ' present.
        Dim b As Boolean = bCurSet Or bAdvSet

        If b Then
            s = s & " ("
        End If
        If bCurSet Then
            s = s & dCurrent
        End If
        If bAdvSet Then
            ' The comma is written only when a current value came before the advised one.
            s = s & IIf(bCurSet, ", ", "") & dAdvised
        End If
        If b Then
            s = s & ")"
        End If

        Return s
    End Function

    ''' <summary>
    ''' One line per value, with "none" for unset flags. For example nominal 10 set, current unset
    ''' and advised 9.97 set give the lines "nominal value = 10", "current value = none" and
    ''' "advised value = 9.97". IIf evaluates both branches, which is harmless here because both are
    ''' plain values.
    ''' </summary>
    Private Function FormatToolTip(ByVal strName As String, ByVal dNominal As Double, ByVal bNomSet As Integer, _
                                    ByVal dCurrent As Double, ByVal bCurSet As Integer, _
                                    ByVal dAdvised As Double, ByVal bAdvSet As Integer) As String
        Dim s As String = strName & Environment.NewLine
        s = s & "nominal value = " & IIf(bNomSet, dNominal, "none") & Environment.NewLine
        s = s & "current value = " & IIf(bCurSet, dCurrent, "none") & Environment.NewLine
        s = s & "advised value = " & IIf(bAdvSet, dAdvised, "none") & Environment.NewLine

        Return s
    End Function

    ''' <summary>
    ''' Sets the normal and selected icon together so the icon does not change when the node is
    ''' selected. Any status other than the three colour words, the empty string included, leaves
    ''' the default index 43.
    ''' </summary>
    Private Sub RefreshPropIcon(ByVal n As TreeNode, ByVal status As String)
        Dim idx As Integer = 43 ' Default to 'okay'
        Select Case status
            Case "red" : idx = 44
            Case "yellow" : idx = 45
            Case "green" : idx = 46
        End Select
        n.ImageIndex = idx
        n.SelectedImageIndex = idx
    End Sub

    ''' <summary>
    ''' Recomputes a node's text, and for some tags its tooltip, colour and icon, from StpData
    ''' according to its Tag. This is the only place that formats node text after insertion, so
    ''' Reload, RefreshText, edits and AddEditPropertyClick all go through it. Tags not listed, such
    ''' as WORKPIECE, untagged ISO 13399 nodes or the placeholder, are left as they are.
    ''' </summary>
    Private Sub RefreshNodeText(ByVal n As TreeNode)
        Dim nID, bNomSet, bCurSet, bAdvSet As Integer
        Dim dNominal, dCurrent, dAdvised As Double
        Select Case CStr(n.Tag)
            Case "TOLERANCE"
                nID = Utilities.EntityStringToNumber(n.Name)
                n.Text = Utilities.ToleranceAsString(oStp, nID)
            Case "WORKINGSTEP"
                nID = Utilities.EntityStringToNumber(n.Name)
                n.Text = Utilities.ExecAsString(oStp, nID)
                ' The colour follows the executable's CNC export flag on every refresh, in the
                ' same way TreeInsertWorkingstep sets it at insertion.
                If oStp.oApt.GetCNCexportExecIsEnabled(nID) <> 0 Then
                    n.ForeColor = Me.ForeColor
                Else
                    n.ForeColor = DisabledColor
                End If
            Case "TOOL"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = oStp.oFind.GetToolType(nID) & " - " & oStp.oFind.GetToolIdentifier(nID)
                ' Clearing the tooltip makes Tree_MouseMove rebuild it from fresh timing data on
                ' the next hover.
                n.ToolTipText = ""
            Case "CATEGORY"
                ' Builds a short summary from whichever of diameter, length and radius are set.
                ' Diameter 10 and length 50 with no radius give "D=10, L=50", and none set gives
                ' "Tool Properties".
                If n.Name = "tool-props" Then
                    Dim s As String = ""
                    nID = Utilities.GetTreeNodeTool(n)
                    dNominal = oStp.oFind.GetToolDiameter(nID, bNomSet)
                    If bNomSet Then s = s & "D=" & dNominal
                    dNominal = oStp.oFind.GetToolFunctionalLength(nID, bNomSet)
                    If bNomSet Then
                        s = s & IIf(s = "", "", ", ") & "L=" & dNominal
                    End If

                    dNominal = oStp.oFind.GetToolCornerRadius(nID, bNomSet)
                    If bNomSet Then
                        s = s & IIf(s = "", "", ", ") & "R=" & dNominal
                    End If

                    n.Text = IIf(s = "", "Tool Properties", s)
                End If
            Case "PROP-TOOLNUM"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = "Tool Number = " & oStp.oFind.GetToolNumber(nID)
            Case "PROP-DIAMETER"
                nID = Utilities.GetTreeNodeTool(n)
                ' The locals are reused across roles here. The value the lookup writes into
                ' dAdvised fills the nominal slot of the text, the lookup's return value fills the
                ' current slot, and the advice value fills the advised slot. The flags from the
                ' lookup and from the advice call decide which parts FormatToolProp shows.
                dNominal = oStp.oFind.GetToolCurrentDiameter(nID, bNomSet, bCurSet, dAdvised)
                dCurrent = oStp.oTol.GetToolDiameterAdvice(nID, bAdvSet)
                n.Text = FormatToolProp("Diameter", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                n.ToolTipText = FormatToolTip("Diameter", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                ' The icon comes from the model's advice status string for this property, so the
                ' measured properties can show the red, yellow or green icons.
                RefreshPropIcon(n, oStp.oTol.GetToolDiameterAdviceStatus(nID))
            Case "PROP-LENGTH"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolCurrentLength(nID, bNomSet, bCurSet, dAdvised)
                dCurrent = oStp.oTol.GetToolLengthAdvice(nID, bAdvSet)
                n.Text = FormatToolProp("Functional Length", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                n.ToolTipText = FormatToolTip("Functional Length", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                RefreshPropIcon(n, oStp.oTol.GetToolLengthAdviceStatus(nID))
            Case "PROP-ASSYLENGTH"
                nID = Utilities.GetTreeNodeTool(n)
                ' dAdvised is used here only as a holder for the assembly length. The plain
                ' properties show one value and keep the default icon.
                dAdvised = oStp.oFind.GetToolOverallAssemblyLength(nID, bNomSet)
                n.Text = FormatProp("Overall Assembly Length", dAdvised, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-RADIUS"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolCurrentCornerRadius(nID, bNomSet, bCurSet, dAdvised)
                dCurrent = oStp.oTol.GetToolRadiusAdvice(nID, bAdvSet)
                n.Text = FormatToolProp("Corner Radius", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                n.ToolTipText = FormatToolTip("Corner Radius", dAdvised, bNomSet, dNominal, bCurSet, dCurrent, bAdvSet)
                RefreshPropIcon(n, oStp.oTol.GetToolRadiusAdviceStatus(nID))
            Case "PROP-EDGEANGLE"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolCuttingEdgeAngle(nID, bNomSet)
                n.Text = FormatProp("Taper Angle", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-TIPANGLE"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolTipAngle(nID, bNomSet)
                n.Text = FormatProp("Tip Angle", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-FLUTES"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolFluteNumber(nID, bNomSet)
                n.Text = FormatProp("Flute Count", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-FLUTELEN"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolFluteLength(nID, bNomSet)
                n.Text = FormatProp("Flute Length", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-HAND"
                nID = Utilities.GetTreeNodeTool(n)
                ' The flag returned by the getter is not checked in these String.Format cases, so
                ' the text shows whatever the getter returns even when the value is unset.
                n.Text = String.Format("Hand of Cut = {0}", oStp.oFind.GetToolHandOfCut(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-MATERIAL"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = String.Format("Material = {0}", oStp.oFind.GetToolMaterial(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-MATERIALSTD"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = String.Format("Material Standard = {0}", oStp.oFind.GetToolMaterialStandard(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-THROUGHCOOLANT"
                nID = Utilities.GetTreeNodeTool(n)
                ' The getter's integer result is shown as True or False through the "<> 0"
                ' comparison. BeginPropEdit pre-fills the edit with the same text, which CBool in
                ' Tree_AfterLabelEdit can read back.
                n.Text = String.Format("Coolant Through Tool = {0}", oStp.oFind.GetToolCoolantThroughTool(nID, bNomSet) <> 0)
                RefreshPropIcon(n, "")
            Case "PROP-LIFE"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = String.Format("Expected Life = {0}", oStp.oFind.GetToolExpectedLife(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-THREADPITCH"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolThreadPitch(nID, bNomSet)
                n.Text = FormatProp("Thread Pitch", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-THREADSIZE"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolThreadSize(nID, bNomSet)
                n.Text = FormatProp("Thread Size", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-THREADTAPERCOUNT"
                nID = Utilities.GetTreeNodeTool(n)
                dNominal = oStp.oFind.GetToolThreadTaperCount(nID, bNomSet)
                n.Text = FormatProp("Thread Taper Count", dNominal, bNomSet)
                RefreshPropIcon(n, "")
            Case "PROP-THREADFORM"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = String.Format("Thread Form = {0}", oStp.oFind.GetToolThreadFormType(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-RECFEED"
                nID = Utilities.GetTreeNodeTool(n)
                ' The value and its unit come from two separate getters, and they are joined with
                ' a space, for example "Recommended Feed = 0.2 mm/rev".
                n.Text = String.Format("Recommended Feed = {0} {1}", oStp.oFind.GetToolRecommendedFeed(nID, bNomSet), oStp.oFind.GetToolRecommendedFeedUnit(nID, bNomSet))
                RefreshPropIcon(n, "")
            Case "PROP-RECSPEED"
                nID = Utilities.GetTreeNodeTool(n)
                n.Text = String.Format("Recommended Speed = {0} {1}", oStp.oFind.GetToolRecommendedSpeed(nID, bNomSet), oStp.oFind.GetToolRecommendedSpeedUnit(nID, bNomSet))
                RefreshPropIcon(n, "")
        End Select
    End Sub

    ' Inserts a category node into the tree.
    Private Function TreeInsertCategory(ByVal strName As String, ByVal strID As String, _
                                        ByRef oParent As TreeNode) As TreeNode
        Dim p As TreeNodeCollection = treeVals.Nodes
        If oParent IsNot Nothing Then p = oParent.Nodes

        ' Category nodes start with icon 1, and the BeforeExpand and BeforeCollapse handlers
        ' switch them between icons 2 and 1. The strID key is a fixed word such as
        ' "dependent-tols", never "#id", so entity lookups never match a category.
        TreeInsertCategory = p.Add(strID, strName, 1, 1)
        TreeInsertCategory.Tag = "CATEGORY"
    End Function

    ' Inserts a tool property node into the tree.
    Private Function TreeInsertToolProp(ByVal nID As Integer, ByVal proptag As String, _
                                          ByRef oParent As TreeNode) As TreeNode
        ' Property nodes get an empty key, so Find("#id") never reaches them and StpDataChange and
        ' StpDataDelete leave them alone. The Tag alone decides what RefreshNodeText shows, and it
        ' fills the text, tooltip and icon right away.
        TreeInsertToolProp = oParent.Nodes.Add("", "", 43, 43)
        TreeInsertToolProp.Tag = proptag
        RefreshNodeText(TreeInsertToolProp)
    End Function

    ' Inserts a tool node into the tree, and all components tolerances etc.
    Private Function TreeInsertTool(ByVal nID As Integer, ByRef oParent As TreeNode) As TreeNode
        ' Builds the full subtree for one tool. The order is: tool number, diameter and length
        ' always; then each optional property only when the model reports it set; then the shape
        ' node; then the ISO 13399, affected tolerance, workingstep and shape tolerance
        ' categories, each only when non-empty. AddEditPropertyClick relies on the properties
        ' coming first when it places new ones.
        Dim p As TreeNodeCollection = treeVals.Nodes
        If oParent IsNot Nothing Then p = oParent.Nodes
        Dim strTmp As String = ""
        Dim tolsRoot As TreeNode
        Dim strID As String
        ' Insert the tool node.
        strID = "#" & nID
        ' The tool node is keyed "#id" like the other entities, so FindTool, ShowTool and the
        ' change handlers can locate it.
        Dim toolNode As TreeNode = p.Add(strID, "", 9, 9)
        toolNode.Tag = "TOOL"
        RefreshNodeText(toolNode)
        ' tolsRoot starts as the tool node and is then reused as the parent for whichever category
        ' is being filled.
        tolsRoot = toolNode
        ' Insert the tool properties:
        ' ... tool number
        TreeInsertToolProp(nID, "PROP-TOOLNUM", toolNode)
        ' ... diameter
        TreeInsertToolProp(nID, "PROP-DIAMETER", toolNode)
        ' ... fxn length
        TreeInsertToolProp(nID, "PROP-LENGTH", toolNode)
        ' ... overall assy length
        Dim hasP As Integer
        ' The getter is called only for the flag it writes into hasP. Each optional property below
        ' follows the same pattern, and the flag from each call decides whether that property's
        ' node is added.
        oStp.oFind.GetToolOverallAssemblyLength(nID, hasP)
        If hasP Then
            TreeInsertToolProp(nID, "PROP-ASSYLENGTH", toolNode)
        End If
        ' ... radius
        oStp.oFind.GetToolCornerRadius(nID, hasP)
        If hasP Then
            TreeInsertToolProp(nID, "PROP-RADIUS", toolNode)
        End If

        ' ... others
        ' ... ... flute count
        oStp.oFind.GetToolFluteNumber(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-FLUTES", toolNode)
        ' ... ... flute length
        oStp.oFind.GetToolFluteLength(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-FLUTELEN", toolNode)
        ' ... ... edge angle
        oStp.oFind.GetToolCuttingEdgeAngle(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-EDGEANGLE", toolNode)
        ' ... ... tip angle
        oStp.oFind.GetToolTipAngle(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-TIPANGLE", toolNode)
        ' ... ... hand of cut
        oStp.oFind.GetToolHandOfCut(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-HAND", toolNode)
        ' ... ... tool material
        oStp.oFind.GetToolMaterial(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-MATERIAL", toolNode)
        ' ... ... material standard
        oStp.oFind.GetToolMaterialStandard(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-MATERIALSTD", toolNode)
        ' ... ... tool life
        oStp.oFind.GetToolExpectedLife(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-LIFE", toolNode)
        ' ... ... coolant through tool
        oStp.oFind.GetToolCoolantThroughTool(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-THROUGHCOOLANT", toolNode)
        ' ... ... thread pitch
        oStp.oFind.GetToolThreadPitch(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-THREADPITCH", toolNode)
        ' ... ... thread size
        oStp.oFind.GetToolThreadSize(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-THREADSIZE", toolNode)
        ' ... ... thread taper count
        oStp.oFind.GetToolThreadTaperCount(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-THREADTAPERCOUNT", toolNode)
        ' ... ... thread form
        oStp.oFind.GetToolThreadFormType(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-THREADFORM", toolNode)
        ' ... ... recommended feed
        oStp.oFind.GetToolRecommendedFeed(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-RECFEED", toolNode)
        ' ... ... recommended speed
        oStp.oFind.GetToolRecommendedSpeed(nID, hasP)
        If hasP Then TreeInsertToolProp(nID, "PROP-RECSPEED", toolNode)

        ' Insert the tool shape.
        Dim nSID As Integer
        ' A nonzero product id means the tool has a workpiece shape. Zero gives a keyless "NONE"
        ' node, so every tool has exactly one WORKPIECE child either way.
        nSID = oStp.oFind.GetToolProductID(nID)
        If nSID Then
            Dim strShape As String
            strID = "#" & nSID
            strShape = "Shape Workpiece = " & oStp.oFind.GetWorkpieceName(nSID) & " (" & strID & ")"
            ' Keyed "#" plus the workpiece id, with text such as "Shape Workpiece = name (#123)".
            ' The right-click menu offers import and export on it.
            Dim shapeNode As TreeNode = toolNode.Nodes.Add((strID), strShape, 8, 8)
            shapeNode.Tag = "WORKPIECE"

        Else
            Dim strShape As String
            strShape = "Shape Workpiece = NONE"
            Dim shapeNode As TreeNode = toolNode.Nodes.Add("", strShape, 8, 8)
            shapeNode.Tag = "WORKPIECE"
        End If

        ' The ISO 13399 category is added only when the model has a directory set for it. Both
        ' attribute kinds are listed under a single category.
        If oStp.strISO13399Dir <> "" Then
            ' Insert the ISO 13399 parameters, if they exist
            Dim sPropValue As String = ""
            Dim sPropType As String = ""
            Dim tool13399Root As TreeNode = TreeInsertCategory("ISO 13399 Parameters", "iso13399-props", toolNode)

            For i As Integer = 0 To oStp.oFind.GetToolISO13399NumericAttributeCount(nID, oStp.strISO13399Dir) - 1
                ' The attribute name that is returned becomes both the node key and the label
                ' prefix, and its value arrives in sPropValue. These nodes get no Tag, so
                ' RefreshNodeText never rewrites them and selecting one raises SelectOther.
                strID = oStp.oFind.GetToolISO13399NumericAttributeNext(nID, i, oStp.strISO13399Dir, sPropValue, sPropType)
                tool13399Root.Nodes.Add(strID, strID & " = " & sPropValue, 43, 43)
            Next

            For i As Integer = 0 To oStp.oFind.GetToolISO13399StringAttributeCount(nID, oStp.strISO13399Dir) - 1
                strID = oStp.oFind.GetToolISO13399StringAttributeNext(nID, i, oStp.strISO13399Dir, sPropValue)
                tool13399Root.Nodes.Add(strID, strID & " = " & sPropValue, 43, 43)
            Next

        End If

        Dim u, t As Integer
        ' A category is created only when the tool has at least one item of that kind, so empty
        ' categories never appear.
        If oStp.oTol.NavigateToolToToleranceCount(nID) > 0 Then

            ' Insert the tolerances directly tied to the tool.
            tolsRoot = TreeInsertCategory("Tolerances Affected", "dependent-tols", toolNode)

            ' VB evaluates the For bound once, so the count is read once for the loop even though
            ' the model is queried again inside it.
            For t = 0 To oStp.oTol.NavigateToolToToleranceCount(nID) - 1
                u = oStp.oTol.NavigateToolToToleranceNext(nID, t)
                TreeInsertTolerance(u, tolsRoot)
            Next
            tolsRoot.Expand()
        End If

        ' Insert the worksteps which use the tool.
        If oStp.oTol.NavigateToolToWorkingstepCount(nID) > 0 Then
            ' Workingsteps that use this tool go under their own category, each one coloured by
            ' its CNC export state.
            tolsRoot = TreeInsertCategory("Workingsteps", "dependent-ws", toolNode)
            For t = 0 To oStp.oTol.NavigateToolToWorkingstepCount(nID) - 1
                TreeInsertWorkingstep(oStp.oTol.NavigateToolToWorkingstepNext(nID, t), tolsRoot)
            Next
            tolsRoot.Expand()
        End If


        ' The same product id as nSID above. A tool without a shape reaches the tolerance count
        ' with 0, and the category appears only if that count is positive.
        Dim nPID As Integer = oStp.oFind.GetToolProductID(nID)

        ' Insert the tolerances directly in the shape.
        If oStp.oTol.GetWorkpieceToleranceCount(nPID) > 0 Then
            tolsRoot = TreeInsertCategory("Tool Tolerances", "part-tolerances", toolNode)
            For t = 0 To oStp.oTol.GetWorkpieceToleranceCount(nPID) - 1
                u = oStp.oTol.GetWorkpieceToleranceNext(nPID, t)
                TreeInsertTolerance(u, tolsRoot)
            Next
            tolsRoot.Expand()
        End If


        Return toolNode

    End Function

    ' Inserts a tolerance node into the tree.
    ' PARAM: nID - the index of the tolerance to insert.
    '        oParent - the node under which the tolerance should be inserted, or 
    '                  "otherwise" nothing.
    Private Function TreeInsertTolerance(ByRef nID As Integer, ByRef oParent As TreeNode) As TreeNode
        Dim p As TreeNodeCollection = treeVals.Nodes
        Dim oNode As TreeNode
        Dim strID As String = "#" & nID
        Dim strName, strType As String
        Dim nImg As Integer
        ' Insert the node.
        strType = oStp.oTol.GetToleranceType(nID)
        strName = Utilities.ToleranceAsString(oStp, nID)
        ' The icon depends on the tolerance type string, and the same string opens the tooltip.
        nImg = Icons.GetIdxForTolType(strType)
        If oParent IsNot Nothing Then p = oParent.Nodes
        oNode = p.Add(strID, strName, nImg, nImg)
        oNode.Tag = "TOLERANCE"
        ' Setting a tooltip here means Tree_MouseMove leaves this node alone, because it only
        ' builds tooltips for nodes that have none.
        oNode.ToolTipText = strType & vbCrLf & strID
        Return oNode
    End Function

    ' Inserts a workingstep node into the tree.
    ' PARAM: nID - index of workingstep to insert.
    '        oParent - node under which the workingstep should be inserted, or
    '                  "otherwise" nothing.
    Private Function TreeInsertWorkingstep(ByVal nID As Integer, _
                                            ByRef oParent As TreeNode) As TreeNode
        Dim p As TreeNodeCollection = treeVals.Nodes
        Dim oNode As TreeNode
        Dim strID As String = "#" & nID
        Dim strName As String
        Dim nImg As Integer
        ' Insert the node.
        strName = Utilities.ExecAsString(oStp, nID)
        ' Workingsteps use icon 14, or icon 12 when the displayed name contains "drill".
        nImg = 14
        If oParent IsNot Nothing Then p = oParent.Nodes
        If InStr(strName, "drill") Then nImg = 12

        oNode = p.Add(strID, strName, nImg, nImg)
        oNode.Tag = "WORKINGSTEP"

        ' The same export-enabled test as in RefreshNodeText, so a later refresh keeps the colour
        ' chosen here.
        If oStp.oApt.GetCNCexportExecIsEnabled(nID) <> 0 Then
            oNode.ForeColor = Me.ForeColor
        Else
            oNode.ForeColor = DisabledColor
        End If

        Return oNode
    End Function

    ''' <summary>
    ''' Only category nodes swap icons: 1 while collapsed and 2 while expanded, set on both the
    ''' normal and the selected image.
    ''' </summary>
    Private Sub treeWorkplans_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeCollapse
        Select Case CStr(e.Node.Tag)
            Case "CATEGORY"
                e.Node.ImageIndex = 1
                e.Node.SelectedImageIndex = 1
        End Select
    End Sub

    Private Sub treeWorkplans_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeExpand
        Select Case CStr(e.Node.Tag)
            Case "CATEGORY"
                e.Node.ImageIndex = 2
                e.Node.SelectedImageIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Every selection change, whether by the user or by code, goes through NotifySelected, which
    ''' suppresses events during a reload or while hidden.
    ''' </summary>
    Private Sub TreeAfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeVals.AfterSelect
        NotifySelected()
    End Sub

    ''' <summary>
    ''' Runs deferred work when the control is shown. Reload comes first and clears
    ''' NeedsRefreshText, so the RefreshText line is skipped after a rebuild. The selection is then
    ''' announced, because NotifySelected stayed silent while the control was hidden.
    ''' </summary>
    Private Sub DoVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If CType(sender, UserControl).Visible Then
            RaiseEvent ShowingTree(Me)
            If NeedsReload Then Reload()
            If NeedsRefreshText Then RefreshText()
            NotifySelected()
        End If
    End Sub

    ' Figures out what is selected and fires the corresponding event.
    Public Sub NotifySelected()
        ' Raises exactly one Select… event for the current selection. Nothing is raised during
        ' Reload (bUpdating) or while hidden, and DoVisibleChanged calls this again once the
        ' control is shown.
        If bUpdating Or (Not Me.Visible) Then Exit Sub

        If treeVals.SelectedNode Is Nothing Then
            RaiseEvent SelectNone(Me)
        Else

            Dim n As TreeNode = treeVals.SelectedNode

            ' Tool and category nodes both map to SelectCategory. Tolerance and workingstep nodes
            ' pass the id parsed from their "#id" key.
            Select Case CStr(n.Tag)
                Case "CATEGORY", "TOOL"
                    RaiseEvent SelectCategory(Me)
                Case "TOLERANCE"
                    RaiseEvent SelectTolerance(Me, Utilities.EntityStringToNumber(n.Name))
                Case "WORKINGSTEP"
                    RaiseEvent SelectExec(Me, Utilities.EntityStringToNumber(n.Name))
                ' Covers WORKPIECE, property nodes, ISO 13399 nodes and the untagged placeholder.
                ' CStr of a missing Tag gives "", which lands here.
                Case Else
                    RaiseEvent SelectOther(Me)
            End Select
        End If
    End Sub

    ' Handles the display of node tooltips.
    Private Sub Tree_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeVals.MouseMove

        ' Builds a tool's tooltip on demand instead of at insertion. The result is cached in
        ' ToolTipText, and RefreshNodeText clears it for tool nodes so the next hover rebuilds it.
        Dim nodeOver As TreeNode = treeVals.GetNodeAt(e.X, e.Y)

        If nodeOver IsNot Nothing Then

            ' A node that already has a tooltip (tolerances, measured properties or a cached tool
            ' tip) is left as it is.
            If nodeOver.ToolTipText <> "" Then Exit Sub

            Select Case CStr(nodeOver.Tag)
                Case "TOOL"
                    ' The number parsed from the tool node's "#id" key is what the executable
                    ' timing and distance getters are queried with.
                    Dim lvl As Integer = Utilities.EntityStringToNumber(nodeOver.Name)
                    Dim dTmeBase, dTmeActual As Double
                    dTmeBase = oStp.oFind.GetExecutableBaseTime(lvl)
                    dTmeActual = oStp.oFind.GetExecutableOptimizedTime(lvl)
                    Dim strUnit As String = oStp.oFind.GetExecutableDistanceUnit(lvl)
                    Dim strTip As String = nodeOver.Text
                    ' Insert the text.
                    strTip = strTip & vbCrLf
                    strTip = strTip & "Base Time: " & Utilities.TimeAsString(dTmeBase)
                    ' The optimized time line is added only when it differs from the base time, so
                    ' a tool with no change shows only "Base Time".
                    If dTmeBase <> dTmeActual Then
                        strTip = strTip & vbCrLf
                        strTip = strTip & "Optimized Time: " & Utilities.TimeAsString(dTmeActual)
                    End If
                    strTip = strTip & vbCrLf
                    ' The distance is formatted with "0.##", so 7 shows as "7" and 12.3456 as
                    ' "12.35", followed by the unit string.
                    strTip = strTip & "Distance: " & Format(oStp.oFind.GetExecutableDistance(lvl), "0.##") & " " & strUnit
                    nodeOver.ToolTipText = strTip
            End Select

        End If

    End Sub

    ' Handles a right click on a nodeset.
    Private Sub Tree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeVals.MouseDown
        ' Right-click: every popup item is hidden first, and then only the items that fit the
        ' clicked node's Tag are shown. The clicked node is also selected, so the Select… events
        ' fire before the menu opens. Nodes without a matching tag get no menu.
        If e.Button = MouseButtons.Right Then
            ContextNode = treeVals.GetNodeAt(e.Location)
            If ContextNode Is Nothing Then Exit Sub
            Dim si As ToolStripItem
            For Each si In Me.mnu_pop.Items
                si.Visible = False
            Next
            Select Case CStr(ContextNode.Tag)
                Case "TOLERANCE"
                    treeVals.SelectedNode = ContextNode
                    pop_editcur.Visible = True
                    mnu_pop.Show(Me, e.Location)
                Case "WORKPIECE"
                    treeVals.SelectedNode = ContextNode
                    pop_import_tool.Visible = True
                    pop_export_tool.Visible = True
                    mnu_pop.Show(Me, e.Location)
                Case "TOOL"
                    treeVals.SelectedNode = ContextNode
                    pop_edname.Visible = True
                    pop_deletetool.Visible = True
                    pop_import_tool.Visible = True
                    pop_export_tool.Visible = True
                    pop_addprop_menu.Visible = True
                    ' The add-property submenu is filled on the first right-click on a tool and
                    ' reused afterwards. Each item's Tag holds the PROP- tag that
                    ' AddEditPropertyClick looks for or creates.
                    If pop_addprop_menu.DropDownItems.Count = 0 Then
                        ' add possible parameters
                        pop_addprop_menu.DropDownItems.Add("Overall Assembly Length", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-ASSYLENGTH"
                        pop_addprop_menu.DropDownItems.Add("Edge Angle", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-EDGEANGLE"
                        pop_addprop_menu.DropDownItems.Add("Tip Angle", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-TIPANGLE"
                        pop_addprop_menu.DropDownItems.Add("Flute Count", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-FLUTES"
                        pop_addprop_menu.DropDownItems.Add("Flute Length", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-FLUTELEN"
                        pop_addprop_menu.DropDownItems.Add("Hand of Cut", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-HAND"
                        pop_addprop_menu.DropDownItems.Add("Material", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-MATERIAL"
                        pop_addprop_menu.DropDownItems.Add("Material Standard", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-MATERIALSTD"
                        pop_addprop_menu.DropDownItems.Add("Through Coolant", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-THROUGHCOOLANT"
                        pop_addprop_menu.DropDownItems.Add("Lifetime", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-LIFE"
                        pop_addprop_menu.DropDownItems.Add("Recommended Feed", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-RECFEED"
                        pop_addprop_menu.DropDownItems.Add("Recommended Speed", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-RECSPEED"
                        pop_addprop_menu.DropDownItems.Add("Thread Pitch", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-THREADPITCH"
                        pop_addprop_menu.DropDownItems.Add("Thread Size", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-THREADSIZE"
                        pop_addprop_menu.DropDownItems.Add("Thread Taper Count", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-THREADTAPERCOUNT"
                        pop_addprop_menu.DropDownItems.Add("Thread Form", Nothing, AddressOf Me.AddEditPropertyClick).Tag = "PROP-THREADFORM"
                    End If
                    mnu_pop.Show(Me, e.Location)
                ' Only diameter, length and radius have both a nominal and a current value, so
                ' only they get both edit items.
                Case "PROP-DIAMETER", "PROP-LENGTH", "PROP-RADIUS"
                    treeVals.SelectedNode = ContextNode
                    pop_editnom.Visible = True
                    pop_editcur.Visible = True
                    mnu_pop.Show(Me, e.Location)
                Case "PROP-FLUTES"
                    treeVals.SelectedNode = ContextNode
                    pop_editnom.Visible = True
                    mnu_pop.Show(Me, e.Location)
                Case "PROP-TOOLNUM"
                    treeVals.SelectedNode = ContextNode
                    pop_edname.Visible = True
                    mnu_pop.Show(Me, e.Location)
                ' Any other PROP- tag has just a nominal value to edit. Untagged nodes fail
                ' StartsWith because CStr gives "".
                Case Else
                    If CStr(ContextNode.Tag).StartsWith("PROP-") Then
                        treeVals.SelectedNode = ContextNode
                        pop_editnom.Visible = True
                        mnu_pop.Show(Me, e.Location)
                    End If
            End Select
        End If
    End Sub

    ' Handles a Enter on a nodeset.
    Private Sub Tree_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles treeVals.KeyPress
        ' Pressing Enter starts a current-value edit on the selection, for the same tags that the
        ' current-value menu item handles.
        If oStp Is Nothing Or treeVals.SelectedNode Is Nothing Then
            Exit Sub
        End If
        If e.KeyChar = ControlChars.Cr Then
            Select Case CStr(treeVals.SelectedNode.Tag)
                Case "TOLERANCE", "PROP-DIAMETER", "PROP-LENGTH", "PROP-RADIUS"
                    Me.BeginPropEdit(treeVals.SelectedNode, EditType.CurrentValue)
                    e.Handled = True
            End Select
        End If
    End Sub

    ' Handles the edit current popup menu click.
    Private Sub TolEditCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_editcur.Click
        ' Acts on the right-clicked node, not on whatever is selected now. The Select repeats the
        ' tag filter so the edit starts only for tags that have a current value.
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub

        Select Case CStr(ContextNode.Tag)
            Case "TOLERANCE", "PROP-DIAMETER", "PROP-LENGTH", "PROP-RADIUS"
                BeginPropEdit(ContextNode, EditType.CurrentValue)
        End Select
    End Sub

    ' Handles the edit nominal popup menu click.
    Private Sub TolEditNominal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_editnom.Click
        ' Every PROP- tag can be edited as a nominal value. BeginPropEdit itself refuses tags it
        ' has no getter for.
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub

        If CStr(ContextNode.Tag).StartsWith("PROP-") Then
            BeginPropEdit(ContextNode, EditType.NominalValue)
        End If
    End Sub

    ' Handles the edit name popup menu click.
    Private Sub TolEditName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edname.Click
        ' Reached from tool and tool-number nodes. For those tags the edit type makes no
        ' difference to Tree_AfterLabelEdit.
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        BeginPropEdit(ContextNode, EditType.NominalValue)
    End Sub

    ''' <summary>
    ''' Handles a click in the add-property submenu: it edits the property if the tool already shows
    ''' it, and otherwise inserts an empty node for it. A new node exists only in the tree until an
    ''' edit stores a value. A Reload drops it again, because TreeInsertTool adds optional
    ''' properties only when the model reports them set.
    ''' </summary>
    Private Sub AddEditPropertyClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If oStp Is Nothing Then Exit Sub

        Dim treeNow, pnnUsurper As TreeNode, pnnLast As TreeNode = Nothing
        Dim strProp As String
        treeNow = ContextNode
        strProp = CType(sender, ToolStripItem).Tag
        ' Climbs from the right-clicked node to its TOOL ancestor. The submenu is only shown for
        ' tool nodes, so the climb normally stops at once.
        Do Until treeNow Is Nothing Or treeNow.Tag.Equals("TOOL")
            treeNow = treeNow.Parent
        Loop
        If treeNow Is Nothing Then Exit Sub

        ' check if a property exists
        For l As Integer = 0 To treeNow.Nodes.Count - 1
            ' property exists
            If treeNow.Nodes(l).Tag.Equals(strProp) Then
                ' The property is already shown, so it is selected and a nominal edit starts at
                ' once instead of a duplicate being added.
                ContextNode = treeNow.Nodes(l)
                treeVals.SelectedNode = ContextNode
                BeginPropEdit(ContextNode, EditType.NominalValue)
                Exit Sub
            End If
            ' find where to put current property
            If CStr(treeNow.Nodes(l).Tag).StartsWith("PROP-") Then
                ' Remembers the last PROP- child, so the new node goes right after the existing
                ' properties and ahead of the shape and category nodes.
                pnnLast = treeNow.Nodes(l)
            End If
        Next l

        ' property doesn't exist, create it
        pnnUsurper = New TreeNode("", 43, 43)
        pnnUsurper.Name = ""
        pnnUsurper.Tag = strProp
        ' For children [TOOLNUM, DIAMETER, LENGTH, WORKPIECE, category] the last property is at
        ' index 2, so the new node is inserted at index 3. With no property children it is
        ' appended.
        If pnnLast Is Nothing Then
            treeNow.Nodes.Add(pnnUsurper)
        Else
            treeNow.Nodes.Insert(treeNow.Nodes.IndexOf(pnnLast) + 1, pnnUsurper)
        End If
        RefreshNodeText(pnnUsurper)
        ContextNode = pnnUsurper
        treeVals.SelectedNode = ContextNode

    End Sub

    ''' <summary>
    ''' Removes the tool's parameters from the model and then rebuilds this tree directly.
    ''' </summary>
    Private Sub DeleteTool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_deletetool.Click
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        oStp.oApt.DeleteToolParameters(Utilities.GetTreeNodeTool(ContextNode))

        Reload()
    End Sub

    ' Handles label edit.
    Private Sub Tree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeVals.AfterLabelEdit

        Dim nID As Integer
        Dim bBadEdit As Boolean
        Dim dVal As Double = 0
        Dim nVal As Integer = 0
        Dim bSendChange As Boolean = False

        ' An edit counts as bad when it was cancelled, or when it yields no or empty label text.
        bBadEdit = e.CancelEdit OrElse e.Label Is Nothing OrElse e.Label = ""
        Dim theEdit As String = e.Label
        Dim theEditUsable As Boolean = False

        ' When the label is Nothing but the node still shows text, that text is taken as the edit
        ' and the bad flag is cleared. That text is the raw value BeginPropEdit put there, so
        ' committing it unchanged still writes it to the model.
        If e.Node.Text <> "" And e.Label Is Nothing Then
            theEdit = e.Node.Text
            bBadEdit = False
        End If

        Try
            ' do it
            Select Case CStr(e.Node.Tag)
                ' Each case parses and checks the text for its property. On failure it jumps to
                ' DoneNoRefresh, which puts the model's text back and writes nothing.
                Case "TOLERANCE"
                    nID = Utilities.EntityStringToNumber(e.Node.Name)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    ' tolerance value edited
                    oStp.oTol.PutToleranceMeasuredValue(nID, dVal)
                    ' Passing Me as sender makes this control's own StpDataChange ignore the
                    ' event, while other views update. The local refresh happens below through
                    ' bSendChange.
                    oStp.NotifyToleranceChange(Me, nID)
                    bSendChange = True
                Case "TOOL"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse theEdit = "" Then GoTo DoneNoRefresh
                    ' The identifier and number setters are keyed by the tool's current number,
                    ' read from the model, not by the node's id.
                    oStp.oApt.SetToolIdentifier(oStp.oFind.GetToolNumber(nID), theEdit)
                    oStp.Changed()
                Case "PROP-TOOLNUM"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse theEdit = "" Then GoTo DoneNoRefresh
                    ' The new tool number is passed as raw text, and an empty string is rejected
                    ' before this call.
                    oStp.oApt.SetToolNumber(oStp.oFind.GetToolNumber(nID), theEdit)
                    oStp.Changed()
                Case "PROP-DIAMETER"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    ' eEditType, set by BeginPropEdit, chooses which of the two values is stored.
                    Select Case eEditType
                        Case EditType.CurrentValue
                            oStp.oProcess.SetToolCurrentDiameter(nID, dVal)
                        Case EditType.NominalValue
                            oStp.oProcess.SetToolDiameter(nID, dVal)
                    End Select
                    oStp.Changed()
                    ' Only the tolerance value and the three measured properties set bSendChange,
                    ' which re-texts the whole tree and re-announces the selection. The other
                    ' properties refresh only their own node.
                    bSendChange = True
                Case "PROP-LENGTH"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    Select Case eEditType
                        Case EditType.CurrentValue
                            oStp.oProcess.SetToolCurrentLength(nID, dVal)
                        Case EditType.NominalValue
                            oStp.oProcess.SetToolLength(nID, dVal)
                    End Select
                    oStp.Changed()
                    bSendChange = True
                Case "PROP-RADIUS"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    Select Case eEditType
                        Case EditType.CurrentValue
                            oStp.oProcess.SetToolCurrentCornerRadius(nID, dVal)
                        Case EditType.NominalValue
                            oStp.oProcess.SetToolCornerRadius(nID, dVal)
                    End Select
                    oStp.Changed()
                    bSendChange = True
                Case "PROP-ASSYLENGTH"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolOverallAssemblyLength(nID, dVal)
                    oStp.Changed()
                Case "PROP-EDGEANGLE"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolCuttingEdgeAngle(nID, dVal)
                    oStp.Changed()
                Case "PROP-TIPANGLE"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolTipAngle(nID, dVal)
                    oStp.Changed()
                Case "PROP-FLUTES"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToIntegerValid(theEdit, nVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolFluteCount(nID, nVal)
                    oStp.Changed()
                Case "PROP-FLUTELEN"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolFluteLength(nID, dVal)
                    oStp.Changed()
                Case "PROP-HAND"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    ' Lowercased first, so "Right" is stored as "right". Anything other than left,
                    ' neutral or right, such as "up", is rejected.
                    theEdit = theEdit.ToLowerInvariant
                    If bBadEdit Or Not (theEdit.Equals("left") Or theEdit.Equals("neutral") Or theEdit.Equals("right")) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolHandOfCut(nID, theEdit)
                    oStp.Changed()
                Case "PROP-MATERIAL"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolMaterial(nID, theEdit)
                    oStp.Changed()
                Case "PROP-MATERIALSTD"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolMaterialStandard(nID, theEdit)
                    oStp.Changed()
                Case "PROP-THROUGHCOOLANT"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit Then GoTo DoneNoRefresh
                    ' CBool accepts "True", "False" or numeric text. Other text throws, which the
                    ' Catch below reports on the status line.
                    oStp.oProcess.SetToolCoolantThroughTool(nID, CBool(theEdit))
                    oStp.Changed()
                Case "PROP-LIFE"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolExpectedLife(nID, dVal)
                    oStp.Changed()
                Case "PROP-THREADPITCH"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolThreadPitch(nID, dVal)
                    oStp.Changed()
                Case "PROP-THREADSIZE"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolThreadSize(nID, dVal)
                    oStp.Changed()
                Case "PROP-THREADTAPERCOUNT"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolTaperThreadCount(nID, dVal)
                    oStp.Changed()
                Case "PROP-THREADFORM"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolThreadFormType(nID, theEdit)
                    oStp.Changed()
                Case "PROP-RECFEED"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolRecommendedFeed(nID, dVal)
                    oStp.Changed()
                Case "PROP-RECSPEED"
                    nID = Utilities.GetTreeNodeTool(e.Node)
                    If bBadEdit OrElse Not Utilities.IsStringToDoubleValid(theEdit, dVal) Then GoTo DoneNoRefresh
                    oStp.oProcess.SetToolRecommendedSpeed(nID, dVal)
                    oStp.Changed()

                Case Else

            End Select
        Catch ex As Exception
            ' A failed setter or conversion only reports on the status line, and execution still
            ' goes on to DoneNoRefresh, so the node's text is restored.
            Main.DoStatus("Problems setting value")
        End Try

DoneNoRefresh:
        ' The label held a bare value while editing. Re-texting from the model puts back the full
        ' "Name = value" display, or the old value when nothing was stored.
        RefreshNodeText(e.Node)

        ' Cancelling stops the control from keeping the typed label over the text RefreshNodeText
        ' just set.
        e.CancelEdit = True
        ' Label editing stays off outside BeginPropEdit, so the user cannot start an edit by
        ' clicking a node.
        treeVals.LabelEdit = False
        If bSendChange Then
            RefreshText()
            NotifySelected()
        End If

    End Sub

    ' Starts a label edits on the current node.
    Private Sub BeginPropEdit(ByRef node As TreeNode, ByVal et As EditType)
        ' Starts an in-place edit with the node's text replaced by the bare raw value, so the user
        ' edits a number or word rather than "Name = value". The edit type is stored for
        ' Tree_AfterLabelEdit. Tags without a case, such as WORKPIECE and CATEGORY, start no edit.
        If node Is Nothing Then Exit Sub
        Dim strEdit As String = ""
        Dim nID, nP1, bNomSet As Integer
        nID = Utilities.GetTreeNodeTool(node)
        bNomSet = 0
        nP1 = 0
        ' Stored before any early exit inside the Select, so it always matches the edit that is
        ' about to begin.
        eEditType = et
        Select Case CStr(node.Tag)
            Case "TOLERANCE"
                strEdit = ""
            Case "TOOL"
                strEdit = oStp.oFind.GetToolIdentifier(nID)
            Case "PROP-TOOLNUM"
                strEdit = oStp.oFind.GetToolNumber(nID)
            Case "PROP-DIAMETER"
                Dim dVal As Double
                ' A current-value edit starts from the advice value, and a nominal edit from the
                ' nominal value. If the chosen value is unset the edit starts empty.
                Select Case eEditType
                    Case EditType.CurrentValue
                        dVal = oStp.oTol.GetToolDiameterAdvice(nID, bNomSet)
                    Case EditType.NominalValue
                        dVal = oStp.oFind.GetToolDiameter(nID, bNomSet)
                End Select

                If bNomSet Then
                    strEdit = dVal
                End If
            Case "PROP-LENGTH"
                Dim dVal As Double
                Select Case eEditType
                    Case EditType.CurrentValue
                        dVal = oStp.oTol.GetToolLengthAdvice(nID, bNomSet)
                    Case EditType.NominalValue
                        dVal = oStp.oFind.GetToolFunctionalLength(nID, bNomSet)
                End Select
                If bNomSet Then
                    strEdit = dVal
                End If
            Case "PROP-RADIUS"
                Dim dVal As Double
                Select Case eEditType
                    Case EditType.CurrentValue
                        dVal = oStp.oTol.GetToolRadiusAdvice(nID, bNomSet)
                    Case EditType.NominalValue
                        dVal = oStp.oFind.GetToolCornerRadius(nID, bNomSet)
                End Select
                If bNomSet Then
                    strEdit = dVal
                End If
            Case "PROP-ASSYLENGTH"
                ' For the other properties the flag in nP1 is ignored. The getter's result is
                ' turned into text implicitly, even when the value is unset.
                strEdit = oStp.oFind.GetToolOverallAssemblyLength(nID, nP1)
            Case "PROP-EDGEANGLE"
                strEdit = oStp.oFind.GetToolCuttingEdgeAngle(nID, nP1)
            Case "PROP-TIPANGLE"
                strEdit = oStp.oFind.GetToolTipAngle(nID, nP1)
            Case "PROP-FLUTES"
                strEdit = oStp.oFind.GetToolFluteNumber(nID, nP1)
            Case "PROP-FLUTELEN"
                strEdit = oStp.oFind.GetToolFluteLength(nID, nP1)
            Case "PROP-HAND"
                strEdit = oStp.oFind.GetToolHandOfCut(nID, nP1)
            Case "PROP-MATERIAL"
                strEdit = oStp.oFind.GetToolMaterial(nID, nP1)
            Case "PROP-MATERIALSTD"
                strEdit = oStp.oFind.GetToolMaterialStandard(nID, nP1)
            Case "PROP-THROUGHCOOLANT"
                ' Pre-filled as "True" or "False", which CBool reads back on commit.
                strEdit = (oStp.oFind.GetToolCoolantThroughTool(nID, nP1) <> 0).ToString
            Case "PROP-LIFE"
                strEdit = oStp.oFind.GetToolExpectedLife(nID, nP1)
            Case "PROP-THREADPITCH"
                strEdit = oStp.oFind.GetToolThreadPitch(nID, nP1)
            Case "PROP-THREADSIZE"
                strEdit = oStp.oFind.GetToolThreadSize(nID, nP1)
            Case "PROP-THREADTAPERCOUNT"
                strEdit = oStp.oFind.GetToolThreadTaperCount(nID, nP1)
            Case "PROP-THREADFORM"
                strEdit = oStp.oFind.GetToolThreadFormType(nID, nP1)
            Case "PROP-RECFEED"
                strEdit = oStp.oFind.GetToolRecommendedFeed(nID, nP1)
            Case "PROP-RECSPEED"
                strEdit = oStp.oFind.GetToolRecommendedSpeed(nID, nP1)
            Case Else
                Exit Sub
        End Select
        treeVals.SelectedNode = node
        ' Label editing is switched on only for this edit and switched off again in
        ' Tree_AfterLabelEdit.
        treeVals.LabelEdit = True
        ' If an edit is already in progress it is left alone, so a second request does not
        ' overwrite the text the user is typing.
        If Not node.IsEditing Then
            node.Text = strEdit
            node.BeginEdit()
        End If
    End Sub

    ' Handles importing an SMX file.
    Private Sub pop_import_tool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_import_tool.Click
        ' Import and export are handed to the explorer control on the main form, which is given no
        ' tool or node.
        Main.ctlExplore.ImportTool()
    End Sub

    ' Handles export an SMX file.
    Private Sub pop_export_tool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_export_tool.Click
        Main.ctlExplore.ExportTool()
    End Sub

End Class

' Fills a list view with the tolerances of a working step, a workplan or the whole workpiece, one
' row per tolerance entity, read through oStp.oTol. Each Show method stores the request in nWSID
' and nWSType. If the control is hidden, it only sets NeedsReload, and DoVisibleChanged repeats
' the same request once the control becomes visible. InsertItem builds every row keyed by "#" plus
' the entity id, so ids already listed are skipped. EvaluateTols later re-grades and colours the
' listed rows, and a double-click raises DblClickItem with the row's id; Initialize must run
' before any of this.
Option Strict Off
Option Explicit On
Imports STEPNCLib

<System.Drawing.ToolboxBitmap(GetType(CtlToleranceList), "CtlToleranceList.ToolboxBitmap")> Public Class CtlToleranceList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Records which kind of request the last Show call made, so a deferred reload can call the
    ''' matching Show method again.
    ''' </summary>
    Private Enum ContentType
        Workingstep
        Workplan
        Workpiece
    End Enum
    Private oStp As StpData
    ''' <summary>
    ''' Set when a Show call arrives while the control is hidden; cleared once the list is actually
    ''' rebuilt.
    ''' </summary>
    Private NeedsReload As Boolean
    ''' <summary>
    ''' Id passed to the last Show call; 0 for the workpiece view, which takes no id.
    ''' </summary>
    Private nWSID As Integer
    Private nWSType As ContentType

    Public Event DblClickItem(ByVal Sender As Object, ByVal e As DblClickItemEventArgs)
    ''' <summary>
    ''' Carries the entity id of the double-clicked row to DblClickItem handlers.
    ''' </summary>
    Public NotInheritable Class DblClickItemEventArgs
        Inherits EventArgs
        Public nID As Integer
        Public Sub New(ByRef nID As Integer)
            Me.nID = nID
        End Sub
    End Class
    ''' <summary>
    ''' Stores the data and icon list and resets to an empty working-step request with no pending
    ''' reload.
    ''' </summary>
    Public Sub Initialize(ByRef data As StpData)
        oStp = data
        lstTols.SmallImageList = Icons.GetList()
        NeedsReload = False
        nWSID = 0
        nWSType = ContentType.Workingstep
    End Sub
    ''' <summary>
    ''' Clears and refills the list with the tolerances of working step nID, taken by index from 0
    ''' to count-1.
    ''' </summary>
    Public Sub ShowWorkingstep(ByRef nID As Integer)
        Dim i As Integer
        nWSID = nID
        nWSType = ContentType.Workingstep
        ' While hidden, only the request is remembered; the old rows stay until DoVisibleChanged
        ' calls back here.
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ResetItems()
        ' The list stays empty for id 0 or before Initialize.
        If nID = 0 Or oStp Is Nothing Then Return
        For i = 0 To oStp.oTol.GetWorkingstepToleranceCount(nID) - 1
            InsertItem(oStp.oTol.GetWorkingstepToleranceNext(nID, i))
        Next
        AdjustColumns()
    End Sub

    Public Sub ShowWorkplan(ByRef nID As Integer)
        Dim i As Integer
        nWSID = nID
        nWSType = ContentType.Workplan
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ResetItems()
        If nID = 0 Or oStp Is Nothing Then Return
        For i = 0 To oStp.oTol.GetWorkplanToleranceCount(nID) - 1
            InsertItem(oStp.oTol.GetWorkplanToleranceNext(nID, i))
        Next
        AdjustColumns()
    End Sub

    Public Sub ShowWorkpiece()
        Dim i As Integer
        nWSID = 0
        nWSType = ContentType.Workpiece
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ResetItems()
        ' Lists every tolerance in the data, not just those of one step or plan.
        For i = 0 To oStp.oTol.GetToleranceAllCount() - 1
            InsertItem(oStp.oTol.GetToleranceAllNext(i))
        Next i
        AdjustColumns()
    End Sub

    Private Sub DoVisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Only becoming visible with a pending request reloads; hiding the control leaves the rows
        ' untouched.
        If CType(sender, UserControl).Visible AndAlso NeedsReload Then
            Select Case nWSType
                Case ContentType.Workingstep
                    ShowWorkingstep(nWSID)
                Case ContentType.Workplan
                    ShowWorkplan(nWSID)
                Case ContentType.Workpiece
                    ShowWorkpiece()
            End Select
        End If
    End Sub
    Public Sub ResetItems()
        lstTols.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds one row for tolerance nID with type, value, datum text and "#id" columns; an id of 0, a
    ''' repeated id or a call before Initialize adds nothing.
    ''' </summary>
    Public Sub InsertItem(ByRef nID As Integer)
        Dim i As Integer
        If Not oStp Is Nothing Then
            If Not nID = 0 Then
                Dim sId, sType, sDatum, p As String
                Dim li As ListViewItem
                sId = "#" & nID
                sType = oStp.oTol.GetToleranceType(nID)
                ' Row Name is the "#id" key, so Find on it detects a tolerance that is already
                ' listed.
                If lstTols.Items.Find(sId, True).Length > 0 Then Exit Sub
                ' skip if it is already in the list
                sDatum = ""
                ' Joins the datum labels with single spaces and appends (M) or (L) for maximum or
                ' least material condition; other modifiers add nothing. For labels A and B with B
                ' at maximum material, the result is "A B(M)".
                For i = 0 To oStp.oTol.GetToleranceDatumCount(nID) - 1
                    If i > 0 Then
                        sDatum = sDatum & " " ' STP spec requires to start only with 1 white space !
                    End If
                    sDatum = sDatum & oStp.oTol.GetToleranceDatumNextLabel(nID, i)
                    p = oStp.oTol.GetToleranceDatumNextModifier(nID, i)
                    If p = "Maximum material condition" Then
                        sDatum = sDatum & "(M)"
                    ElseIf p = "Least material condition" Then
                        sDatum = sDatum & "(L)"
                    ElseIf p = "Regardless of feature size" Then
                    ElseIf p = "none" Then
                    End If
                Next
                ' The icon follows the tolerance type, and the item's own text stays empty. This
                ' puts type in SubItems(1), value in SubItems(2), datums in 3 and id in 4.
                li = lstTols.Items.Add("", Icons.GetIdxForTolType(sType))
                li.Name = sId
                li.SubItems.Add(sType)
                li.SubItems.Add(Utilities.ToleranceValueOnlyAsString(oStp, nID))
                li.SubItems.Add(sDatum)
                li.SubItems.Add(sId)
                ' Tag repeats the "#id" key, and EvaluateTols and the double-click handler read
                ' the entity id back from it.
                li.Tag = sId
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each listed row, has oTol evaluate the tolerance from probe results and rewrites the
    ''' value column. It then colours the row bold red, yellow or green by grade; any other grade
    ''' resets font and colour to the list defaults.
    ''' </summary>
    Public Sub EvaluateTols()
        Dim fBold As New Font(Font, FontStyle.Bold)
        Dim it As ListViewItem
        Dim nID As Integer
        Dim sGrade As String
        For Each it In lstTols.Items
            ' SELECT THE ITEM WHO
            ' GRADE HAS TO BE CHANGED
            nID = Utilities.EntityStringToNumber(CStr(it.Tag)) ' GET REAL ID BY ENTITY NUMBER
            oStp.oTol.EvaluateToleranceUsingProbeResults(nID)
            ' Index 2 is the value column because SubItems(0) is the item's own text.
            it.SubItems(2).Text = Utilities.ToleranceValueOnlyAsString(oStp, nID) ' CHANGE GRADE IN ITEM
            sGrade = oStp.oTol.GetToleranceGrade(nID) ' GET WHICH COLOR DEPENDS ON GRADE OF DIMENSION TOWORD THOSE ON FORM
            If sGrade = "tolerance red" Then
                it.Font = fBold
                it.ForeColor = Color.Red
            ElseIf sGrade = "tolerance yellow" Then
                it.Font = fBold
                it.ForeColor = Color.Yellow
            ElseIf sGrade = "tolerance green" Then
                it.Font = fBold
                it.ForeColor = Color.Green
            Else
                it.Font = Nothing
                it.ForeColor = Nothing
            End If

        Next
        AdjustColumns()
    End Sub
    ''' <summary>
    ''' Sizes each column to fit its header text.
    ''' </summary>
    Public Sub AdjustColumns()
        lstTols.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    ''' <summary>
    ''' Reports the focused row's id by passing its Tag through Utilities.EntityStringToNumber.
    ''' </summary>
    Private Sub lstTols_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstTols.DoubleClick
        RaiseEvent DblClickItem(Me, New DblClickItemEventArgs(Utilities.EntityStringToNumber(CStr(lstTols.FocusedItem.Tag))))
    End Sub
End Class

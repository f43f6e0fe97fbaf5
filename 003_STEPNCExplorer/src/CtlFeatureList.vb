' A Windows Forms user control that lists the features of the workingstep or workplan being shown,
' or of the main workplan, taking them from the finder in an StpData object that Initialize
' supplies. If the control is hidden, each Show call only stores the target id, its kind and a
' reload flag, and the VisibleChanged handler repeats that call once the control is shown. Every
' feature row is keyed as "#" plus its id, which stops duplicates. Double-clicking a row raises
' DblClickItem with the id taken back out of that key.
Option Strict Off
Option Explicit On

Imports STEPNCLib
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

<System.Drawing.ToolboxBitmap(GetType(CtlFeatureList), "CtlFeatureList.ToolboxBitmap")> Public Class CtlFeatureList
	Inherits System.Windows.Forms.UserControl
	Private oStp As StpData
	
	''' <summary>
	''' Set by a Show call that arrives while the control is hidden, and read together with nWSID
	''' and nWSType when it becomes visible.
	''' </summary>
	Dim NeedsReload As Boolean
	Dim nWSID As Integer
    Dim nWSType As ContentType
    Private Enum ContentType
        Workingstep
        Workplan
        Workpiece
    End Enum

	<ProgId("DblClickItemEventArgs_NET.DblClickItemEventArgs")> Public NotInheritable Class DblClickItemEventArgs
		Inherits System.EventArgs
		Public nID As Integer
		Public Sub New(ByRef nID As Integer)
			MyBase.New()
			Me.nID = nID
		End Sub
	End Class

	Public Event DblClickItem(ByVal Sender As Object, ByVal e As DblClickItemEventArgs)
	
	Public Sub Initialize(ByRef data As StpData)
		oStp = data
		lstFeats.SmallImageList = Icons.GetList
		NeedsReload = False
		nWSID = 0
        nWSType = ContentType.Workingstep
	End Sub
	
	Public Sub ShowWorkingstep(ByRef nID As Integer)
		Dim n As Integer
		Dim nF As Integer
        nWSID = nID
        nWSType = ContentType.Workingstep
		If Not Me.Visible Then
			NeedsReload = True
		Else
			NeedsReload = False
			Me.ResetItems()
			' With no id or no data, the list stays empty after the reset.
			If nID = 0 Or oStp Is Nothing Then Exit Sub
			For n = 0 To oStp.oFind.GetWorkingstepFinalFeatureCount(nID) - 1
				nF = oStp.oFind.GetWorkingstepFinalFeatureNext(nID, n)
                Me.InsertItem(nF)
			Next 
            ' The process feature goes in after the final features, and InsertItem drops it if it
            ' is zero or already listed.
            Me.InsertItem(oStp.oFind.GetWorkingstepProcessFeature(nID))
			Me.AdjustColumns()
		End If
	End Sub
	
	Public Sub ShowWorkplan(ByRef nID As Integer)
		Dim n As Integer
		Dim nF As Integer
        nWSID = nID
        nWSType = ContentType.Workplan
		If Not Me.Visible Then
			NeedsReload = True
		Else
			NeedsReload = False
			Me.ResetItems()
			If nID = 0 Or oStp Is Nothing Then Exit Sub
			For n = 0 To oStp.oFind.GetWorkplanFinalFeatureCount(nID) - 1
				nF = oStp.oFind.GetWorkplanFinalFeatureNext(nID, n)
                Me.InsertItem(nF)
			Next 
            For n = 0 To oStp.oFind.GetWorkplanProcessFeatureCount(nID) - 1
                nF = oStp.oFind.GetWorkplanProcessFeatureNext(nID, n)
                Me.InsertItem(nF)
            Next
            Me.AdjustColumns()
		End If
	End Sub
	
	
	Public Sub ShowWorkpiece()
        nWSID = 0
        nWSType = ContentType.Workpiece
		If Not Me.Visible Then
			NeedsReload = True
		Else
			NeedsReload = False
			If oStp Is Nothing Then
				Me.ResetItems()
			Else
				' ShowWorkplan overwrites nWSID and nWSType with the main workplan's id and the
				' Workplan kind, so a later replay shows that workplan directly.
				ShowWorkplan(oStp.oFind.GetMainWorkplan)
			End If
		End If
	End Sub
	
	
	Private Sub DoVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		' Only the hidden-to-visible change matters, because a hidden control defers its reload.
		If CType(sender, System.Windows.Forms.UserControl).Visible Then
			If NeedsReload Then
                Select Case nWSType
                    Case ContentType.Workingstep
                        ShowWorkingstep(nWSID)
                    Case ContentType.Workplan
                        ShowWorkplan(nWSID)
                    Case ContentType.Workpiece
                        ShowWorkpiece()
                End Select
			End If
		End If
	End Sub
	
	Public Sub ResetItems()
		lstFeats.Items.Clear()
	End Sub
	
	Public Sub InsertItem(ByRef nID As Integer)
		Dim oItem As ListViewItem
		Dim sKey As String
		Dim sName As String
		Dim sType As String
		If oStp Is Nothing Then Exit Sub
		If nID = 0 Then Exit Sub
		sKey = "#" & nID
		' Find matches on the item Name, so id 42 is stored once as "#42" even if it is both a
		' final and a process feature.
		If lstFeats.Items.Find(sKey, True).Length > 0 Then Exit Sub
		sName = oStp.oFind.GetFeatureName(nID)
        sType = oStp.oFind.GetFeatureType(nID)
        ' The item text stays empty; the icon comes from the feature type, and the key, type and
        ' name fill the later columns.
        oItem = lstFeats.Items.Add("", Icons.GetIdxForFeatureType(sType))
		oItem.Name = sKey
		oItem.SubItems.Add(sKey)
        oItem.SubItems.Add(sType)
		oItem.SubItems.Add(sName)
		oItem.Tag = sKey
	End Sub
	
	Public Sub AdjustColumns()
		lstFeats.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
	End Sub

    Private Sub lstFeats_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFeats.DoubleClick
        ' The Tag key, such as "#42", is turned back into a number by
        ' Utilities.EntityStringToNumber.
        RaiseEvent DblClickItem(Me, New DblClickItemEventArgs(Utilities.EntityStringToNumber(CStr(lstFeats.FocusedItem.Tag))))
    End Sub
End Class

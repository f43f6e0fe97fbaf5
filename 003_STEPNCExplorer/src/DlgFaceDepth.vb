' Lists the faces and depths estimated for each of a workpiece's six sides and highlights the face
' a user selects in the geometry view. Initialize must run first: it stores the controller and its
' data, subscribes to face picks and builds the row icons. EstimateDepth then records the
' workpiece id, fills the list, and enables highlighting, which does nothing until that id is set.
' Selecting a row recolors the workpiece and that face, and closing the dialog clears the
' highlight and unsubscribes.
Imports AxSTEPNCLib


Friend Class DlgFaceDepth
    Inherits System.Windows.Forms.Form


#Region "Constants"
    ''' <summary>
    ''' These indexes follow the order in which Initialize adds images, so the literal image index 2
    ''' used for each row in EstimateDepth is the PICK_FACE icon.
    ''' </summary>
    Public Const IDX_NONE As Short = 0
    Public Const IDX_PICK_EDGE As Short = 1
    Public Const IDX_PICK_FACE As Short = 2
    Public Const IDX_PICK_BODY As Short = 3
    Public Const IDX_DELETE As Short = 4
#End Region

#Region "Private Objects"
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    ''' <summary>
    ''' Stays zero until EstimateDepth gets a nonzero id, and HiliteFace exits early while it is
    ''' zero.
    ''' </summary>
    Private nWPID As Integer
    Private imgs As ImageList

    ' Constants
    Private Const COLOR_HILITE_FACE = &HFFFF80

#End Region


#Region "Public Subs"
    ' -------------------------------------------------------------
    ' Initialize the form with a controller and STEP file information
    ' -------------------------------------------------------------
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data

        ' Add event handling.
        AddHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace

        imgs = New ImageList
        imgs.ColorDepth = ColorDepth.Depth8Bit
        imgs.ImageSize = New Size(16, 16)
        imgs.TransparentColor = Color.Green
        ' The empty 16x16 bitmap takes index 0, so IDX_NONE maps to a blank image and the named
        ' icons keep the positions the constants expect.
        imgs.Images.Add("NONE", New Bitmap(16, 16))
        imgs.Images.Add("PICK_EDGE", My.Resources.PickEdge)
        imgs.Images.Add("PICK_FACE", My.Resources.PickFace)
        imgs.Images.Add("PICK_BODY", My.Resources.PickBody)
        imgs.Images.Add("DELETE", My.Resources.DeleteItem)
        lstFaces.SmallImageList = imgs
        lstFaces.FullRowSelect = True
    End Sub

#End Region

#Region "Private Subs"
    ' --------------------------------------------------------
    ' Cleanup when the dialog is closed.
    ' --------------------------------------------------------
    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        ' Passing 0 resets the workpiece to default colors without coloring any face, and On Error
        ' Resume Next lets handler removal run even if this call fails.
        Call HiliteFace(0)

        ' Remove event handling, leave everything else the same.
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace
    End Sub

    ' --------------------------------------------------------
    ' The user picked a face in a view area.
    ' --------------------------------------------------------
    Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
    End Sub

    ' --------------------------------------------------------
    ' Format the string displayed in the listbox.
    ' --------------------------------------------------------
    Private Function FaceDescription(ByVal nID As Integer, ByVal dVal As Double, ByVal nDesc As String) As String
        Dim sTemp As String
        Dim strText As String = "unknown"
        ' For example, nDesc "Top", nID 0 and depth 1.5 give "Top <no face>, Depth = 1.5". A
        ' nonzero id whose geometry type comes back as "unknown" also gets "<no face>". An id of
        ' type axis2_placement_3d is shown as an axis placement rather than a face.
        sTemp = nDesc & " "
        If nID <> 0 Then
            strText = oStp.oTol.GetFaceMeasureGeometryType(nID)
        End If
        If strText = "unknown" Then
            sTemp = sTemp & "<no face>"
        ElseIf strText = "axis2_placement_3d" Then
            sTemp = sTemp & "Axis Placement #" & nID
        Else
            sTemp = sTemp & "Face #" & nID
        End If
        sTemp = sTemp & ", Depth = " & dVal
        FaceDescription = sTemp
    End Function


#Region "Form Events"

    ' --------------------------------------------------------
    ' Estimate the feature depths of a workpiece and list the
    ' face found on each side.
    ' --------------------------------------------------------
    Public Sub EstimateDepth(ByVal id As Integer)
        Dim nFace1, nFace2, nFace3, nFace4, nFace5, nFace6 As Integer
        Dim dDepth1, dDepth2, dDepth3, dDepth4, dDepth5, dDepth6 As Double

        ' A zero id returns before nWPID or the list change, so the previous workpiece and rows
        ' remain.
        If id = 0 Then Exit Sub
        nWPID = id

        oCtl.DoWaitCursor()
        ' All twelve ByRef outputs are filled by this one call: six depths and six face ids, in
        ' the side order used for the rows below.
        oStp.oApt.EstimateDepths(id, dDepth1, dDepth2, dDepth3, dDepth4, dDepth5, dDepth6, nFace1, nFace2, nFace3, nFace4, nFace5, nFace6)

        lstFaces.Items.Clear()
        ' The item key "#" plus the face id is what the selection handler converts back into the
        ' id to highlight. Two sides sharing a face get the same key.
        lstFaces.Items.Add("#" & nFace1, FaceDescription(nFace1, dDepth1, "Top"), 2)
        lstFaces.Items.Add("#" & nFace2, FaceDescription(nFace2, dDepth2, "Bottom"), 2)
        lstFaces.Items.Add("#" & nFace3, FaceDescription(nFace3, dDepth3, "Front"), 2)
        lstFaces.Items.Add("#" & nFace4, FaceDescription(nFace4, dDepth4, "Back"), 2)
        lstFaces.Items.Add("#" & nFace5, FaceDescription(nFace5, dDepth5, "Left"), 2)
        lstFaces.Items.Add("#" & nFace6, FaceDescription(nFace6, dDepth6, "Right"), 2)

        oCtl.DoDefaultCursor()
    End Sub

    ' --------------------------------------------------------
    ' User selects a new item from the listbox.  This means highlight
    ' the selected face in the geometry view window.
    ' --------------------------------------------------------
    Private Sub lstFaces_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstFaces.ItemSelectionChanged
        ' Deselection is ignored, so the last highlight stays until another row is selected or the
        ' dialog closes.
        If e.IsSelected Then
            Call HiliteFace(EntityStringToNumber(e.Item.Name))
        End If
    End Sub

#End Region

    ' --------------------------------------------------------
    ' Highlights the selected face in the geometry window.
    ' --------------------------------------------------------
    Private Sub HiliteFace(ByVal nID As Integer)
        If nWPID = 0 Then Exit Sub
        ' Clearing the selection and resetting the whole workpiece to default color before
        ' coloring the new face keeps at most one face highlighted.
        Call oCtl.ViewCtl.ClearSelection()
        Call oCtl.ViewCtl.DefaultColor(nWPID, 1)
        If nID <> 0 Then
            Call oCtl.ViewCtl.ColorInstance(nID, COLOR_HILITE_FACE)
        End If
    End Sub


    Private Sub Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Done!  Close this dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Close raises FormClosing, so DlgFormClosing removes the highlight and the pick handler
        ' here too.
        Me.Close()
    End Sub

#End Region
End Class

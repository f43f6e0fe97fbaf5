''' <summary>
''' Shows the toolpath cross section at the tool's current position: the picture the view draws
''' of it, the parameters stored with the toolpath and the ones the view calculates.
''' </summary>
Public Class PalCrossSect
    Inherits Palette

    ''' <summary>
    ''' Frees the GDI bitmap handle that the view hands back, once ShowPicture has made its Image
    ''' from it; without this each redraw would keep a handle.
    ''' </summary>
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Set only by Initialize; until then ShowCrossSection and ShowPicture return at once because
    ''' they test it for Nothing.
    ''' </summary>
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData

    ''' <summary>
    ''' Must run before the panel is shown, so the position events keep it in step with the tool;
    ''' DlgFormClosing removes the same handlers.
    ''' </summary>
    Public Overrides Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        AddHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
        AddHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
    End Sub

    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors while unhooking are ignored so closing the panel always goes ahead.
        Try
            ' A panel closed before Initialize still has oCtl as Nothing, which is the failure the
            ' surrounding Try absorbs.
            RemoveHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
            RemoveHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowCrossSection()
        ' A hidden panel skips the work; PalShown fills it when it appears.
        If Not Me.Visible OrElse oCtl Is Nothing Then Exit Sub

        Dim strName As String = ""
        Dim dRCMax, dACMax, dXOfs, dYOfs, dRDMax, dRDAvg, dRDOfs As Double
        ' Both calls fill their ByRef arguments: the first with the parameters stored with the
        ' toolpath, the second with the values the view calculates.
        oCtl.ViewCtl.GetCurrentCrossSectionParams(strName, dRCMax, dACMax, dXOfs, dYOfs, dRDMax, dRDAvg, dRDOfs)

        Dim strCalcName As String = ""
        Dim dCalcADMax, dCalcRDMax, dCalcXMaxOfs, dCalcYMaxOfs, dCalcArea, dCalcXCGOfs, dCalcYCGOfs As Double
        oCtl.ViewCtl.GetCurrentCrossSectionCalcParams(strCalcName, dCalcADMax, dCalcRDMax, dCalcXMaxOfs, dCalcYMaxOfs, dCalcArea, dCalcXCGOfs, dCalcYCGOfs)

        ' Batching the sixteen rows between BeginUpdate and EndUpdate makes the list repaint once.
        lstParams.BeginUpdate()
        lstParams.Items.Clear()
        AddParam(grpToolpath, "Name", strName)
        ' The format keeps at least one decimal and at most four, so 3 shows as 3.0 and 0.123456
        ' as 0.1235.
        AddParam(grpToolpath, "RC max", Format$(dRCMax, "0.0###"))
        AddParam(grpToolpath, "AC max", Format$(dACMax, "0.0###"))
        AddParam(grpToolpath, "X offset", Format$(dXOfs, "0.0###"))
        AddParam(grpToolpath, "Y offset", Format$(dYOfs, "0.0###"))
        AddParam(grpToolpath, "RD max", Format$(dRDMax, "0.0###"))
        AddParam(grpToolpath, "RD avg", Format$(dRDAvg, "0.0###"))
        AddParam(grpToolpath, "RD offset", Format$(dRDOfs, "0.0###"))
        AddParam(grpCalc, "Name", strCalcName)
        AddParam(grpCalc, "AD max", Format$(dCalcADMax, "0.0###"))
        AddParam(grpCalc, "RD max", Format$(dCalcRDMax, "0.0###"))
        AddParam(grpCalc, "X max offset", Format$(dCalcXMaxOfs, "0.0###"))
        AddParam(grpCalc, "Y max offset", Format$(dCalcYMaxOfs, "0.0###"))
        AddParam(grpCalc, "Area", Format$(dCalcArea, "0.0###"))
        AddParam(grpCalc, "X CG offset", Format$(dCalcXCGOfs, "0.0###"))
        AddParam(grpCalc, "Y CG offset", Format$(dCalcYCGOfs, "0.0###"))
        lstParams.EndUpdate()

        ShowPicture()
    End Sub

    Private Sub AddParam(ByVal grp As ListViewGroup, ByVal strLabel As String, ByVal strValue As String)
        ' The first string fills the label column, the second the value column, and the item is
        ' listed under the given group.
        Dim item As New ListViewItem(New String() {strLabel, strValue}, grp)
        lstParams.Items.Add(item)
    End Sub

    Private Sub ShowPicture()
        If oCtl Is Nothing Then Exit Sub

        Dim img As Image = Nothing
        ' With a zero width or height img stays Nothing, so the old picture is cleared below.
        If picSection.Width > 0 And picSection.Height > 0 Then
            ' The view draws the section at the size asked for and hands over a new GDI bitmap,
            ' which is copied and then freed. Where bitmap handles are not supported no picture
            ' is shown.
            Try
                Dim hBmp As UInteger = oCtl.ViewCtl.GetCurrentCrossSection(picSection.Width, picSection.Height)
                If hBmp <> 0 Then
                    ' The UInteger handle goes through Long so values above Integer.MaxValue keep
                    ' their value.
                    Dim h As New IntPtr(CLng(hBmp))
                    img = Image.FromHbitmap(h)
                    DeleteObject(h)
                End If
            Catch ex As Exception
                img = Nothing
            End Try
        End If

        ' The new image is set before the old one is disposed, so the picture box never holds a
        ' disposed image.
        Dim oldImg As Image = picSection.Image
        picSection.Image = img
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike ShowCrossSection, this runs whether or not the panel is visible.
    ''' </summary>
    Private Sub ClearCrossSection()
        lstParams.Items.Clear()
        Dim oldImg As Image = picSection.Image
        picSection.Image = Nothing
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub

    Private Sub PalShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowCrossSection()
    End Sub

    Private Sub PictureResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSection.Resize
        ' Hidden resizes are ignored; PalShown draws at the current size later.
        If Me.Visible Then ShowPicture()
    End Sub

    Private Sub ExplorePositionChanged(ByVal sender As System.Object)
        ShowCrossSection()
    End Sub

    Private Sub ExplorePositionUnknown(ByVal sender As System.Object)
        ClearCrossSection()
    End Sub
End Class

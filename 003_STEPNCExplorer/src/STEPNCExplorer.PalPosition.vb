''' <summary>
''' Displays the current tool position, direction, feed, spindle speed and travel distance from a
''' CtlSTEPNCExplore control, and lets the progress bar move the tool along its path. Initialize
''' must run first: it stores the control and its data, subscribes to position events and restores
''' the setup-transform checkbox, and closing the form undoes the subscriptions and saves that
''' setting. Position events, the palette becoming visible and the checkbox changing all lead to
''' ShowToolPos, which reads the units from the current process each time. While the palette is
''' hidden, each update is skipped. ShowFacePos fills the same fields with a face's placement
''' instead.
''' </summary>
Public Class PalPosition

    Dim oCtl As CtlSTEPNCExplore
    Dim oStp As StpData

    ''' <summary>
    ''' Unit suffixes cached from the last process shown; ClearPos empties them.
    ''' </summary>
    Dim sLengthUnit As String = ""
    Dim sFeedUnit As String = ""
    Dim sSpinUnit As String = ""


    Public Overrides Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oStp = ctl.Data
        oCtl = ctl
        AddHandler Me.oCtl.PositionChanged, AddressOf ExplorePositionChanged
        AddHandler Me.oCtl.PositionUnknown, AddressOf ExplorePositionUnknown

        ClearPos()

        ' Restored before any display, so the first ShowToolPos already honours the saved choice.
        ckUseSetups.Checked = UserSettings.QueryBoolean("Settings", "Show Setup Transforms", False)

    End Sub
    Private Sub DlgFormClosing(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Unsubscribing stops the control from calling into this closed form; any error here
            ' is ignored.
            RemoveHandler Me.oCtl.PositionChanged, AddressOf ExplorePositionChanged
            RemoveHandler Me.oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
            UserSettings.SaveBoolean("Settings", "Show Setup Transforms", ckUseSetups.Checked)


        Catch ex As Exception

            'this is not an important error.  Just let it go
        End Try


    End Sub

    Public Sub ShowToolPos()
        Dim Feedrate As Double
        Dim Override As Double
        Dim Ispos As Double
        Dim Jspos As Double
        Dim Kspos As Double
        Dim DistTot As Double
        Dim nWProc As Integer
        Dim Spindle As Double
        Dim Dpos As Double
        Dim Xpos, Ypos, Zpos As Double

        If Not Me.Visible Then Exit Sub

        If oCtl Is Nothing Then Exit Sub

        DistTot = oCtl.ViewCtl.GetMaxT()

        oCtl.ViewCtl.GetCurrentPos(nWProc, Dpos, Xpos, Ypos, Zpos, Ispos, Jspos, Kspos, Feedrate, Override, Spindle)
        ' When checked, the setup-transformed coordinates overwrite the raw XYZ and IJK values
        ' just read.
        If ckUseSetups.Checked Then
            oCtl.ViewCtl.GetCurrentPosSetup(Xpos, Ypos, Zpos, Ispos, Jspos, Kspos)
        End If

        ' A zero process number means no current process, so the fields are reset instead of
        ' showing values with no units.
        If nWProc Then
            sLengthUnit = Me.oStp.oFind.GetExecutableDistanceUnit(nWProc)
            sFeedUnit = Me.oStp.oFind.GetProcessFeedUnit(nWProc)
            sSpinUnit = Me.oStp.oFind.GetProcessSpeedUnit(nWProc)
        Else
            ClearPos()
            Exit Sub
        End If


        txtXpos.Text = Format(Xpos, "0.0###") & " " & sLengthUnit
        txtYpos.Text = Format(Ypos, "0.0###") & " " & sLengthUnit
        txtZpos.Text = Format(Zpos, "0.0###") & " " & sLengthUnit
        txtIpos.Text = Format(Ispos, "0.####")
        txtJpos.Text = Format(Jspos, "0.####")
        txtKpos.Text = Format(Kspos, "0.####")

        ' For example, Feedrate 100 and Override 1.5 show 150 with "(150%)" as the feed and 100 as
        ' the base.
        If Override <> 1.0 Then
            txtFeed.Text = Utilities.FeedAsString(Feedrate * Override, sFeedUnit) & " (" & CInt(Override * 100) & "%)"
            txtBase.Text = Utilities.FeedAsString(Feedrate, sFeedUnit)
        Else
            txtFeed.Text = Utilities.FeedAsString(Feedrate, sFeedUnit)
            txtBase.Text = "same"
        End If

        txtSpindle.Text = Utilities.SpindleAsString(Spindle, sSpinUnit)
        txtDist.Text = Format(Dpos, "0.#") & " / " & Format(DistTot, "0.#")

        ' Avoids dividing by zero on an empty path; otherwise the bar shows percent travelled,
        ' e.g. Dpos 50 of 200 gives 25.
        If DistTot = 0.0 Then
            progbar.Value = 0
        Else
            progbar.Value = CInt((Dpos / DistTot) * 100)
        End If

    End Sub

    ''' <summary>
    ''' Reuses the tool fields: the feed and base boxes show the face number and geometry type.
    ''' </summary>
    Public Sub ShowFacePos(ByVal nID As Integer)
        Dim Xpos, Ypos, Zpos As Double

        If Not Me.Visible Then Exit Sub

        If oStp Is Nothing Then Exit Sub

        ' A nonzero result means a placement was found; otherwise the coordinates show "---".
        If (oStp.oTol.GetFacePlacement(nID, Xpos, Ypos, Zpos) <> 0) Then
            txtXpos.Text = Format(Xpos, "0.0###")
            txtYpos.Text = Format(Ypos, "0.0###")
            txtZpos.Text = Format(Zpos, "0.0###")
        Else
            txtXpos.Text = "---"
            txtYpos.Text = "---"
            txtZpos.Text = "---"
        End If

        txtIpos.Text = "---"
        txtJpos.Text = "---"
        txtKpos.Text = "---"
        txtFeed.Text = "Face #" & nID
        txtBase.Text = oStp.oTol.GetFaceMeasureGeometryType(nID)
        txtSpindle.Text = ""
        txtDist.Text = ""

    End Sub

    ''' <summary>
    ''' Units are cleared even when hidden; only the text fields wait for visibility.
    ''' </summary>
    Public Sub ClearPos()
        sLengthUnit = ""
        sFeedUnit = ""
        sSpinUnit = ""

        If Not Me.Visible Then Exit Sub

        txtXpos.Text = "0.0"
        txtYpos.Text = "0.0"
        txtZpos.Text = "0.0"
        txtIpos.Text = "0"
        txtJpos.Text = "0"
        ' K of 1 shows the default direction (0, 0, 1).
        txtKpos.Text = "1"
        txtFeed.Text = "- -"
        txtSpindle.Text = "- -"
        txtDist.Text = "- -"

        progbar.Value = 0

    End Sub

    Private Sub progbar_Scroll(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles progbar.Scroll

        Dim DistTot As Double

        If Not Me.Visible Then Exit Sub

        If oCtl Is Nothing Then Exit Sub

        DistTot = oCtl.ViewCtl.GetMaxT()


        If progbar.Value = 0 Then
            oCtl.ViewCtl.SetT(0.0)
        Else

            Dim n As Double

            ' Converts the bar's percent back to a distance, e.g. a total of 200 at value 25 gives
            ' SetT(50).
            n = (DistTot / 100) * progbar.Value

            oCtl.ViewCtl.SetT(n)

        End If


        ' Refreshes the fields right away to match the new tool position.
        ShowToolPos()

    End Sub

    Private Sub ExplorePositionChanged(ByVal sender As Object)
        ShowToolPos()
    End Sub

    Private Sub ExplorePositionUnknown(ByVal sender As Object)
        ClearPos()
    End Sub

    Private Sub PalVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Updates are skipped while hidden, so the fields are refreshed when the palette is shown
        ' again.
        If Me.Visible Then

            ShowToolPos()

        End If
    End Sub

    Private Sub UseSetupsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckUseSetups.CheckedChanged
        If Me.Visible Then
            ShowToolPos()

        End If
    End Sub

End Class

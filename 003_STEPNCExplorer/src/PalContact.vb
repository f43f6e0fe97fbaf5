''' <summary>
''' Displays the tool's current position, axis direction, feed, spindle speed and contact state in a
''' palette window, and refreshes it each time the explorer control raises its position-changed
''' event. Initialize must run first: it stores the control and its data and subscribes to the
''' control's position events, which are unsubscribed when the form closes. ShowToolPos reads the
''' current state from the control's view and calls DoMoveSim(False) once, when a contact first
''' appears. ClearPos resets the fields to their default text.
''' </summary>
Public Class PalContact
    Inherits Palette

    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    ''' <summary>
    ''' True while the previous ShowToolPos call saw a nonzero contact zone, so DoMoveSim(False)
    ''' runs only on the change into contact and not on every update during it.
    ''' </summary>
    Private bPriorContact As Boolean

    Public Overrides Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        AddHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
        AddHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
        ' Reset so that the first contact after initialization triggers the simulation call.
        bPriorContact = False
    End Sub

    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Detaching here keeps later position events from reaching a closed palette.
            RemoveHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
            RemoveHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
            bPriorContact = False
        Catch ex As Exception

        End Try

    End Sub

    '-----------------------------------------------------------

    Public Sub ShowToolPos()
        Dim iCZone As Integer
        Dim iWS As Integer

        Dim dParam As Double
        Dim dFeed As Double
        Dim dOverride As Double
        Dim dSpindle As Double
        Dim dX As Double
        Dim dY As Double
        Dim dZ As Double
        Dim dI As Double
        Dim dJ As Double
        Dim dK As Double

        ' A hidden palette skips the query.
        If Me.Visible Then
            If oCtl Is Nothing Then Exit Sub
            oCtl.ViewCtl.GetCurrentPos(iWS, dParam, dX, dY, dZ, _
                                       dI, dJ, dK, _
                                       dFeed, dOverride, dSpindle)
            txtXpos.Text = Format$(dX, "0.0###")
            txtYpos.Text = Format$(dY, "0.0###")
            txtZpos.Text = Format$(dZ, "0.0###")
            txtIpos.Text = Format$(dI, "0.####")
            txtJpos.Text = Format$(dJ, "0.####")
            txtKpos.Text = Format$(dK, "0.####")
            ' An override of exactly 1.0 means the feed is unscaled. Otherwise, feed 100 with
            ' override 0.75 shows the effective 75 with "(75%)", and the base 100 in txtBase.
            If dOverride = 1.0 Then
                txtFeed.Text = Utilities.FeedAsString(dFeed, "")
                txtBase.Text = "same"
            Else
                txtFeed.Text = Utilities.FeedAsString(dFeed * dOverride, "") & " (" & CInt(dOverride * 100) & "%)"
                txtBase.Text = Utilities.FeedAsString(dFeed, "")
            End If
            txtSpindle.Text = Utilities.SpindleAsString(dSpindle, "")

            ' Any nonzero value counts as contact and is shown as the zone number.
            iCZone = oCtl.ViewCtl.GetCurrentContactState()
            If iCZone <> 0 Then
                txtContact.Text = "CONTACT: " & iCZone
                txtContact.ForeColor = Color.Red
                If Not bPriorContact Then
                    oCtl.DoMoveSim(False)
                End If
                bPriorContact = True
            Else
                txtContact.Text = "No"
                txtContact.ForeColor = SystemColors.ControlText
                bPriorContact = False

            End If
        End If


    End Sub

    Public Sub ClearPos()
        txtXpos.Text = "0.0"
        txtYpos.Text = "0.0"
        txtZpos.Text = "0.0"

        txtIpos.Text = "0"      'I Coordinate
        txtJpos.Text = "0"     'J Coordinate
        ' The defaults give the axis direction (0,0,1).
        txtKpos.Text = "1"    'K Coordinate
        txtFeed.Text = "- -"
        txtSpindle.Text = "- -"
        txtContact.Text = "- -"
    End Sub

    Private Sub ExplorePositionChanged(ByVal sender As System.Object)
        ShowToolPos()
    End Sub

    Private Sub ExplorePositionUnknown(ByVal sender As System.Object)
        ' don't know what positions are now.
    End Sub
End Class

''' <summary>
''' Dialog built at runtime in the table layout: a machine title, mounting-offset spinners in rows
''' 2–4, and one spinner per machine axis from row 6. Initialize must run first, because it stores
''' the control, builds the rows and subscribes to position events, and closing unsubscribes.
''' Spinner edits are written to ViewCtl and then read back, and position changes pull axis values
''' into spinners found by their cell.
''' </summary>
Friend Class DlgMachineAxis
    Dim oCtl As CtlSTEPNCExplore

    Dim BoldFont As Font

    'Axis Controls
    Dim posx As NumericUpDown
    Dim posy As NumericUpDown
    Dim posz As NumericUpDown

    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl

        ' Created before RefreshControls because addtitle applies this font to every title label.
        BoldFont = New Font(Me.Font, System.Drawing.FontStyle.Bold)
        RefreshControls()

        ' Subscribed only after the rows exist, since ExplorePositionChanged looks up axis
        ' spinners at rows 6+n.
        AddHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
        AddHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
    End Sub

    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any exception from unsubscribing is ignored so the form still closes.
        Try
            RemoveHandler oCtl.PositionChanged, AddressOf ExplorePositionChanged
            RemoveHandler oCtl.PositionUnknown, AddressOf ExplorePositionUnknown
        Catch ex As Exception

        End Try
    End Sub

    Private Sub addtitle(ByVal txt As String, ByVal row As Integer, Optional ByVal img As Image = Nothing)
        Dim lbl As New Label
        lbl.Text = txt
        lbl.Font = BoldFont
        lbl.Dock = DockStyle.Top
        lbl.TextAlign = ContentAlignment.MiddleLeft

        ' With an image, the icon takes column 0 and the text takes column 1; without one, the
        ' text spans both columns.
        If Not img Is Nothing Then
            Dim icon As New Label
            icon.Image = img
            icon.ImageAlign = ContentAlignment.MiddleCenter

            table.Controls.Add(icon, 0, row)

            table.Controls.Add(lbl, 1, row)

        Else
            table.Controls.Add(lbl, 0, row)
            table.SetColumnSpan(lbl, 2)
        End If
    End Sub

    Private Function addspinner(ByVal txt As String, ByVal val As Double, ByVal inc As Double, ByVal row As Integer) As NumericUpDown
        Dim lbl As New Label
        lbl.Text = txt
        lbl.TextAlign = ContentAlignment.MiddleRight

        Dim spinner As New NumericUpDown
        spinner.Dock = DockStyle.Top
        ' The full Decimal range means any incoming value is accepted without clamping or an
        ' out-of-range error.
        spinner.Maximum = Decimal.MaxValue
        spinner.Minimum = Decimal.MinValue
        spinner.Value = val
        spinner.Increment = inc
        spinner.DecimalPlaces = 3

        table.Controls.Add(lbl, 0, row)
        table.Controls.Add(spinner, 1, row)

        Return spinner
    End Function

    Public Sub RefreshControls()
        Dim inc As Double

        table.Controls.Clear()
        posx = Nothing
        posy = Nothing
        posz = Nothing
        addtitle(oCtl.ViewCtl.GetMachineDescription(oCtl.ViewCtl.GetMachineMode), 0)

        addtitle(CType("Adjust Mounting Offset", String), 1, My.Resources.MovePan)

        Try
            Dim x, y, z, range As Double
            oCtl.ViewCtl.GetWorkpieceOffset(x, y, z, range)
            ' The step is a twentieth of the reported range, so a range of 200 gives 10 per click.
            inc = CDec(range / 20)
            posx = addspinner("Ofs X", x, inc, 2)
            posy = addspinner("Ofs Y", y, inc, 3)
            posz = addspinner("Ofs Z", z, inc, 4)

            AddHandler posx.ValueChanged, AddressOf MountValueChanged
            AddHandler posy.ValueChanged, AddressOf MountValueChanged
            AddHandler posz.ValueChanged, AddressOf MountValueChanged

        Catch ex As Exception
            ' If the offset cannot be read, disabled zero spinners still fill rows 2–4 so the axis
            ' rows keep starting at row 6, and no handlers are attached.
            posx = addspinner("Ofs X", 0, 0, 2)
            posx.Enabled = False
            posy = addspinner("Ofs Y", 0, 0, 3)
            posy.Enabled = False
            posz = addspinner("Ofs Z", 0, 0, 4)
            posz.Enabled = False
        End Try

        addtitle("Nudge Machine Axes", 5, My.Resources.Motion)

        For n As Integer = 0 To oCtl.ViewCtl.getAxisCount - 1
            Dim max As Double = CDec(oCtl.ViewCtl.GetAxisMax(n))
            Dim min As Double = CDec(oCtl.ViewCtl.getAxisMin(n))
            Dim val As Double = CDec(oCtl.ViewCtl.GetAxisValue(n))

            ' For max 500 and min -500 the step is 50; Abs keeps it non-negative even when min
            ' exceeds max, because a NumericUpDown rejects a negative Increment.
            inc = Math.Abs((max - min) / 20)
            Dim sp As NumericUpDown = addspinner(oCtl.ViewCtl.GetAxisName(n), val, inc, 6 + n)
            ' The axis index is kept in Tag for AxisValueChanged.
            sp.Tag = n

            AddHandler sp.ValueChanged, AddressOf AxisValueChanged
        Next

        ' diff is the border and caption height, so the form grows until its client area holds the
        ' whole table below its top.
        Dim diff As Integer = Me.Height - Me.ClientRectangle.Height
        Dim needed As Size = table.GetPreferredSize(Me.Size)
        Me.Height = diff + table.Top + needed.Height
    End Sub

    Private Sub ExplorePositionChanged(ByVal sender As Object)
        For n As Integer = 0 To oCtl.ViewCtl.getAxisCount - 1
            ' The spinner is found by its cell, which relies on the row layout from
            ' RefreshControls; changing its Value raises ValueChanged, which writes that same
            ' value back through AxisValueChanged.
            Dim spinner As NumericUpDown = table.GetControlFromPosition(1, 6 + n)
            spinner.Value = oCtl.ViewCtl.GetAxisValue(n)
        Next
    End Sub

    Private Sub ExplorePositionUnknown(ByVal sender As Object)

    End Sub

    Private Sub AxisValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim spinner As NumericUpDown = sender
        Try
            ' A rejected value is ignored here, and the read-back below then snaps the spinner to
            ' the value the view actually holds.
            oCtl.ViewCtl.SetAxisValue(spinner.Tag, spinner.Value)

        Catch ex As Exception

        End Try
        spinner.Value = oCtl.ViewCtl.GetAxisValue(spinner.Tag)
    End Sub

    Private Sub MountValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A change to any one spinner writes all three offsets together.
            oCtl.ViewCtl.SetWorkpieceOffset(posx.Value, posy.Value, posz.Value)
        Catch ex As Exception
            ' Puts back the offset the view still holds.
            Dim x, y, z, range As Double
            oCtl.ViewCtl.GetWorkpieceOffset(x, y, z, range)
            posx.Value = x
            posy.Value = y
            posz.Value = z
        End Try
    End Sub
End Class

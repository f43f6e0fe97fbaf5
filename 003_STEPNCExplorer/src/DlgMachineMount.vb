Option Strict Off
Option Explicit On

Friend Class DlgMachineMount
	Inherits System.Windows.Forms.Form
    Private oCtl As CtlSTEPNCExplore

    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        ' Stored first because setting each Value below raises ValueChanged, which sends the
        ' offset through oCtl.
        oCtl = ctl

        'Get the description for the current machine
        Dim strMachineDesc As String
        strMachineDesc = ctl.ViewCtl.GetMachineDescription(ctl.ViewCtl.GetMachineMode())
        lblDesc.Text = "Mount Offset: " & strMachineDesc

        'Set the center point (current tool location increment amount)
        Dim dX, dY, dZ, dSize As Double, dAMT As Decimal

        'Get the current values
        Try
            ctl.ViewCtl.GetWorkpieceOffset(dX, dY, dZ, dSize)
        Catch ex As Exception
            numX.Enabled = False
            numY.Enabled = False
            numZ.Enabled = False
            Return
        End Try
        ' Step is a twentieth of the workpiece size, so 90 gives 4.5.
        dAMT = dSize / 20

        ' Enable Controls
        numX.Enabled = True
        ' Range is widened before Value is set, since a Value outside Minimum or Maximum throws.
        numX.Maximum = Decimal.MaxValue
        numX.Minimum = Decimal.MinValue
        numX.Value = dX
        numX.Increment = dAMT

        numY.Enabled = True
        numY.Maximum = Decimal.MaxValue
        numY.Minimum = Decimal.MinValue
        numY.Value = dY
        numY.Increment = dAMT

        numZ.Enabled = True
        numZ.Maximum = Decimal.MaxValue
        numZ.Minimum = Decimal.MinValue
        numZ.Value = dZ
        numZ.Increment = dAMT
    End Sub


    ''' <summary>
    ''' Any box change sends all three values together.
    ''' </summary>
    Private Sub numX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numX.ValueChanged, numY.ValueChanged, numZ.ValueChanged
        Try
            oCtl.ViewCtl.SetWorkpieceOffset(numX.Value, numY.Value, numZ.Value)
        Catch ex As Exception
            'uh oh...
        End Try
    End Sub
End Class

''' <summary>
''' Sets the point where machining starts. The point given here is also kept in the settings as
''' the default that SetDefaultStartPoint applies.
''' </summary>
Friend Class DlgStartPoint
    Inherits System.Windows.Forms.Form

    Private Const SETTINGS_SECTION As String = "Start Point"

    Private oStp As StpData

    Public Sub Initialize(ByRef data As StpData)
        oStp = data

        ' The library has no getter for the start point, so the boxes show the saved default, or
        ' the origin when none is saved.
        Dim x, y, z As Double
        QueryDefault(x, y, z)
        txtX.Text = CStr(x)
        txtY.Text = CStr(y)
        txtZ.Text = CStr(z)
    End Sub

    ''' <summary>
    ''' Gives the library the saved default start point. With none saved the library keeps its own.
    ''' </summary>
    Public Sub SetDefaultStartPoint(ByRef data As StpData)
        Dim x, y, z As Double
        If QueryDefault(x, y, z) Then
            data.oApt.FirstPathStartPoint(x, y, z)
        End If
    End Sub

    ''' <summary>
    ''' True only when all three coordinates are saved and read as numbers.
    ''' </summary>
    Private Function QueryDefault(ByRef x As Double, ByRef y As Double, ByRef z As Double) As Boolean
        Dim bX As Boolean = Utilities.IsStringToDoubleValid(UserSettings.QueryString(SETTINGS_SECTION, "X"), x)
        Dim bY As Boolean = Utilities.IsStringToDoubleValid(UserSettings.QueryString(SETTINGS_SECTION, "Y"), y)
        Dim bZ As Boolean = Utilities.IsStringToDoubleValid(UserSettings.QueryString(SETTINGS_SECTION, "Z"), z)
        Return bX And bY And bZ
    End Function

    Private Function GetValue(ByVal tb As TextBox, ByVal name As String, ByRef dbl As Double) As Boolean
        If Not Utilities.IsStringToDoubleValid(tb.Text.Trim(), dbl) Then
            MsgBox("Please specify a numeric value for " & name, MsgBoxStyle.Exclamation)
            tb.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim x, y, z As Double
        ' A bad box keeps the dialog open and nothing is written.
        If Not GetValue(txtX, "X", x) Then Exit Sub
        If Not GetValue(txtY, "Y", y) Then Exit Sub
        If Not GetValue(txtZ, "Z", z) Then Exit Sub

        oStp.oApt.FirstPathStartPoint(x, y, z)
        If oStp.HasData() Then oStp.Changed()

        UserSettings.SaveString(SETTINGS_SECTION, "X", CStr(x))
        UserSettings.SaveString(SETTINGS_SECTION, "Y", CStr(y))
        UserSettings.SaveString(SETTINGS_SECTION, "Z", CStr(z))

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class

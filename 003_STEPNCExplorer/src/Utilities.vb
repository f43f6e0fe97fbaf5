''' <summary>
''' Shared helpers for the explorer's user interface: they turn entities queried through StpData
''' into display strings, parse user text into numbers and booleans, map file extensions to a
''' FileFormat, store and restore form bounds through UserSettings, set up open and save dialogs,
''' and owner-draw tree node text. The tree-walking functions return entity numbers read from node
''' names, and callers can pass those numbers as nID to the *AsString formatters. Both sides use 0
''' to mean no entity, so a lookup that finds nothing yields an empty string. SaveFormLayout and
''' RestoreFormLayout must be given the same form name to share stored values.
''' </summary>
Friend Module Utilities

    ''' <summary>
    ''' GetFileFormat chooses between these two formats from a file extension: P21TEXT covers the
    ''' text extensions it lists, and P28XML is the fallback for everything else.
    ''' </summary>
    Public Enum FileFormat
        P28XML
        P21TEXT
    End Enum

    ''' <summary>
    ''' Named value that sorts by name; ToString returns the name, so the name is what appears when
    ''' a list control displays the pair.
    ''' </summary>
    Public Class NameValuePair(Of TValue)
        Implements IComparable

        ''' <summary>
        ''' Sort and display key; it can be empty only through the parameterless constructor or the
        ''' Name setter, because the two-argument constructor refuses empty names.
        ''' </summary>
        Private _name As String
        Private _value As TValue

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public Property Value() As TValue
            Get
                Return _value
            End Get
            Set(ByVal value As TValue)
                _value = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves Name empty and Value at its default, so a pair built this way skips every check
        ''' the other constructor makes.
        ''' </summary>
        Public Sub New()
            _name = String.Empty
            _value = Nothing
        End Sub

        ''' <summary>
        ''' Rejects a missing or empty name with ArgumentNullException, even when the name is only
        ''' empty. For a value-type TValue the Nothing test on value is never true, so only
        ''' reference or nullable values can be refused.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As TValue)
            If name Is Nothing OrElse name.Length <= 0 Then
                Throw New System.ArgumentNullException("name")
            End If
            If value Is Nothing Then
                Throw New System.ArgumentNullException("value")
            End If
            Me._name = name
            Me._value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Me._name
        End Function

        ''' <summary>
        ''' Orders pairs by the culture-sensitive String.CompareTo of their names. Anything that is
        ''' not a pair with the same TValue, including Nothing, compares as equal (0), so a mixed
        ''' list sorts without throwing.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            If obj IsNot Nothing AndAlso TypeOf obj Is NameValuePair(Of TValue) Then
                Dim other As NameValuePair(Of TValue) = TryCast(obj, NameValuePair(Of TValue))
                Return Me.Name.CompareTo(other.Name)
            Else
                Return 0
            End If
        End Function

    End Class

    ''' <summary>
    ''' A Nothing filename counts as P28XML. The extension test ignores case, so "part.STP" and
    ''' "part.p21" give P21TEXT, while "part.238", "part.xml" or a name with no extension fall
    ''' through to P28XML.
    ''' </summary>
    Public Function GetFileFormat(ByVal filename As String) As FileFormat

        If filename Is Nothing Then Return FileFormat.P28XML

        Dim ext As String = IO.Path.GetExtension(filename)

        Select Case ext.ToLowerInvariant
            Case ".stp", ".step", ".p21", ".203"
                Return FileFormat.P21TEXT

            Case Else
                Return FileFormat.P28XML
        End Select

    End Function

    ''' <summary>
    ''' Drops the first character and reads the number after it with Val, which stops at the first
    ''' character that cannot be part of a number: "#123" gives 123 and "#12abc" gives 12. An empty
    ''' or Nothing string gives 0, the same 0 the *AsString helpers treat as no entity. The ByRef
    ''' argument is never changed.
    ''' </summary>
    Public Function EntityStringToNumber(ByRef strEID As String) As Integer
        Dim ival As Integer

        If Len(strEID) = 0 Then
            ival = 0
        Else
            ival = CInt(Val(Right(strEID, Len(strEID) - 1)))
        End If

        Return ival

    End Function

    ''' <summary>
    ''' Returns False instead of throwing on bad or Nothing input; retval then keeps whatever it
    ''' held before, because Parse fails before the assignment.
    ''' </summary>
    Public Function IsStringToDoubleValid(ByVal strval As String, ByRef retval As Double) As Boolean

        Try

            ' A comma switches to the current culture's rules, so a comma-decimal culture can read
            ' "2,5". Text without a comma is read with the invariant culture, where the point is
            ' the decimal separator, so "2.5" means 2.5 on any machine.
            If strval.IndexOf(",") <> -1 Then
                retval = Double.Parse(strval)
            Else
                Dim ci As Globalization.CultureInfo = New Globalization.CultureInfo("")
                retval = Double.Parse(strval, ci.NumberFormat)
            End If

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Parses with the current culture; overflow such as "3000000000" and Nothing input both return
    ''' False and leave retval unchanged.
    ''' </summary>
    Public Function IsStringToIntegerValid(ByVal strval As String, ByRef retval As Integer) As Boolean

        Try

            retval = Integer.Parse(strval)

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Boolean.Parse accepts only "True" or "False", in any case and with surrounding spaces, so
    ''' "1" or "yes" returns False.
    ''' </summary>
    Public Function IsStringToBooleanValid(ByVal strval As String, ByRef retval As Boolean) As Boolean

        Try

            retval = Boolean.Parse(strval)

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The three-section formats choose by sign. The speed prints as a whole number without a minus
    ''' sign, and zero prints "Off". The direction is "CCW" for positive values and "CW" for
    ''' negative ones. So 500 with unit "rpm" gives the number, then "rpm", then "CCW", while -500
    ''' gives the same number followed by "CW".
    ''' </summary>
    Public Function SpindleAsString(ByRef dRevs As Double, Optional ByVal sUnit As String = "") As String

        Dim sSpindle As String = Format(dRevs, "0.;0.;Off")
        Dim sDir As String = Format(dRevs, "CCW;CW;")

        ' Zero returns "Off" alone, with no unit or direction appended.
        If dRevs = 0 Then
            Return sSpindle
        End If

        If sUnit <> "" Then
            sSpindle &= " " & sUnit
        End If

        Return sSpindle & " " & sDir

    End Function

    ''' <summary>
    ''' A zero or negative feed counts as a rapid move. Otherwise up to two decimals are kept and
    ''' trailing zeros are dropped: 100 gives "100", and 12.5 with unit "mm/min" gives "12.5
    ''' mm/min".
    ''' </summary>
    Public Function FeedAsString(ByRef dFeed As Double, Optional ByVal sUnit As String = "") As String

        If dFeed <= 0 Then
            Return "Rapid"
        End If

        Dim sFeed As String = Format(dFeed, "0.##")

        If sUnit <> "" Then
            sFeed &= " " & sUnit
        End If

        Return sFeed

    End Function

    ''' <summary>
    ''' Same rule as FeedAsString but keeps up to six decimals, which suits small per-tooth values:
    ''' 0.0125 gives "0.0125".
    ''' </summary>
    Public Function FeedPerToothAsString(ByRef dFeed As Double, Optional ByVal sUnit As String = "") As String

        If dFeed <= 0 Then
            Return "Rapid"
        End If

        Dim sFeed As String = Format(dFeed, "0.######")

        If sUnit <> "" Then
            sFeed &= " " & sUnit
        End If

        Return sFeed

    End Function

    Public Function ToleranceAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sFmt As String = "0.######"
        Dim iIsTol As Integer
        Dim dTolMeasured As Double
        Dim sSTName As String
        Dim sSTUnit As String
        Dim sMM As String
        Dim iIsLower As Integer
        Dim iIsUpper As Integer
        Dim dTolValue As Double
        Dim iIsValue As Integer
        Dim sTolUnit As String
        Dim sTol As String
        Dim sParam As String

        If CStr(oStp.oTol.GetToleranceType(nID)) = "SURFACE_TEXTURE_PARAMETER" Then

            sSTName = oStp.oTol.GetSurfaceTextureParameterName(nID)
            sSTUnit = oStp.oTol.GetSurfaceTextureParameterValueUnit(nID)
            sMM = oStp.oTol.GetSurfaceTextureParameterMeasuringMethod(nID)
            ' The call returns one value and fills flags and a second value through its ByRef
            ' arguments. The first flag guards dTolMeasured, and the second guards the returned
            ' dTolValue.
            dTolValue = oStp.oTol.GetToleranceMeasuredValue(nID, iIsLower, iIsUpper, dTolMeasured)
            sTol = IIf(iIsLower <> 0, Format(dTolMeasured, sFmt), "<none>")
            If iIsUpper <> 0 Then sTol &= " (" & Format(dTolValue, sFmt) & ")"
            sParam = sSTName & "=" & sTol & " " & sSTUnit & ",  " & sMM

            Return sParam
        Else
            ' Generic tolereance
            sTolUnit = oStp.oTol.GetToleranceUnit(nID)
            ' Same call as in the surface texture branch: iIsTol guards dTolMeasured, and iIsValue
            ' guards the returned dTolValue, which is appended last.
            dTolValue = oStp.oTol.GetToleranceMeasuredValue(nID, iIsTol, iIsValue, dTolMeasured)
            sTol = IIf(iIsTol <> 0, Format(dTolMeasured, sFmt) & " " & sTolUnit, "<none>")

            ' Try reading "Tolerance Plus Minus" values, if any:
            Dim dTolPls As Double
            Dim dTolMns As Double
            Dim iIsPlusMinus As Integer
            iIsPlusMinus = oStp.oTol.GetTolerancePlusMinus(nID, dTolPls, dTolMns)
            ' The Integer result is used as a condition, so any nonzero return means both bounds
            ' were read.
            If iIsPlusMinus Then
                sTol &= " +" & Format(dTolMns, sFmt) & " " & Format(dTolPls, sFmt)
            End If

            ' Datum(s), if any:
            Dim iNextDatum As Integer
            Dim sDatumLabel As String
            Dim sDatumModifier As String

            ' Each datum adds a space and its label; a datum count of 0 runs no passes and adds
            ' nothing.
            For iNextDatum = 0 To oStp.oTol.GetToleranceDatumCount(nID) - 1
                sTol = sTol & " "
                sDatumLabel = oStp.oTol.GetToleranceDatumNextLabel(nID, iNextDatum)
                sTol = sTol & sDatumLabel
                sDatumModifier = oStp.oTol.GetToleranceDatumNextModifier(nID, iNextDatum)

                ' Only material-condition modifiers add a suffix, so "A" with maximum material
                ' condition becomes "A(M)". "Regardless of feature size", "none" and any other
                ' text leave the label bare.
                Select Case sDatumModifier
                    Case "Maximum material condition"
                        sTol = sTol & "(M)"
                    Case "Least material condition"
                        sTol = sTol & "(L)"
                    Case "Regardless of feature size"
                    Case "none"
                End Select

            Next

            If iIsValue <> 0 Then Return sTol & " (" & Format(dTolValue, sFmt) & ")"
            Return sTol

        End If

    End Function

    ''' <summary>
    ''' Gives the same output as ToleranceAsString, except that the generic branch leaves out the
    ''' datum labels. A tolerance with datums A and B therefore shows its value, unit and bounds
    ''' without " A B".
    ''' </summary>
    Public Function ToleranceValueOnlyAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sFmt As String = "0.######"
        Dim iIsTol As Integer
        Dim dTolMeasured As Double
        Dim sSTName As String
        Dim sSTUnit As String
        Dim sMM As String
        Dim iIsLower As Integer
        Dim iIsUpper As Integer
        Dim dTolValue As Double
        Dim iIsValue As Integer
        Dim sTolUnit As String
        Dim sTol As String
        Dim sParam As String

        If CStr(oStp.oTol.GetToleranceType(nID)) = "SURFACE_TEXTURE_PARAMETER" Then

            sSTName = oStp.oTol.GetSurfaceTextureParameterName(nID)
            sSTUnit = oStp.oTol.GetSurfaceTextureParameterValueUnit(nID)
            sMM = oStp.oTol.GetSurfaceTextureParameterMeasuringMethod(nID)
            dTolValue = oStp.oTol.GetToleranceMeasuredValue(nID, iIsLower, iIsUpper, dTolMeasured)
            sTol = IIf(iIsLower <> 0, Format(dTolMeasured, sFmt), "<none>")
            If iIsUpper <> 0 Then sTol &= " (" & Format(dTolValue, sFmt) & ")"
            sParam = sSTName & "=" & sTol & " " & sSTUnit & ",  " & sMM

            Return sParam
        Else
            ' Generic tolereance
            sTolUnit = oStp.oTol.GetToleranceUnit(nID)
            dTolValue = oStp.oTol.GetToleranceMeasuredValue(nID, iIsTol, iIsValue, dTolMeasured)
            sTol = IIf(iIsTol <> 0, Format(dTolMeasured, sFmt) & " " & sTolUnit, "<none>")

            ' Try reading "Tolerance Plus Minus" values, if any:
            Dim dTolPls As Double
            Dim dTolMns As Double
            Dim iIsPlusMinus As Integer
            iIsPlusMinus = oStp.oTol.GetTolerancePlusMinus(nID, dTolPls, dTolMns)
            If iIsPlusMinus Then
                sTol &= " +" & Format(dTolMns, sFmt) & " " & Format(dTolPls, sFmt)
            End If

            If iIsValue <> 0 Then Return sTol & " (" & Format(dTolValue, sFmt) & ")"
            Return sTol

        End If

    End Function

    ''' <summary>
    ''' Returns the label plus "(M)" or "(L)" for material-condition modifiers. Every other
    ''' modifier, including unlisted text, returns the label unchanged. Returns "" for a Nothing
    ''' oStp or an nID of 0.
    ''' </summary>
    Public Function DatumAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sName As String
        Dim sMod As String

        sName = oStp.oTol.GetDatumLabel(nID)
        sMod = oStp.oTol.GetDatumModifier(nID)

        Select Case sMod
            Case "Maximum material condition"
                sName = sName & "(M)"
            Case "Least material condition"
                sName = sName & "(L)"
            Case "Regardless of feature size"
                sName = sName
            Case "none"
                sName = sName
        End Select

        Return sName

    End Function

    ''' <summary>
    ''' The type is always shown in parentheses; an unnamed feature reads "&lt;no-name&gt; (type)".
    ''' </summary>
    Public Function FeatureAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sName As String
        Dim sType As String

        sName = oStp.oFind.GetFeatureName(nID)
        sType = oStp.oFind.GetFeatureType(nID)

        If sName = "" Then sName = "<no-name>"
        Return sName & " (" & sType & ")"

    End Function

    ''' <summary>
    ''' Unnamed executables show their id, e.g. 42 gives "&lt;no-name, obj #42&gt;", so several
    ''' unnamed entries stay distinguishable in a list.
    ''' </summary>
    Public Function ExecAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sName As String

        sName = oStp.oFind.GetExecutableName(nID)
        If sName = "" Then sName = "<no-name, obj #" & nID & ">"
        Return sName

    End Function

    ''' <summary>
    ''' The name falls back from the tool identifier to the tool number, then to "&lt;no-name&gt;",
    ''' and finally gets the "Tool - " prefix.
    ''' </summary>
    Public Function ToolAsString(ByRef oStp As StpData, ByVal nID As Integer) As String

        If oStp Is Nothing Or nID = 0 Then Return ""

        Dim sName As String
        Dim iIsValue As Integer
        Dim dValue As Double

        sName = oStp.oFind.GetToolIdentifier(nID)

        If CStr(sName) = "" Then
            sName = oStp.oFind.GetToolNumber(nID)
        End If

        If CStr(sName) = "" Then sName = "<no-name>"
        sName = "Tool - " & sName

        ' Each dimension is appended only when its flag is nonzero. The prefix makes sName
        ' non-empty, so the separator is always ", ", e.g. "Tool - T1, D=10, R=0.5". Numbers use
        ' the default Double-to-string conversion.
        dValue = oStp.oFind.GetToolDiameter(nID, iIsValue)

        If iIsValue <> 0 Then
            sName = sName & IIf(sName <> "", ", ", "")
            sName = sName & "D=" & dValue
        End If

        dValue = oStp.oFind.GetToolLength(nID, iIsValue)

        If iIsValue <> 0 Then
            sName = sName & IIf(sName <> "", ", ", "")
            sName = sName & "L=" & dValue
        End If

        dValue = oStp.oFind.GetToolCornerRadius(nID, iIsValue)

        If iIsValue <> 0 Then
            sName = sName & IIf(sName <> "", ", ", "")
            sName = sName & "R=" & dValue
        End If

        Return sName

    End Function

    ''' <summary>
    ''' CInt rounds the seconds to the nearest integer, with ties going to even, before building the
    ''' TimeSpan. The largest nonzero unit picks the layout: 42 gives "42 sec", 65 gives "1:05 min",
    ''' 3725 gives "1:02:05 hrs" and 90061 gives "1d 01:01:01 hrs".
    ''' </summary>
    Public Function TimeAsString(ByVal secs As Double) As String

        Dim ts As New TimeSpan(0, 0, CInt(secs))

        ' The Integer components are used as conditions, so any nonzero value counts as true.
        If ts.Days Then
            Return String.Format("{0}d {1:00}:{2:00}:{3:00} hrs", ts.Days, ts.Hours, ts.Minutes, ts.Seconds)
        ElseIf ts.Hours Then
            Return String.Format("{0}:{1:00}:{2:00} hrs", ts.Hours, ts.Minutes, ts.Seconds)
        ElseIf ts.Minutes Then
            Return String.Format("{0}:{1:00} min", ts.Minutes, ts.Seconds)
        Else
            Return String.Format("{0} sec", ts.Seconds)
        End If

    End Function

    ' ============================================================================
    ' Form layout retreival and save functions
    ' See UserSettings class for reading Windows Registry
    ' ============================================================================

    Public Sub RestoreFormLayout(ByRef frm As Form, Optional ByVal frm_name As String = "")

        ' Default name=title property
        If frm_name = "" Then frm_name = frm.Text

        ' Each missing stored value comes back as -99. That value fails the position test below on
        ' any screen whose working area starts at -99 or to the right of it.
        Dim iX As Integer = UserSettings.QueryDword("Forms\" & frm_name, "X", -99)
        Dim iY As Integer = UserSettings.QueryDword("Forms\" & frm_name, "Y", -99)
        Dim iW As Integer = UserSettings.QueryDword("Forms\" & frm_name, "Width", -99)
        Dim iH As Integer = UserSettings.QueryDword("Forms\" & frm_name, "Height", -99)
        Dim xNotFound As Boolean = True

        ' The saved corner must lie strictly inside some screen's working area, at least 10 pixels
        ' from its right and bottom edges, so a window saved on a monitor that is gone is not
        ' placed off-screen.
        For Each scr As Screen In Screen.AllScreens
            If iX > scr.WorkingArea.X And iX < (scr.WorkingArea.Right - 10) And iY > scr.WorkingArea.Y And iY < (scr.WorkingArea.Bottom - 10) Then xNotFound = False
        Next

        ' Screen size/resolution has changed?
        If iW < frm.Width * 0.25 Then iW = frm.Width
        ' A saved width or height below a quarter of the form's current size is replaced by the
        ' current size. For example, an 800-wide form ignores a saved width of 150, which is under
        ' 200, and -99 is always replaced.
        If iH < frm.Height * 0.25 Then iH = frm.Height

        If xNotFound Then
            ' Use screen center, no overlap...
            frm.StartPosition = FormStartPosition.CenterParent
        Else
            ' OK
            frm.StartPosition = FormStartPosition.Manual
            ' SetDesktopBounds keeps the saved corner because StartPosition was just set to
            ' Manual.
            frm.SetDesktopBounds(iX, iY, iW, iH)
        End If

    End Sub

    ''' <summary>
    ''' Writes the four values that RestoreFormLayout reads, under the same "Forms\" key. Both calls
    ''' must get the same frm_name; when the name defaults to frm.Text, a change of title makes the
    ''' saved layout unreachable.
    ''' </summary>
    Public Sub SaveFormLayout(ByRef frm As Form, Optional ByVal frm_name As String = "")

        ' Default name=title property
        If frm_name = "" Then frm_name = frm.Text

        UserSettings.SaveDword("Forms\" & frm_name, "X", frm.Location.X)
        UserSettings.SaveDword("Forms\" & frm_name, "Y", frm.Location.Y)
        UserSettings.SaveDword("Forms\" & frm_name, "Width", frm.Width)
        UserSettings.SaveDword("Forms\" & frm_name, "Height", frm.Height)

    End Sub

    ''' <summary>
    ''' Objects that are neither a ToolStripButton nor a ToolStripMenuItem are ignored. A menu item
    ''' is set even when its state already matches.
    ''' </summary>
    Public Sub CheckToolStripObject(ByVal obj As Object, ByVal val As Boolean)

        If TypeOf obj Is ToolStripButton Then
            Dim tspButton As ToolStripButton = CType(obj, ToolStripButton)

            ' Already checked state? Then don't redraw
            If tspButton.Checked = val Then Exit Sub

            tspButton.Checked = val
            Exit Sub
        End If

        If TypeOf obj Is ToolStripMenuItem Then
            Dim tspMenuItem As ToolStripMenuItem = CType(obj, ToolStripMenuItem)

            tspMenuItem.Checked = val
            Exit Sub
        End If

    End Sub

    ' File open
    Public Function GetOpenFile(ByRef filename As String, ByVal filetype As String, Optional ByVal title As String = "") As Boolean

        ' ConfigOpen sets up the dialog before it is shown. On any result other than OK, filename
        ' is set to "" and False is returned, so callers can test either one.
        Dim dlg As OpenFileDialog = New OpenFileDialog

        ConfigOpen(dlg, filetype, title)

        ' Show it
        Dim res As DialogResult = dlg.ShowDialog()

        If res = DialogResult.OK Then
            filename = dlg.FileName
            Return True
        End If

        filename = ""

        Return False

    End Function

    ''' <summary>
    ''' The filetype is matched case-insensitively, so "STEP" equals "step". Unknown types get only
    ''' the all-files filter and the generic title. A non-empty title always overrides the default.
    ''' </summary>
    Public Sub ConfigOpen(ByRef dlg As OpenFileDialog, ByVal filetype As String, Optional ByVal title As String = "")

        Dim defTitle As String = "Open File"

        ' The dialog accepts exactly one existing file with a valid name, and the first filter's
        ' extension is added when the user types none.
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        dlg.AddExtension = True
        dlg.Multiselect = False
        dlg.ValidateNames = True

        Select Case filetype.ToLowerInvariant
            Case "step"
                defTitle = "Open STEP File"
                ' Filter entries are description|pattern pairs joined by "|", and the first pair
                ' is the one the dialog selects at first.
                dlg.Filter = _
                    "STEP Files (*.stp;*.step;*.p21)|*.stp;*.step;*.p21|" & _
                    "STEP AP-203 Files (*.203)|*.203|" & _
                    "All Files (*.*)|*.*"

            Case "stepnc"
                defTitle = "Open STEP-NC File"
                dlg.Filter = _
                    "STEP-NC AP-238 Files (*.238)|*.238|" & _
                    "STEP Files (*.stp;*.step;*.p21)|*.stp;*.step;*.p21|" & _
                    "All Files (*.*)|*.*"

            Case Else
                dlg.Filter = _
                    "All Files (*.*)|*.*"

        End Select
        dlg.Title = CStr(IIf(title = "", defTitle, title))

    End Sub

    ''' <summary>
    ''' Same flow as GetOpenFile, but it uses ConfigSave and returns the chosen target path.
    ''' </summary>
    Public Function GetSaveFile(ByRef filename As String, ByVal filetype As String, Optional ByVal title As String = "") As Boolean

        Dim dlg As SaveFileDialog = New SaveFileDialog

        ConfigSave(dlg, filetype, title)

        Dim res As DialogResult = dlg.ShowDialog()

        If res = DialogResult.OK Then
            filename = dlg.FileName
            Return True
        End If

        filename = ""

        Return False

    End Function

    ''' <summary>
    ''' Sets only the title and filter, leaving the SaveFileDialog's other settings at their
    ''' defaults. Types match case-insensitively, and unknown types get all files and "Save File".
    ''' </summary>
    Public Sub ConfigSave(ByRef dlg As SaveFileDialog, ByVal filetype As String, Optional ByVal title As String = "")

        Dim defTitle As String = "Save File"

        Select Case filetype.ToLowerInvariant

            Case "step"
                defTitle = "Save as STEP File"
                dlg.Filter = _
                    "STEP Files (*.stp;*.step;*.p21)|*.stp;*.step;*.p21|" & _
                    "STEP AP-203 Files (*.203)|*.203|" & _
                    "All Files (*.*)|*.*"

            Case "stepnc"
                defTitle = "Save as STEP-NC File"
                dlg.Filter = _
                    "STEP-NC AP-238 Files (*.238)|*.238|" & _
                    "STEP Files (*.stp;*.step;*.p21)|*.stp;*.step;*.p21|" & _
                    "All Files (*.*)|*.*"

            Case "txt"
                defTitle = "Save as Text File"
                dlg.Filter = _
                    "Text Files (*.txt)|*.txt|" & _
                    "All Files (*.*)|*.*"

            Case "avi"
                defTitle = "Save as Movie File"
                dlg.Filter = _
                    "Movie Files (*.avi)|*.avi|" & _
                    "All Files (*.*)|*.*"

            Case Else
                dlg.Filter = "All Files (*.*)|*.*"

        End Select

        dlg.Title = CStr(IIf(title = "", defTitle, title))

    End Sub

    ''' <summary>
    ''' Walks from node up through its parents and returns the number from the first node tagged
    ''' "FEATURE", so a click on any child of a feature still finds it. EntityStringToNumber reads
    ''' the node name and skips its first character. Returns 0 when node is Nothing or no ancestor
    ''' matches.
    ''' </summary>
    Public Function GetTreeNodeFeature(ByVal node As TreeNode) As Integer

        While Not node Is Nothing

            ' We look for a node containing the feature id
            If CStr(node.Tag) = "FEATURE" Then Return EntityStringToNumber(node.Name)
            node = node.Parent
        End While
        Return 0

    End Function

    ''' <summary>
    ''' Same upward walk as GetTreeNodeFeature, but it matches the "TOOL" tag.
    ''' </summary>
    Public Function GetTreeNodeTool(ByVal node As TreeNode) As Integer

        While Not node Is Nothing

            ' We look for a node containing the tool id
            If CStr(node.Tag) = "TOOL" Then Return EntityStringToNumber(node.Name)
            node = node.Parent
        End While
        Return 0

    End Function

    ''' <summary>
    ''' Same upward walk as GetTreeNodeFeature, but it matches the "TOLERANCE" tag.
    ''' </summary>
    Public Function GetTreeNodeTolerance(ByVal node As TreeNode) As Integer

        While Not node Is Nothing

            ' We look for a node containing the tolerance id
            If CStr(node.Tag) = "TOLERANCE" Then Return EntityStringToNumber(node.Name)
            node = node.Parent
        End While
        Return 0

    End Function

    ' This function is used to calculate the good inactive text color
    ' when a disabled treeview node is selected.
    ' Return an appropriate inactive text color based on the foreground color and the back color
    Public Function GetInactiveTextColor(ByVal forecolor As Color, ByVal backcolor As Color) As Color
        'first we clone the reference color
        Dim inactiveTextColor As Color = Color.FromArgb(forecolor.ToArgb())
        'if the foreground is more bright than the background
        If forecolor.GetBrightness() > backcolor.GetBrightness() Then
            'we darken it to make it more visible
            Return ControlPaint.Dark(inactiveTextColor, 1.4F)
        End If
        'else we lighten it to make it more visible
        Return ControlPaint.Light(inactiveTextColor, 1.4F)
    End Function

    ''' <summary>
    ''' Handler for a TreeView DrawNode event that draws the node text itself. Selected nodes get a
    ''' DodgerBlue fill and white text whether or not the tree has focus. The sender is cast to
    ''' TreeView only when the node has no font or color of its own.
    ''' </summary>
    Public Sub DrawTreeNodeTextWithProperHighlight(ByVal sender As Object, ByVal e As DrawTreeNodeEventArgs)
        'Ajout de la gestion de la couleur du texte quand les treeview ne sont plus focalisés:

        'get the text font
        Dim thisFont As Font = e.Node.NodeFont
        If thisFont Is Nothing Then
            thisFont = (CType(sender, TreeView)).Font
        End If

        'get the text color
        Dim textColor As Color = e.Node.ForeColor
        If textColor = Color.Empty Then
            textColor = (CType(sender, TreeView)).ForeColor
        End If

        'get the text size
        Dim textSize As SizeF = e.Graphics.MeasureString(e.Node.Text, thisFont)

        'task 1: if node is selected, draw its background highlight color
        If (e.State And TreeNodeStates.Selected) <> 0 Then
            ' Fills only the node's own bounds, so the highlight covers the text area rather than
            ' the full row.
            e.Graphics.FillRectangle(Brushes.DodgerBlue, e.Node.Bounds)
            textColor = Color.White
        End If

        ' Centered text vertically
        Using textBrush As New SolidBrush(textColor)
            ' The top offset centers the measured text height in the row: a 20-pixel row with
            ' 14-pixel text starts 3 pixels below the row's top.
            e.Graphics.DrawString(e.Node.Text, thisFont, textBrush,
                                  e.Bounds.Left, CInt(e.Bounds.Top + (e.Bounds.Height - textSize.Height) / 2))
        End Using

    End Sub

End Module

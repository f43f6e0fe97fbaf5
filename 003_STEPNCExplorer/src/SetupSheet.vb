' Writes a plain-text setup sheet for the main workplan of a STEP-NC model. WriteSetup keeps the
' Finder in the module field oFind and opens the output file. It then hands the file number to the
' section writers, which all read the model through that shared field. WriteWorkplan walks nested
' workplans recursively and builds hierarchical item numbers. It passes each working step to
' WriteWorkingstep, which prints the step's tool, feed and speed ranges, time and distance.
Imports STEPNCLib

Module SetupSheet
    ''' <summary>
    ''' Set only by WriteSetup. The private section writers read it and have no other source, so
    ''' they work only when reached through WriteSetup.
    ''' </summary>
    Private oFind As Finder
    Function WriteSetup(ByRef find As Finder, _
                        ByVal FileName As String) As Boolean
        oFind = find
        Dim f As Integer = FreeFile()
        FileOpen(f, FileName, OpenMode.Output)
        Try
            ' The title uses the to-be workpiece, while WriteStock reports the as-is workpiece.
            Dim nWpID As Integer = oFind.GetWorkpieceToBeOfMain()
            PrintLine(f, "STEP-NC SETUP SHEET: " & oFind.GetWorkpieceName(nWpID))
            PrintLine(f, "------------------------------------------------")
            ' Sections are written in this order: stock, then tools, then operations. FileClose runs
            ' even if one of them throws. The only return value is True, so failures reach the caller as
            ' exceptions.
            WriteStock(f)
            WriteTools(f)
            WriteOperations(f)
        Finally
            FileClose(f)
        End Try
        Return True
    End Function
    Private Sub WriteStock(ByRef dst As Integer)
        ' When nWpID is 0 no query below runs, so the dimensions stay 0 and the size line prints
        ' zeros.
        Dim nWpID As Integer = oFind.GetWorkpieceAsIsOfMain()
        Dim Units As String = oFind.GetWorkpieceUnits(nWpID)
        Dim Dx As Double, Dy As Double, Dz As Double
        Dim PosX As Double, PosY As Double, PosZ As Double
        Dim type As String

        If nWpID = 0 Then
            type = "NONE"
        ElseIf oFind.GetWorkpieceBlock(nWpID, PosX, PosY, PosZ, Dx, Dy, Dz) <> 0 Then
            type = "Block shape"
        ElseIf oFind.GetWorkpieceCylinder(nWpID, PosX, PosY, PosZ, Dx, Dy) <> 0 Then
            type = "Cylinder shape"
        ElseIf oFind.GetWorkpieceShape(nWpID, PosX, PosY, PosZ, Dx, Dy, Dz) <> 0 Then
            type = "Explicit shape"
        Else
            type = "NONE"
        End If
        PrintLine(dst, "STOCK TYPE: " & type)

        If type = "Cylinder shape" Then
            ' For a cylinder, Dy holds the diameter and Dx the length. The unit string follows the
            ' number with no space, e.g. 3 prints "3.0" and 12.25 prints "12.25".
            PrintLine(dst, "STOCK SIZE: dia = " & Format(Dy, "0.0#####") & _
                           ", len = " & Format(Dx, "0.0#####") & Units)
        Else
            PrintLine(dst, "STOCK SIZE: len = " & Format(Dx, "0.0#####") & _
                           ", width = " & Format(Dy, "0.0#####") & _
                           ", ht = " & Format(Dz, "0.0#####") & Units)
        End If
        PrintLine(dst, "")

        PrintLine(dst, "MATERIAL: " & oFind.GetMaterialName(nWpID))

    End Sub
    Private Function FormatProp(ByVal strName As String, _
                                ByVal dNominal As Double, _
                                ByVal bNomSet As Integer) As String
        Dim pfx As String = strName & " = "
        If bNomSet <> 0 Then
            Return pfx & CStr(dNominal)
        Else
            Return pfx & "<none>"
        End If
    End Function
    Private Sub WriteTools(ByRef dst As Integer)
        PrintLine(dst, "")
        PrintLine(dst, "TOOLS")
        PrintLine(dst, "--------------------------------------------------------")
        Dim actual As Double, UsesActual As Integer
        Dim nMainWP As Integer = oFind.GetMainWorkplan()
        Dim iTool As Integer
        Dim nToolID As Integer
        Dim strToolName As String
        Dim strToolNum As String
        ' Tools are listed by index from the main workplan's tool list, so a workplan with no
        ' tools prints only the header.
        For iTool = 0 To oFind.GetWorkplanToolCount(nMainWP) - 1
            nToolID = oFind.GetWorkplanToolNext(nMainWP, iTool)

            strToolNum = oFind.GetToolNumber(nToolID)
            strToolName = oFind.GetToolIdentifier(nToolID)
            PrintLine(dst, "Tool " & strToolNum & vbTab & strToolName)

            ' UsesActual, as left by each query, is the flag FormatProp tests for the value just
            ' read.
            actual = oFind.GetToolDiameter(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Diameter", actual, UsesActual))

            actual = oFind.GetToolLength(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Cutting Length", actual, UsesActual))

            actual = oFind.GetToolCuttingEdgeAngle(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Taper Angle", actual, UsesActual))

            actual = oFind.GetToolTipAngle(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Tip Angle", actual, UsesActual))

            actual = oFind.GetToolCornerRadius(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Corner radius", actual, UsesActual))

            actual = oFind.GetToolHorizontalDistance(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Corner horizontal distance", actual, UsesActual))

            actual = oFind.GetToolVerticalDistance(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Corner vertical distance", actual, UsesActual))

            actual = oFind.GetToolOverallAssemblyLength(nToolID, UsesActual)
            PrintLine(dst, vbTab & FormatProp("Overall Assembly Length", actual, UsesActual))

            ' The material line is printed whatever flag this call leaves in UsesActual.
            PrintLine(dst, vbTab & "Material = " & oFind.GetToolMaterial(nToolID, UsesActual))

            PrintLine(dst, "")
        Next
    End Sub
    Private Sub WriteOperations(ByRef dst As Integer)
        PrintLine(dst, "")
        PrintLine(dst, "OPERATIONS")
        PrintLine(dst, "--------------------------------------------------------")
        ' An empty prefix marks the top level, so the first header reads "WORKPLAN MAIN".
        WriteWorkplan(dst, "", oFind.GetMainWorkplan())
    End Sub
    ''' <summary>
    ''' A zero ID prints nothing. pfx is the item number of this workplan, and its children are
    ''' numbered beneath it.
    ''' </summary>
    Private Sub WriteWorkplan(ByRef dst As Integer, _
                              ByRef pfx As String, _
                              ByRef nWPID As Integer)
        If nWPID = 0 Then Exit Sub
        Dim nested As String = pfx
        ' Adding "-" gives child numbers such as "2-1". At top level the prefix stays empty, so
        ' children are plain "1", "2", and so on.
        If nested <> "" Then nested = nested & "-" ' nested op count
        PrintLine(dst, "WORKPLAN " & IIf(pfx = "", "MAIN", pfx) & " -----------")
        Dim nBaseTime As Double = oFind.GetExecutableBaseTime(nWPID)
        Dim nOptTime As Double = oFind.GetExecutableOptimizedTime(nWPID)
        Dim sTimeUnits As String = oFind.GetExecutableTimeUnit(nWPID)
        Dim sDistUnits As String = oFind.GetExecutableDistanceUnit(nWPID)
        ' A single time is printed when base and optimized times are equal, and both are printed
        ' otherwise.
        If nBaseTime = nOptTime Then
            PrintLine(dst, vbTab & "Total Workplan Time: " & _
                    Format(nBaseTime, "0.##") & _
                    " " & sTimeUnits)
        Else
            PrintLine(dst, vbTab & "Total Workplan Time: " & _
                    Format(nBaseTime, "0.##") & " (base), " & _
                    Format(nOptTime, "0.##") & " (optimized) " & _
                    sTimeUnits)
        End If
        PrintLine(dst, vbTab & "Total Workplan Distance: " & _
                  Format(oFind.GetExecutableDistance(nWPID), "0.##") & _
                  " " & sDistUnits)
        PrintLine(dst, "")
        Dim i As Integer
        Dim op As Integer
        Dim opcount As String
        For i = 0 To oFind.GetNestedExecutableCount(nWPID) - 1
            op = oFind.GetNestedExecutableNext(nWPID, i)
            ' Because + binds tighter than &, i + 1 is computed first, e.g. nested "2-" and i = 0
            ' give "2-1".
            opcount = nested & i + 1
            ' Nested workplans recurse with their own number as prefix. Working steps get full
            ' detail, and any other executable prints only its number and type.
            If oFind.IsWorkplan(op) Then
                WriteWorkplan(dst, opcount, op)
            ElseIf oFind.IsWorkingstep(op) Then
                WriteWorkingstep(dst, opcount, op)
            Else
                PrintLine(dst, opcount & vbTab & oFind.GetExecutableType(op))
            End If
            PrintLine(dst, "")
        Next
    End Sub
    Private Sub WriteWorkingstep(ByRef dst As Integer, _
                                 ByRef pfx As String, _
                                 ByRef nID As Integer)
        If nID = 0 Then Exit Sub
        Dim name As String = oFind.GetExecutableName(nID)
        Dim type As String = oFind.GetExecutableType(nID)
        ' The vbCrLf puts the type on its own tab-indented line under the number and name.
        PrintLine(dst, pfx & vbTab & name & vbCrLf & vbTab & type)
        Dim nToolID As Integer
        nToolID = oFind.GetWorkingstepTool(nID)
        If nToolID <> 0 Then
            PrintLine(dst, vbTab _
                        & "Tool " & oFind.GetToolNumber(nToolID) _
                        & ": " & oFind.GetToolIdentifier(nToolID))
        End If

        Dim Actual As Integer
        Dim PathID As Integer
        Dim i As Integer
        Dim nFeed As Double, nSpeed As Double
        Dim nProcFlag As Integer, nProcOther As Integer
        Dim nFeedMin As Double, nFeedMax As Double
        Dim nSpdMin As Double, nSpdMax As Double
        Dim bFound As Integer
        ' Only paths whose process flag is 0 count. The first such path seeds all four min/max
        ' values, and later paths widen them.
        For i = 0 To oFind.GetWorkingstepPathCount(nID) - 1
            PathID = oFind.GetWorkingstepPathNext(nID, i, Actual)
            oFind.GetPathProcess(PathID, nFeed, nSpeed, _
                                    nProcFlag, nProcOther)
            If nProcFlag = 0 Then
                If bFound = 0 Then
                    nSpdMax = nSpeed
                    nSpdMin = nSpeed
                    nFeedMax = nFeed
                    nFeedMin = nFeed
                    bFound = 1
                End If
                If nFeed < nFeedMin Then nFeedMin = nFeed
                If nFeedMax < nFeed Then nFeedMax = nFeed
                ' Speed is compared by magnitude but stored with its sign, since the sign gives
                ' the spindle direction. E.g. speeds -1000 and 500 give min 500 and max -1000.
                If Math.Abs(nSpeed) < Math.Abs(nSpdMin) Then
                    nSpdMin = nSpeed
                End If
                If Math.Abs(nSpdMax) < Math.Abs(nSpeed) Then
                    nSpdMax = nSpeed
                End If
            End If
        Next

        Dim FeedUnits As String = oFind.GetProcessFeedUnit(nID)
        Dim SpeedUnits As String = oFind.GetProcessSpeedUnit(nID)
        ' "unknown" is dropped so no unit is shown. Known units follow the number with no space.
        If FeedUnits = "unknown" Then FeedUnits = ""
        If SpeedUnits = "unknown" Then SpeedUnits = ""

        ' If no path qualified, all values are still 0, so this prints "Feed: 0" and the speed
        ' prints "Off".
        If nFeedMax = nFeedMin Then
            PrintLine(dst, vbTab & "Feed: " & CStr(nFeedMin) & _
                           FeedUnits)
        Else
            PrintLine(dst, vbTab & "Feed: " & _
                           CStr(nFeedMin) & FeedUnits & " (min), " & _
                           CStr(nFeedMax) & FeedUnits & " (max)")
        End If

        Dim maxrpm As String
        Dim minrpm As String
        If nSpdMin = 0 Then
            minrpm = "Off"
        ElseIf nSpdMin < 0 Then
            minrpm = CStr(-nSpdMin) & SpeedUnits & " CW"
        Else
            minrpm = CStr(nSpdMin) & SpeedUnits & " CCW"
        End If
        If nSpdMax = 0 Then
            maxrpm = "Off"
        ElseIf nSpdMax < 0 Then
            maxrpm = CStr(-nSpdMax) & SpeedUnits & " CW"
        Else
            maxrpm = CStr(nSpdMax) & SpeedUnits & " CCW"
        End If

        If nSpdMax = nSpdMin Then
            PrintLine(dst, vbTab & "Speed: " & minrpm)
        Else
            PrintLine(dst, vbTab & "Speed: " & minrpm & " (min), " & _
                                               maxrpm & " (max)")
        End If

        Dim nBaseTime As Double = oFind.GetExecutableBaseTime(nID)
        Dim nOptTime As Double = oFind.GetExecutableOptimizedTime(nID)
        Dim sTimeUnits As String = oFind.GetExecutableTimeUnit(nID)
        Dim sDistUnits As String = oFind.GetExecutableDistanceUnit(nID)
        If nBaseTime = nOptTime Then
            PrintLine(dst, vbTab & "Time: " & Format(nBaseTime, "0.##") & _
                     " " & sTimeUnits)
        Else
            PrintLine(dst, vbTab & "Time: " & Format(nBaseTime, "0.##") & _
                     " (base), " & Format(nOptTime, "0.##") & _
                     " (optimized) " & sTimeUnits)
        End If

        PrintLine(dst, vbTab & "Distance: " & _
                  Format(oFind.GetExecutableDistance(nID), "0.##") & _
                  " " & sDistUnits)

    End Sub

End Module

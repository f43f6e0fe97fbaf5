Imports System.Globalization
''' <summary>
''' Reads a probe results file into the tolerance object.
''' The file holds one result per line, its fields separated by commas, spaces or tabs:
'''   probe_id value        the measured value of the probe (PutProbeResult)
'''   probe_id x y z        the measured position of the probe (PutProbeResultXYZPos)
''' The probe id is that of the probing workingstep. Numbers use a decimal point. Blank lines are
''' skipped; any other line is an error.
''' </summary>
Module ProbeParse

    ''' <summary>
    ''' False for a file that cannot be read, a bad line, an unknown probe id or no results at
    ''' all. Every line is checked before any result is put, so a bad file changes nothing.
    ''' </summary>
    Public Function ReadFile(ByVal oTol As STEPNCLib.Tolerance, ByVal path As String) As Boolean
        Dim lines() As String
        Try
            lines = IO.File.ReadAllLines(path)
        Catch ex As Exception
            Return False
        End Try

        ' Results are put by the probe's place in the list of all probes, not by its id.
        Dim probeIndex As New Dictionary(Of Integer, Integer)
        For i As Integer = 0 To oTol.GetProbeAllCount() - 1
            probeIndex(oTol.GetProbeAllNext(i)) = i
        Next

        ' Each result is the probe's index followed by the measured numbers.
        Dim results As New List(Of Double())
        For Each line As String In lines
            Dim fields() As String = line.Split(New Char() {","c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length = 0 Then Continue For
            If fields.Length <> 2 And fields.Length <> 4 Then Return False

            Dim id As Integer
            If Not Integer.TryParse(fields(0), NumberStyles.Integer, CultureInfo.InvariantCulture, id) Then Return False
            If Not probeIndex.ContainsKey(id) Then Return False

            Dim values(fields.Length - 1) As Double
            values(0) = probeIndex(id)
            For f As Integer = 1 To fields.Length - 1
                If Not Double.TryParse(fields(f), NumberStyles.Float, CultureInfo.InvariantCulture, values(f)) Then Return False
            Next
            results.Add(values)
        Next
        If results.Count = 0 Then Return False

        For Each values As Double() In results
            If values.Length = 2 Then
                oTol.PutProbeResult(CInt(values(0)), values(1))
            Else
                oTol.PutProbeResultXYZPos(CInt(values(0)), values(1), values(2), values(3))
            End If
        Next
        Return True
    End Function
End Module

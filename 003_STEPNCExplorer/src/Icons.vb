''' <summary>
''' The program's shared image list for trees and lists, and the lookups from a library type
''' string to its index. The images are blank placeholders.
''' </summary>
Public Module Icons

    Private Const ICON_COUNT As Integer = 55
    Private Const ICON_FEATURE As Integer = 15
    Private Const ICON_TOLERANCE As Integer = 39

    ''' <summary>
    ''' Tolerance type names as DlgMakeTol's menu lists them, and their icons.
    ''' </summary>
    Private ReadOnly TolIcons As New Dictionary(Of String, Integer) From {
        {"angularity tolerance", 27}, {"concentricity tolerance", 28}, {"cylindricity tolerance", 29},
        {"flatness tolerance", 30}, {"line profile tolerance", 31}, {"parallelism tolerance", 32},
        {"perpendicularity tolerance", 33}, {"position tolerance", 34}, {"roundness tolerance", 35},
        {"straightness tolerance", 36}, {"surface profile tolerance", 37}, {"symmetry tolerance", 38},
        {"diameter size", 40}, {"radial size", 50}, {"angular size", 47}, {"height size", 49},
        {"length size", 48}, {"width size", 48}, {"thickness size", 49}, {"curved size", 49},
        {"linear distance", 41}, {"curved distance", 41}}

    Private oList As ImageList

    Public Function GetList() As ImageList
        If oList Is Nothing Then
            oList = New ImageList
            oList.ImageSize = New Size(16, 16)
            For i As Integer = 1 To ICON_COUNT
                oList.Images.Add(New Bitmap(16, 16))
            Next
        End If
        Return oList
    End Function

    ''' <summary>
    ''' The library writes types as "flatness_tolerance" or "Flatness Tolerance" alike.
    ''' </summary>
    Public Function GetIdxForTolType(ByVal sType As String) As Integer
        Dim nIdx As Integer
        If TolIcons.TryGetValue((sType & "").Replace("_", " ").Trim().ToLowerInvariant(), nIdx) Then Return nIdx
        Return ICON_TOLERANCE
    End Function

    Public Function GetIdxForFeatureType(ByVal sType As String) As Integer
        Return ICON_FEATURE
    End Function

    Public Function GetImageForFeatureType(ByVal sType As String) As Image
        Return GetList().Images(GetIdxForFeatureType(sType))
    End Function

End Module

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
''' <summary>
''' Records frames of a target window, copied from the screen, into an uncompressed AVI movie of
''' 24-bit DIB frames. CapInitialize opens the movie named in File at the size of the target's
''' client area; StartRecord and StopRecord resume and pause; CapClose writes the index and the
''' frame counts and closes it. Live takes a frame on a timer while Recording; otherwise
''' RecordFrame takes one while Recording.
''' </summary>
Module ScreenCap
    Public Enum TargetType
        MainWindow
        Control
    End Enum

    ''' <summary>The movie file that CapInitialize writes.</summary>
    Public File As String = ""
    ''' <summary>True takes frames on a timer, False only when RecordFrame is called.</summary>
    Public Live As Boolean

    Private Const FRAME_RATE As Integer = 10
    Private Const AVIF_HASINDEX As Integer = &H10
    Private Const AVIIF_KEYFRAME As Integer = &H10

    Private oTarget As System.Windows.Forms.Control
    Private bRecording As Boolean
    Private WithEvents oTimer As New System.Windows.Forms.Timer

    Private oWriter As IO.BinaryWriter
    Private nWidth As Integer
    Private nHeight As Integer
    Private nRowBytes As Integer
    Private nFrameBytes As Integer
    ' Offsets of the frame chunks from the 'movi' tag, for the index.
    Private lstFrames As New List(Of Integer)
    ' Places in the file that are written when it closes.
    Private posTotalFrames As Long
    Private posLength As Long
    Private posMovi As Long

    Public ReadOnly Property Recording() As Boolean
        Get
            Return bRecording
        End Get
    End Property

    ''' <summary>
    ''' A form target is the main window. With no target set the main window is used.
    ''' </summary>
    Public Function Target() As TargetType
        If oTarget Is Nothing OrElse TypeOf oTarget Is Form Then
            Return TargetType.MainWindow
        Else
            Return TargetType.Control
        End If
    End Function

    ''' <summary>
    ''' Takes effect at the next CapInitialize.
    ''' </summary>
    Public Sub TargetControl(ByVal ctl As System.Windows.Forms.Control)
        oTarget = ctl
    End Sub

    ''' <summary>
    ''' Opens the movie file and writes its headers, with recording paused. False, after a message,
    ''' when the file cannot be made.
    ''' </summary>
    Public Function CapInitialize() As Boolean
        CapClose()
        If oTarget Is Nothing Then oTarget = Application.OpenForms.OfType(Of Main)().FirstOrDefault()

        Try
            nWidth = oTarget.ClientSize.Width
            nHeight = oTarget.ClientSize.Height
            ' DIB rows are padded to a multiple of four bytes.
            nRowBytes = ((nWidth * 3 + 3) \ 4) * 4
            nFrameBytes = nRowBytes * nHeight
            lstFrames.Clear()
            oWriter = New IO.BinaryWriter(New IO.FileStream(File, IO.FileMode.Create, IO.FileAccess.Write))
            WriteHeaders()
        Catch ex As Exception
            If oWriter IsNot Nothing Then oWriter.Close()
            oWriter = Nothing
            MsgBox("Problems creating movie file " & File & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        oTimer.Interval = 1000 \ FRAME_RATE
        Return True
    End Function

    Public Sub StartRecord()
        If oWriter Is Nothing Then Exit Sub
        bRecording = True
        If Live Then oTimer.Start()
    End Sub

    Public Sub StopRecord()
        bRecording = False
        oTimer.Stop()
    End Sub

    ''' <summary>
    ''' Finishes the movie: the index, the frame counts and the chunk sizes.
    ''' </summary>
    Public Sub CapClose()
        StopRecord()
        If oWriter Is Nothing Then Exit Sub

        Dim posEnd As Long = oWriter.BaseStream.Position
        WriteTag("idx1")
        oWriter.Write(lstFrames.Count * 16)
        For Each nOffset As Integer In lstFrames
            WriteTag("00db")
            oWriter.Write(AVIIF_KEYFRAME)
            oWriter.Write(nOffset)
            oWriter.Write(nFrameBytes)
        Next

        ' The RIFF size, and the movi list size, which counts the 'movi' tag and the frames.
        WriteAt(4, CInt(oWriter.BaseStream.Length - 8))
        WriteAt(posMovi - 4, CInt(posEnd - posMovi))
        WriteAt(posTotalFrames, lstFrames.Count)
        WriteAt(posLength, lstFrames.Count)

        oWriter.Close()
        oWriter = Nothing
    End Sub

    ''' <summary>
    ''' Takes a frame when recording and not Live; live frames come from the timer.
    ''' </summary>
    Public Sub RecordFrame()
        If bRecording And Not Live Then WriteFrame()
    End Sub

    Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles oTimer.Tick
        If bRecording Then WriteFrame()
    End Sub

    Private Sub WriteHeaders()
        Dim nStrlSize As Integer = 4 + (8 + 56) + (8 + 40)
        Dim nHdrlSize As Integer = 4 + (8 + 56) + (8 + nStrlSize)

        WriteTag("RIFF")
        oWriter.Write(0)
        WriteTag("AVI ")
        WriteTag("LIST")
        oWriter.Write(nHdrlSize)
        WriteTag("hdrl")

        ' Main header
        WriteTag("avih")
        oWriter.Write(56)
        oWriter.Write(1000000 \ FRAME_RATE)
        oWriter.Write(nFrameBytes * FRAME_RATE)
        oWriter.Write(0)
        oWriter.Write(AVIF_HASINDEX)
        posTotalFrames = oWriter.BaseStream.Position
        oWriter.Write(0)
        oWriter.Write(0)
        oWriter.Write(1)
        oWriter.Write(nFrameBytes)
        oWriter.Write(nWidth)
        oWriter.Write(nHeight)
        oWriter.Write(New Byte(15) {})

        WriteTag("LIST")
        oWriter.Write(nStrlSize)
        WriteTag("strl")

        ' Stream header
        WriteTag("strh")
        oWriter.Write(56)
        WriteTag("vids")
        WriteTag("DIB ")
        oWriter.Write(0)
        oWriter.Write(CShort(0))
        oWriter.Write(CShort(0))
        oWriter.Write(0)
        oWriter.Write(1)
        oWriter.Write(FRAME_RATE)
        oWriter.Write(0)
        posLength = oWriter.BaseStream.Position
        oWriter.Write(0)
        oWriter.Write(nFrameBytes)
        oWriter.Write(-1)
        oWriter.Write(0)
        oWriter.Write(CShort(0))
        oWriter.Write(CShort(0))
        oWriter.Write(CShort(nWidth))
        oWriter.Write(CShort(nHeight))

        ' Stream format: a BITMAPINFOHEADER for bottom-up 24-bit rows
        WriteTag("strf")
        oWriter.Write(40)
        oWriter.Write(40)
        oWriter.Write(nWidth)
        oWriter.Write(nHeight)
        oWriter.Write(CShort(1))
        oWriter.Write(CShort(24))
        oWriter.Write(0)
        oWriter.Write(nFrameBytes)
        oWriter.Write(New Byte(15) {})

        WriteTag("LIST")
        oWriter.Write(0)
        posMovi = oWriter.BaseStream.Position
        WriteTag("movi")
    End Sub

    ''' <summary>
    ''' Copies the target's client area from the screen, at the size the movie started with, and
    ''' writes it as one '00db' chunk. Only the part on the screen is copied; the rest stays black.
    ''' </summary>
    Private Sub WriteFrame()
        Dim row(nRowBytes - 1) As Byte
        ' Pending paints are done first, so the frame shows the latest tool move.
        oTarget.Update()
        Dim rcTarget As Rectangle = oTarget.RectangleToScreen(New Rectangle(0, 0, nWidth, nHeight))
        Dim rcShown As Rectangle = Rectangle.Intersect(rcTarget, SystemInformation.VirtualScreen)

        Using bmp As New Bitmap(nWidth, nHeight, PixelFormat.Format24bppRgb)
            If rcShown.Width > 0 And rcShown.Height > 0 Then
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.CopyFromScreen(rcShown.Location, New Point(rcShown.X - rcTarget.X, rcShown.Y - rcTarget.Y), rcShown.Size)
                End Using
            End If
            Dim bits As BitmapData = bmp.LockBits(New Rectangle(0, 0, nWidth, nHeight), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)

            lstFrames.Add(CInt(oWriter.BaseStream.Position - posMovi))
            WriteTag("00db")
            oWriter.Write(nFrameBytes)
            ' DIB rows run from the bottom up.
            For y As Integer = nHeight - 1 To 0 Step -1
                Marshal.Copy(New IntPtr(bits.Scan0.ToInt64() + CLng(y) * bits.Stride), row, 0, nWidth * 3)
                oWriter.Write(row)
            Next
            bmp.UnlockBits(bits)
        End Using
    End Sub

    Private Sub WriteTag(ByVal tag As String)
        oWriter.Write(System.Text.Encoding.ASCII.GetBytes(tag))
    End Sub

    Private Sub WriteAt(ByVal pos As Long, ByVal value As Integer)
        oWriter.Seek(CInt(pos), IO.SeekOrigin.Begin)
        oWriter.Write(value)
    End Sub
End Module

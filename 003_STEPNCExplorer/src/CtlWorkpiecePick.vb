Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class CtlWorkpiecePick
    Inherits System.Windows.Forms.ComboBox


    ''' <summary>
    ''' ToString returns sName, which the combo box shows as each item's text.
    ''' </summary>
    Private Class StpListObject
        'Nested class used in list box by this control
        Public nID As Integer
        ' object id
        Public sName As String
        ' name to display (type + name)

        Public Sub New(ByVal id As Integer, ByVal nm As String)
            nID = id
            sName = nm
        End Sub
        Public Overrides Function ToString() As String
            Return sName
        End Function
    End Class

    Public Property SelectedWorkpiece() As Integer
        Get
            ' Nothing becomes 0 for an Integer, so no selection reads as id 0.
            If Me.SelectedItem Is Nothing Then Return Nothing
            Return CType(Me.SelectedItem, StpListObject).nID
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Private oStp As StpData

    ''' <summary>
    ''' Must run before LoadWorkpieces, which uses oStp without checking it.
    ''' </summary>
    Public Sub Initialize(ByVal stp As StpData)
        oStp = stp
        Me.Items.Clear()
    End Sub

    Public Sub LoadWorkpieces()
        'Clear existing list of workpieces
        Me.Items.Clear()

        Dim tn As System.Windows.Forms.TreeNode
        'Add main workpiece

        Dim idMainPiece As Integer
        Dim idMainRaw As Integer
        Dim nCount As Integer
        Dim idPiece As Integer
        Dim sType As String
        Dim j, k, idWP As Integer
        Dim sTypeWP As String
        Dim sTypWP2 As String
        ' Main ids are skipped in every pass below, so each appears once, at the top.
        idMainPiece = oStp.oFind.GetWorkpieceToBeOfMain
        idMainRaw = oStp.oFind.GetWorkpieceAsIsOfMain
        ' An id of 0 adds nothing, so a missing main workpiece or rawpiece leaves no entry.
        AddListWorkpiece(idMainPiece, "Main Workpiece", oStp.oFind.GetWorkpieceName(idMainPiece))
        AddListWorkpiece(idMainRaw, "Main Rawpiece", oStp.oFind.GetWorkpieceName(idMainRaw))
        '--
        tn = Nothing
        'Process workpieces
        For nCount = 0 To oStp.oFind.GetWorkpieceCount - 1
            'Get child object
            idPiece = oStp.oFind.GetWorkpieceNext(nCount)

            'Ignore main as-is or to-be-produced workpieces
            If idPiece = idMainPiece Or idPiece = idMainRaw Then GoTo NextType4

            'Determine entity type
            sType = oStp.oFind.GetWorkpieceType(idPiece)

            ' Tools and fixtures wait for the later passes, so the list reads main pieces,
            ' workpieces, fixtures, tools; any other type counts as a workpiece.
            Select Case sType
                Case "tool"
                Case "fixture"
                Case Else
                    AddListWorkpiece(idPiece, "Workpiece", oStp.oFind.GetWorkpieceName(idPiece))

            End Select
NextType4:
        Next nCount


        'Process fixtures
        tn = Nothing
        For idWP = 0 To oStp.oFind.GetWorkpieceCount - 1
            'Get child object
            j = oStp.oFind.GetWorkpieceNext(idWP)
            'Ignore main as-is or to-be-produced workpieces
            If j = idMainPiece Or j = idMainRaw Then GoTo NextFixture
            'Determine entity type
            sTypeWP = oStp.oFind.GetWorkpieceType(j)
            Select Case sTypeWP
                Case "fixture"
                    AddListWorkpiece(j, "Fixture", oStp.oFind.GetWorkpieceName(j))
            End Select
NextFixture:
        Next idWP
        tn = Nothing
        'Process tools
        For k = 0 To oStp.oFind.GetWorkpieceCount - 1
            'Get child object
            idWP = oStp.oFind.GetWorkpieceNext(k)

            'Ignore main as-is or to-be-produced workpieces
            If idWP = idMainPiece Or idWP = idMainRaw Then GoTo NextTool3

            'Determine entity type
            sTypWP2 = oStp.oFind.GetWorkpieceType(idWP)

            Select Case sTypWP2
                Case "tool"
                    AddListWorkpiece(idWP, "Tool", oStp.oFind.GetWorkpieceName(idWP))

            End Select
NextTool3:
        Next k
    End Sub

    Private Sub AddListWorkpiece(ByVal id As Integer, ByVal typ As String, ByVal nm As String)
        'Add workpiece entry to the list
        If id = 0 Then Exit Sub
        Me.Items.Add(New StpListObject(id, typ & " - " & nm))
    End Sub

End Class

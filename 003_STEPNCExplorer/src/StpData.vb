' Holds one shared set of STEP-NC library objects, the current file name and three state flags,
' and acts as the hub that opens, saves and navigates projects and relays change notifications
' between views. Initialize must run first to create the library objects. The Open methods then
' load a file into both oApt and oFind and set the flags, and the finder cursor selects which
' loaded design is current. Every Notify method raises a matching event, and most first call
' Changed so HasChanges turns true; the save methods clear it again. HasTols mirrors the tolerance
' object and is recomputed when a design is opened or switched, or when tolerances reload or are
' deleted.
Imports STEPNCLib
Public Class StpData
    ' the actual objects to be monitored [R/O]
    Public oApt As AptStepMaker
    ''' <summary>
    ''' The finder's cursor decides which loaded design counts as current; navigation,
    ''' ChangedDesign, OpenRefresh and SaveAllModified all move or read it.
    ''' </summary>
    Public oFind As Finder
    Public oTol As Tolerance
    Public oProcess As STEPNCLib.Process
    Public oSys As StepncSystem
    ''' <summary>
    ''' UnitUnknown is what GetActiveUnits returns when neither unit query reports true, and
    ''' SetActiveUnits treats it as no change.
    ''' </summary>
    Enum UnitType ' may eventually want to add "Default" option here
        UnitUnknown
        UnitMM
        UnitInch
    End Enum

    ' some helper variables we keep within StpData
    Public strFileName As String
    ''' <summary>
    ''' Cleared by Initialize but left alone by Reset and the Open methods, so it keeps its value
    ''' across projects.
    ''' </summary>
    Public strISO13399Dir As String
    ''' <summary>
    ''' Set by Changed and by the Notify methods that mark a change. The Open methods and the save
    ''' methods clear it. OpenRefresh and ChangedDesign recompute it from the finder's modified flag
    ''' for the current design.
    ''' </summary>
    Private bHasChanges As Boolean
    ''' <summary>
    ''' Guards Save, SaveAllModified, SaveSTRL and OpenRefresh; true once any Open method or
    ''' ChangedDesign has run, and false again after Reset.
    ''' </summary>
    Private bHasData As Boolean

    ''' <summary>
    ''' Cached from oTol.ToleranceOn, where a nonzero result means true; read through HasTols.
    ''' </summary>
    Private bHasTols As Boolean

    '=====================================================================================================================
    ' Initialize
    '=====================================================================================================================
    Public Sub Initialize()
        ' Creates fresh library objects; Reset, the Open, Move and unit methods dereference these
        ' fields without checking for Nothing, so this must run before them.
        oApt = New AptStepMaker()
        oFind = New Finder()
        oTol = New Tolerance()
        oProcess = New STEPNCLib.Process()
        oSys = New StepncSystem()

        ' Starts with no file, no data, no pending changes and no tolerances.
        strFileName = ""
        strISO13399Dir = ""
        bHasData = False
        bHasChanges = False
        bHasTols = False

    End Sub

    '=====================================================================================================================
    ' Reset to an empty state
    '=====================================================================================================================
    Public Sub Reset()
        ' Only the finder and the APT maker are reset; oTol, oProcess, oSys and strISO13399Dir
        ' keep their objects and values.
        oFind.Reset()
        oApt.Reset()

        strFileName = ""
        bHasData = False
        bHasChanges = False
        bHasTols = False
    End Sub

    '=====================================================================================================================
    ' Open a new unpopulated project
    '=====================================================================================================================
    Private Const NEW_PROJECT_NAME As String = "New Project"
    Public Sub OpenNew()
        Reset()
        ' The fixed placeholder name doubles as the marker IsNewProject compares against, so a new
        ' project is recognised by its name rather than by a separate flag.
        strFileName = NEW_PROJECT_NAME
        oApt.NewProject(strFileName)
        ' The finder opens the same name the APT maker just created a project under, which keeps
        ' both objects on one design.
        oFind.Open238(strFileName)
        bHasData = True
        ' A blank project starts unmodified and without tolerances, so ToleranceOn is not queried
        ' here.
        bHasChanges = False
        bHasTols = False
    End Sub

    '=====================================================================================================================
    ' Open as designated AP224 project
    '=====================================================================================================================
    Public Sub OpenAsAP224(ByVal strFile As String)
        ' Drops the last three characters of the input path and appends 238, so part.stp becomes
        ' part.238. The converted project is saved under that name, and later saves go there
        ' rather than to the AP224 file.
        strFileName = Left(strFile, Len(strFile) - 3) & "238"
        oApt.Open224andMakeWorkingSteps(strFile)
        ' The finder below opens the project by file name, so the converted project is written to
        ' that file before it is opened.
        oApt.SaveAsModules(strFileName)
        oFind.Open238(strFileName)
        bHasData = True
        ' Just written to disk, so nothing is pending.
        bHasChanges = False
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Open as STEP-NC project
    '=====================================================================================================================
    Public Sub OpenAsSTEPNC(ByVal strFile As String)
        strFileName = strFile
        ' The APT maker and the finder load the same file; the finder's copy supplies the cursor
        ' used by navigation and refresh.
        oApt.Open238(strFileName)
        oFind.Open238(strFileName)
        bHasData = True
        bHasChanges = False
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Refresh the whole project
    '=====================================================================================================================
    Public Sub OpenRefresh()
        ' Without loaded data there is nothing to refresh, and the flags stay as they are.
        If Not HasData() Then
            Return
        End If
        oFind.CursorRefreshDesign()
        bHasData = True
        ' The modified flag is read for the design at the cursor's current index, so HasChanges
        ' reflects only that design and not the other loaded ones.
        bHasChanges = (oFind.CursorDesignModifiedAt(oFind.CursorDesignAt()) <> 0)
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Update the flags based on the current design
    '=====================================================================================================================
    Public Sub ChangedDesign()
        ' Runs after every cursor move. Taking the file name from the design now under the cursor
        ' makes later Save and SaveSTRL calls write that design's file.
        strFileName = oFind.CursorDesignFileName()
        bHasData = True
        bHasChanges = (oFind.CursorDesignModifiedAt(oFind.CursorDesignAt()) <> 0)
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Save current project
    '=====================================================================================================================
    Public Sub Save()
        If Not bHasData Then Return
        ' The writer is chosen from the file name's format. For any other format nothing is
        ' written, yet the change flag below is still cleared.
        Select Case Utilities.GetFileFormat(strFileName)
            Case Utilities.FileFormat.P28XML
                oApt.SaveAsModules(strFileName)
            Case Utilities.FileFormat.P21TEXT
                oApt.SaveAsP21(strFileName)
        End Select
        bHasChanges = False
    End Sub

    '=====================================================================================================================
    ' Save all modified files
    '=====================================================================================================================
    Public Sub SaveAllModified()
        If Not bHasData Then Return

        ' Remembers the cursor position so the design that was current on entry can be restored
        ' after visiting the modified ones.
        Dim iAt1 As Integer = oFind.CursorDesignAt()
        Dim i13 As Integer
        ' Visits every loaded design by index from 0 to count minus one; with no designs the loop
        ' body never runs.
        For i13 = 0 To oFind.CursorDesignCount() - 1
            Dim bModified As Boolean = (oFind.CursorDesignModifiedAt(i13) <> 0)
            If bModified Then
                ' The cursor is moved onto the modified design before its file name is read and
                ' the save call is made, so each file is written under its own name and format.
                oFind.CursorGoToDesignAt(i13)
                Dim strFileName13 As String = oFind.CursorDesignFileName()
                Select Case Utilities.GetFileFormat(strFileName13)
                    Case Utilities.FileFormat.P28XML
                        oApt.SaveAsModules(strFileName13)
                    Case Utilities.FileFormat.P21TEXT
                        oApt.SaveAsP21(strFileName13)
                    ' Designs in any other format are skipped without a save.
                    Case Else

                End Select
            End If
        Next i13

        ' Restores the design that was current on entry. For example, starting at index 2 with
        ' designs 0 and 3 modified, the cursor ends on 3 and is moved back to 2.
        If iAt1 <> oFind.CursorDesignAt() Then
            oFind.CursorGoToDesignAt(iAt1)
        End If

        ' The cached flag is cleared even when some modified designs had formats that were
        ' skipped.
        bHasChanges = False
    End Sub

    '=====================================================================================================================
    ' Support for strategic regeneration
    '=====================================================================================================================
    Public Sub SaveSTRL(ByVal wp_id As Integer, ByVal ws_id As Integer, ByVal tp_id As Integer, ByVal pos As Double)
        If Not bHasData Then Return
        Select Case Utilities.GetFileFormat(strFileName)
            Case Utilities.FileFormat.P28XML
                ' Uses the same format choice as Save, passing wp_id, ws_id, tp_id and pos
                ' straight through to the library's STRL writers.
                oApt.SaveAsModulesWithSTRL(strFileName, wp_id, ws_id, tp_id, pos)
            Case Utilities.FileFormat.P21TEXT
                oApt.SaveAsP21WithSTRL(strFileName, wp_id, ws_id, tp_id, pos)
        End Select
        bHasChanges = False
    End Sub

    '=====================================================================================================================
    ' Move forward and backward through the finder
    '=====================================================================================================================
    Public Sub MoveBack()
        ' Returns without touching the flags when the cursor has nothing to its left. Otherwise
        ' the move is followed by ChangedDesign, so the file name and flags follow the new design.
        If oFind.CursorHasLeft() = 0 Then Return
        oFind.CursorGoLeft()
        ChangedDesign()
    End Sub
    Public Function HasBack() As Boolean
        ' Returns False while oFind is Nothing, which is before Initialize has run; MoveBack and
        ' MoveForward have no such check.
        If oFind Is Nothing Then Return False
        Return (oFind.CursorHasLeft() <> 0)
    End Function
    Public Sub MoveForward()
        If oFind.CursorHasRight() = 0 Then Return
        oFind.CursorGoRight()
        ChangedDesign()
    End Sub
    Public Function HasForward() As Boolean
        If oFind Is Nothing Then Return False
        Return (oFind.CursorHasRight() <> 0)
    End Function
    Public Sub MoveToItemAt(ByVal idx As Integer)
        ' Indices at or past the design count are ignored; for example, with 3 designs, idx 3
        ' returns without moving.
        If idx >= oFind.CursorDesignCount() Then Return
        oFind.CursorGoToDesignAt(idx)
        ChangedDesign()
    End Sub

    '=====================================================================================================================
    ' State
    '=====================================================================================================================
    Public Function HasData() As Boolean
        Return bHasData
    End Function
    Public Function IsNewProject() As Boolean
        ' True only while the file name is still the placeholder set by OpenNew; the other Open
        ' methods, ChangedDesign and Reset all replace it.
        Return (strFileName.Equals(NEW_PROJECT_NAME))
    End Function
    Public Function HasChanges() As Boolean
        Return bHasChanges
    End Function
    Public Sub Changed()
        ' Only sets the flag and raises no event; callers that need listeners to react use the
        ' Notify methods instead.
        bHasChanges = True
    End Sub

    Public Function HasTols() As Boolean
        Return bHasTols
    End Function

    Public Sub AddTols()
        ' Re-reads the tolerance state without raising any event or touching the change flag.
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Get/Set default units
    '=====================================================================================================================
    Public Function GetActiveUnits() As UnitType
        Dim eRet As UnitType = UnitType.UnitUnknown
        ' Both unit queries are checked in turn, so if both report nonzero the millimetre result
        ' wins; if neither does, the result stays UnitUnknown.
        If oApt.UsingEnglishUnits() <> 0 Then eRet = UnitType.UnitInch
        If oApt.UsingFrenchUnits() <> 0 Then eRet = UnitType.UnitMM
        Return eRet
    End Function
    Public Sub SetActiveUnits(ByVal u As UnitType)
        Select Case u
            Case UnitType.UnitMM : oApt.Millimeters()
            Case UnitType.UnitInch : oApt.Inches()
            ' UnitUnknown and any out-of-range value leave the library's units untouched.
            Case UnitType.UnitUnknown : Return
            Case Else : Return
        End Select
    End Sub

    '=====================================================================================================================
    ' Highlevel Events
    '=====================================================================================================================
    Public Event FileLoaded(ByVal sender As Object)   'reset display to initial condition
    ''' <summary>
    ''' Raises FileLoaded without touching the change flag, unlike the other Notify methods.
    ''' </summary>
    Public Sub NotifyFileLoaded(ByVal sender As Object)
        RaiseEvent FileLoaded(sender)
    End Sub

    '=====================================================================================================================
    ' State Refresh Events
    '=====================================================================================================================
    Public Event CompleteReload(ByVal sender As Object, ByVal preserve_view As Boolean)
    ''' <summary>
    ''' Both options default to True. Callers pass haschanged False to reload views without marking
    ''' the project modified, and preserve_view is passed to handlers unchanged.
    ''' </summary>
    Public Sub NotifyCompleteReload(ByVal sender As Object, Optional ByVal preserve_view As Boolean = True, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent CompleteReload(sender, preserve_view)
    End Sub
    Public Event GeometryReload(ByVal sender As Object)
    Public Sub NotifyGeometryReload(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent GeometryReload(sender)
    End Sub
    Public Event ToolpathRefresh(ByVal sender As Object)
    Public Sub NotifyToolpathRefresh(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ToolpathRefresh(sender)
    End Sub

    '=====================================================================================================================
    ' Tolerance events
    '=====================================================================================================================
    Public Event ToleranceReload(ByVal sender As Object)
    Public Sub NotifyToleranceReload(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        ' Recomputed before raising the event, so handlers that call HasTols see the reloaded
        ' state.
        bHasTols = (oTol.ToleranceOn() <> 0)
        RaiseEvent ToleranceReload(sender)
    End Sub
    Public Event ToleranceRefreshValues(ByVal sender As Object)
    Public Sub NotifyToleranceRefreshValues(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ToleranceRefreshValues(sender)
    End Sub
    Public Event ToleranceChangeFaces(ByVal sender As Object, ByVal id As Long)
    ''' <summary>
    ''' Notifications that carry an id always mark the project changed; they have no haschanged
    ''' option.
    ''' </summary>
    Public Sub NotifyToleranceChangeFaces(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ToleranceChangeFaces(sender, id)
    End Sub
    Public Event ToleranceChange(ByVal sender As Object, ByVal id As Long)
    Public Sub NotifyToleranceChange(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ToleranceChange(sender, id)
    End Sub
    Public Event ToleranceDelete(ByVal sender As Object, ByVal id As Long)
    Public Sub NotifyToleranceDelete(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ToleranceDelete(sender, id)
        ' Recomputed after the event, so handlers running during ToleranceDelete still see the
        ' HasTols value from before the deletion.
        bHasTols = (oTol.ToleranceOn() <> 0)
    End Sub

    '=====================================================================================================================
    ' Executable events
    '=====================================================================================================================
    Public Event ExecReload(ByVal sender As Object)
    ''' <summary>
    ''' Follows the same pattern as the tolerance events, but no tolerance flag is recomputed for
    ''' executables.
    ''' </summary>
    Public Sub NotifyExecReload(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ExecReload(sender)
    End Sub
    Public Event ExecRefreshValues(ByVal sender As Object)
    Public Sub NotifyExecRefreshValues(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ExecRefreshValues(sender)
    End Sub
    Public Event ExecChangeFaces(ByVal sender As Object, ByVal id As Long)
    Public Sub NotifyExecChangeFaces(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ExecChangeFaces(sender, id)
    End Sub
    Public Event ExecChange(ByVal sender As Object, ByVal id As Long)
    Public Sub NotifyExecChange(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ExecChange(sender, id)
    End Sub
    Public Event ExecDelete(ByVal sender As Object, ByVal id As Long)
    Public Sub NotifyExecDelete(ByVal sender As Object, ByVal id As Long)
        Changed()
        RaiseEvent ExecDelete(sender, id)
    End Sub

    '=====================================================================================================================
    ' Tools events
    '=====================================================================================================================
    Public Event ToolsReload(ByVal sender As Object)
    ''' <summary>
    ''' Tool notifications follow the same optional haschanged rule as the other reload and refresh
    ''' methods.
    ''' </summary>
    Public Sub NotifyToolsReload(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ToolsReload(sender)
    End Sub
    Public Event ToolsRefreshValues(ByVal sender As Object)
    Public Sub NotifyToolsRefreshValues(ByVal sender As Object, Optional ByVal haschanged As Boolean = True)
        If haschanged Then Changed()
        RaiseEvent ToolsRefreshValues(sender)
    End Sub

    '=====================================================================================================================
    ' Feed events
    '=====================================================================================================================
    Public Event FeedChange(ByVal sender As Object)
    ''' <summary>
    ''' Always marks the project changed before notifying, with no option to skip it.
    ''' </summary>
    Public Sub NotifyFeedChange(ByVal sender As Object)
        Changed()
        RaiseEvent FeedChange(sender)
    End Sub
End Class

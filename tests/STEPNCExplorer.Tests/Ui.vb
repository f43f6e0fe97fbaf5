Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' Drives the program as a user would: starts Main as the application framework does, finds its
''' menu and toolbar items by name, and answers the modal windows that a job opens.
''' </summary>
Public Module Ui

    ''' <summary>
    ''' Runs the action with a timer that hands every modal window it opens to answer (which may
    ''' read it) and then closes it. Returns the captions of the windows it closed.
    ''' </summary>
    Public Function WithModals(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       seen.Add(f.Text)
                                       If answer IsNot Nothing Then answer(f)
                                       If f.Visible Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Starts the program through its application framework and calls check with the main
    ''' window once it is up, then closes it. Returns the captions of modal windows shown on the way.
    ''' </summary>
    Public Function RunProgram(ByVal check As Action(Of Main)) As List(Of String)
        Dim app As New STEPNCExplorer.My.MyApplication
        Dim done As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim m As Main = Application.OpenForms.OfType(Of Main)().FirstOrDefault()
                               If done OrElse m Is Nothing OrElse Not m.Visible Then Return
                               If Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal) Then Return
                               done = True
                               t.Stop()
                               Try
                                   check(m)
                               Finally
                                   m.Close()
                               End Try
                           End Sub
        Return WithModals(Sub()
                              t.Start()
                              app.Run(New String() {})
                          End Sub)
    End Function

    ''' <summary>A menu or toolbar item of the form, found by its name.</summary>
    Public Function Item(ByVal f As Control, ByVal name As String) As ToolStripItem
        For Each c As Control In f.Controls
            Dim ts As ToolStrip = TryCast(c, ToolStrip)
            If ts IsNot Nothing Then
                Dim found As ToolStripItem() = ts.Items.Find(name, True)
                If found.Length > 0 Then Return found(0)
            End If
            Dim inner As ToolStripItem = Item(c, name)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>A field of the form that code outside it cannot reach, such as a child control.</summary>
    Public Function Field(Of T)(ByVal o As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o, Nothing), T)
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim fi As FieldInfo = ty.GetField(name, flags)
            If fi Is Nothing Then fi = ty.GetField("_" & name, flags)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            ty = ty.BaseType
        End While
        Throw New MissingMemberException(o.GetType().Name, name)
    End Function

End Module

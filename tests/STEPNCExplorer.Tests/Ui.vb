Imports System.Reflection
Imports STEPNCExplorer

''' <summary>
''' Drives the program as a user would: starts Main as the application framework does, finds its
''' menu and toolbar items by name, and answers the modal windows that a job opens.
''' </summary>
Public Module Ui

    Private ReadOnly answers As New Stack(Of Action(Of Form))
    Private ReadOnly seen As New Stack(Of List(Of String))
    Private WithEvents modalTimer As New Timer With {.Interval = 50}
    Private ReadOnly answering As New List(Of Form)
    ' What failed inside a message loop. Thrown through Mono's loop, it would leave the loop's
    ' state behind for the next run of the program, so it is thrown once the loop has ended.
    Private failure As Runtime.ExceptionServices.ExceptionDispatchInfo

    ''' <summary>
    ''' Runs the action and hands every modal window it opens to answer, which may read it or
    ''' press its buttons, then closes it. Returns the captions of the windows it met. An inner
    ''' call answers the windows while it runs.
    ''' </summary>
    Public Function WithModals(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        answers.Push(answer)
        seen.Push(New List(Of String))
        modalTimer.Start()
        Try
            action()
        Finally
            answers.Pop()
            If answers.Count = 0 Then modalTimer.Stop()
        End Try
        Dim met As List(Of String) = seen.Pop()
        ThrowFailure()
        Return met
    End Function

    ''' <summary>Keeps the first failure met inside a message loop.</summary>
    Private Sub KeepFailure(ByVal ex As Exception)
        If failure Is Nothing Then failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
    End Sub

    Private Sub ThrowFailure()
        Dim f As Runtime.ExceptionServices.ExceptionDispatchInfo = failure
        failure = Nothing
        If f IsNot Nothing Then f.Throw()
    End Sub

    Private Sub modalTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles modalTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' A window being answered is not answered again while its answer pumps messages.
            If f.Modal AndAlso f.Visible AndAlso Not answering.Contains(f) Then
                answering.Add(f)
                seen.Peek().Add(f.Text)
                Try
                    If answers.Peek() IsNot Nothing Then answers.Peek()(f)
                Catch ex As Exception
                    KeepFailure(ex)
                    ' The window's loop looks at Close only once a message comes; this one brings it.
                    f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                Finally
                    answering.Remove(f)
                End Try
                If f.Visible Then f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the program through its application framework and calls check with the main
    ''' window once it is up, then closes it. Returns the captions of modal windows shown on the way.
    ''' </summary>
    Public Function RunProgram(ByVal check As Action(Of Main)) As List(Of String)
        Dim app As New STEPNCExplorer.My.MyApplication
        ' The framework shows the default instance, so its Shown event can be awaited.
        Dim m As Main = STEPNCExplorer.My.MyProject.Forms.Main
        Dim shown As Boolean = False
        AddHandler m.Shown, Sub() shown = True
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not shown OrElse Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal) Then Return
                               t.Stop()
                               Try
                                   check(m)
                               Catch ex As Exception
                                   KeepFailure(ex)
                               Finally
                                   m.Close()
                               End Try
                           End Sub
        Try
            Return WithModals(Sub()
                                  t.Start()
                                  app.Run(New String() {})
                              End Sub)
        Finally
            ' Palettes and modeless dialogs left open would outlive this run of the program.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
        End Try
    End Function

    ''' <summary>A menu or toolbar item of the form or control, by its name.</summary>
    Public Function Item(ByVal f As Control, ByVal name As String) As ToolStripItem
        Return Field(Of ToolStripItem)(f, name)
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

    ''' <summary>
    ''' An answer for a file dialog: types the full path as the file name and presses Open or Save.
    ''' </summary>
    Public Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Dim name As ComboBox = f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                   name.Text = path
                   If Not Press(f, "Open") Then Press(f, "Save")
               End Sub
    End Function

    ''' <summary>A file of the tests' data folder.</summary>
    Public Function DataFile(ByVal name As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data", name))
    End Function

    ''' <summary>A new file name with the extension in the temporary folder.</summary>
    Public Function TempFile(ByVal ext As String) As String
        Return Path.Combine(Path.GetTempPath(), "test_" & Guid.NewGuid().ToString("N") & ext)
    End Function

    ''' <summary>Clicks the button of a modal window whose text, without its mnemonic, is text.</summary>
    Public Function Press(ByVal f As Control, ByVal text As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                CType(c, Button).PerformClick()
                Return True
            End If
            If Press(c, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>The entity id a tree node stands for ("#12" gives 12).</summary>
    Public Function Id(ByVal n As TreeNode) As Integer
        Return Integer.Parse(n.Name.TrimStart("#"c))
    End Function

End Module

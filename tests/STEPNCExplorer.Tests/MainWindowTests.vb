Imports STEPNCExplorer

Public Class MainWindowTests

    <Fact>
    Public Sub StartOpensMainInitialisedWithTheFreeVersionNotice()
        ' The values are captured inside the callback because the main window is only reachable
        ' while RunProgram runs, and they are asserted once it returns.
        Dim dataAtStart As StpData = Nothing
        Dim statusShown As Boolean
        ' The list RunProgram returns is searched for the free notice's caption, so the notice
        ' must come up during start-up without any menu click.
        Dim shown As List(Of String) = Ui.RunProgram(Sub(m)
                                                          dataAtStart = m.ctlExplore.Data
                                                          statusShown = Ui.Field(Of StatusStrip)(m, "tb_statusbar").Visible
                                                      End Sub)
        Assert.NotNull(dataAtStart)
        Assert.False(dataAtStart.HasData())
        Assert.True(statusShown)
        ' A new DlgFreeNotice is built only to read its caption, so the expected text follows the
        ' dialog's own.
        Assert.Contains(New DlgFreeNotice().Text, shown)
    End Sub

    <Fact>
    Public Sub ChangeHistoryShowsTheNewsFile()
        Dim text As String = Nothing
        Ui.RunProgram(Sub(m)
                          Ui.WithModals(Sub() Ui.Item(m, "mnu_help_history").PerformClick(),
                                        Sub(f) text = CType(f, DlgTextView).txtView.Text)
                      End Sub)
        ' CRLF in the text box is folded to LF and both sides are trimmed, so only the wording of
        ' NEWS.txt has to match, not its line endings or trailing blank lines.
        Assert.Equal(System.IO.File.ReadAllText(System.IO.Path.Combine(Application.StartupPath, "NEWS.txt")).Trim(), text.Replace(vbCrLf, vbLf).Trim())
    End Sub

    <Fact>
    Public Sub AboutAndFreeNoticeShowTheFreeVersion()
        Dim license As String = Nothing
        Dim shown As List(Of String) = Nothing
        Ui.RunProgram(Sub(m)
                          shown = Ui.WithModals(Sub() Ui.Item(m, "mnu_help_about").PerformClick(),
                                                Sub(f) license = CType(f, DlgAbout).tbLicense.Text)
                          ' The second list is appended to the first, so the order asserted below
                          ' is the About caption, then the free notice's.
                          shown.AddRange(Ui.WithModals(Sub() Ui.Item(m, "mnu_help_free").PerformClick()))
                      End Sub)
        Assert.EndsWith("(no key present)", license)
        Assert.Equal({"About STEPNCExplorer", New DlgFreeNotice().Text}, shown)
    End Sub


End Class

''' <summary>
''' Startup notice dialog whose checkbox mirrors the stored boolean "Show Startup Notice" under
''' "Free Version", read with True as the default. Load fills the checkbox, OK saves it and closes,
''' and ShowAtStartup reads the same key without opening the form.
''' </summary>
Public NotInheritable Class DlgFreeNotice

    Private Sub AboutBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        chk_show_at_startup.Checked = UserSettings.QueryBoolean("Free Version", "Show Startup Notice", True)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        UserSettings.SaveBoolean("Free Version", "Show Startup Notice", chk_show_at_startup.Checked)
        Me.Close()
    End Sub

    Public Function ShowAtStartup() As Boolean
        Return UserSettings.QueryBoolean("Free Version", "Show Startup Notice", True)
    End Function
End Class

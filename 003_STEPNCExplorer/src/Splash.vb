' Splash and About window. On load it fills the version label and sizes itself to its background
' image. It shows the key owner and company when a key is present, or fixed free-version text
' otherwise. Clicking hides the window, and DoAbout shows it again on top.
Imports STEPNCLib

Partial Public NotInheritable Class Splash

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oStepnc As StepncSystem = New StepncSystem()

        ' The label's designer text acts as a format string whose placeholders receive the major
        ' and minor version numbers.
        Me.Version.Text = System.String.Format(Me.Version.Text, _
                                My.Application.Info.Version.Major, _
                                My.Application.Info.Version.Minor)

        Me.Size = New System.Drawing.Size(Me.BackgroundImage.Size.Width, Me.BackgroundImage.Size.Height)
        If (oStepnc.GetKeyPresent() <> 0) Then
            Me.txtOwner.Text = oStepnc.GetKeyOwner()
            Me.txtCompany.Text = oStepnc.GetKeyCompany()
        Else
            Me.txtOwner.Text = "Machining Partner"
            Me.txtCompany.Text = "Free Version (no key present)"
        End If
    End Sub
    Public Sub DoAbout()
        Me.TopMost = True
        Me.Show()
    End Sub
    Private Sub Splash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Hiding rather than closing keeps the form so DoAbout can show it again.
        Me.Hide()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim bm As Bitmap = My.Resources.splash_v6
        ' Pure green with zero alpha is made transparent and also set as TransparencyKey, so those
        ' image pixels show what lies behind the window.
        bm.MakeTransparent(Color.FromArgb(0, 0, 255, 0))
        Me.BackgroundImage = bm
        Me.TransparencyKey = Color.FromArgb(0, 0, 255, 0)

    End Sub

End Class

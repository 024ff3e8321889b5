''' <summary>
''' Opens the About box from the main window's Help menu and checks its logo, version, the OK button
''' and that closing the main window also closes it.
''' </summary>
Public Class AboutTests
    Inherits WindowTest

    <Fact>
    Public Sub HelpAboutShowsTheLogoAndVersionAndClosesWithOKOrTheMainWindow()
        Dim main As frmMain = ShowMain()

        main.mnuHelpAbout.PerformClick()
        Dim about As frmAbout = Global.SiSNET.My.MyProject.Forms.frmAbout
        Assert.True(about.Visible)
        Assert.NotNull(about.imgLogo.Image)
        Assert.Equal("Version 1.0.0.0", about.lblVersion.Text)
        about.cmdOK.PerformClick()
        Assert.False(about.Visible)

        ' A second click gets the form again from the default instance, since OK closed the first
        ' one.
        main.mnuHelpAbout.PerformClick()
        about = Global.SiSNET.My.MyProject.Forms.frmAbout
        Assert.True(about.Visible)
        main.cmdClose.PerformClick()
        Assert.False(about.Visible)
    End Sub
End Class

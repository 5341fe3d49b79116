Imports System.Threading

''' <summary>The build, the start and the trial licence check in force.</summary>
Public Class StartTests

    <Fact>
    Public Sub Form1_is_created_with_its_resources()
        Dim f = NewForm(False)
        ' The logo picture, the form icon and the download info text must all be filled when the
        ' form is built, so a resource missing from the build fails here rather than at run time.
        Assert.NotNull(f.PictureBox_PelriLioLogo.Image)
        Assert.NotNull(f.Icon)
        Assert.NotEqual("", f.TextBox_Info_Download.Text)
    End Sub

    <Fact>
    Public Sub Trial_check_shows_the_splash_and_closing_it_gives_Form1_its_opacity_back()
        Dim f = NewForm(False)
        ' LicenceCheck is invoked directly on a form built by NewForm(False), and gv_ProVersion is
        ' read back to confirm the trial branch was taken rather than the licensed one.
        Run(f, "LicenceCheck")
        Assert.False(GetField(f, "gv_ProVersion"))
        Assert.True(f.TextBox_CodePt1.Enabled)
        Assert.Contains("Please purchase a licence", f.Label_Info_Version3.Text)
        ' While the splash is up the main form stays fully transparent; the two opacity checks
        ' around Close show that closing the splash is what restores it to 1.0.
        Assert.Equal(0.0, f.Opacity)
        Dim splash = WindowsApplication1.My.MyProject.Forms.Form_SplashScreen
        Assert.True(splash.Visible)
        splash.Close()
        Assert.Equal(1.0, f.Opacity)
    End Sub

    <Fact>
    Public Sub The_program_started_shows_the_expiry_message()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe")
        ' The built executable is started under mono in a fresh working folder, so it finds no
        ' saved settings or licence files from other tests.
        Dim start As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = NewFolder("start")}
        Dim program = Process.Start(start)
        Dim found = ""
        Try
            ' xdotool is polled up to 60 times at 500 ms, about 30 seconds, for a window with the
            ' expiry title; a non-empty output means a window id was found.
            For i = 1 To 60
                Dim search As New ProcessStartInfo("xdotool", "search --name ""Please update CyreRia""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using p = Process.Start(search)
                    found = p.StandardOutput.ReadToEnd().Trim()
                    p.WaitForExit()
                End Using
                If found <> "" Then Exit For
                Thread.Sleep(500)
            Next
        Finally
            ' Killing the process in Finally stops it outliving the test when no window appears or
            ' xdotool fails to start.
            program.Kill()
        End Try
        Assert.NotEqual("", found)
    End Sub

End Class

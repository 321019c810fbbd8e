''' <summary>JOBS 1-5: the main window's start, welcome text, kept settings, About box and help.</summary>
Public Class WindowTests

    <Fact>
    Public Sub StartShowsWindowWithDefaultsAndLists()
        Dim F As BFR.BFR = Open()
        ' Open resets the settings first, so these are the defaults.
        Assert.Equal("BFR - Bulk File Rename Utility", F.Text)
        Assert.Equal("*.*", F.txtFile.Text)
        Assert.Equal("", F.txtDirN.Text)
        ' ComboBox1 starts with 8 file expressions and ComboBox2 with 15 search and replace pairs.
        Assert.Equal(8, F.ComboBox1.Items.Count)
        Assert.Equal(15, F.ComboBox2.Items.Count)
        Assert.Equal("yyMMdd", F.txtDateFormat.Text)
        Assert.Equal({"Created", "Accessed", "Written", "Taken"}, F.List2.Items.Cast(Of String)())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub WelcomeTextHidesWhenTimerTicks()
        Dim F As BFR.BFR = Open()
        ' The welcome text shows at start while Timer1 runs for ten seconds.
        Assert.True(F.TextBox1.Visible)
        Assert.True(F.Timer1.Enabled)
        Assert.Equal(10000, F.Timer1.Interval)
        ' Raising the tick directly stands in for the ten seconds passing. It hides the text and
        ' stops the timer.
        Raise(F.Timer1, "OnTick", EventArgs.Empty)
        Assert.False(F.TextBox1.Visible)
        Assert.False(F.Timer1.Enabled)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SettingsComeBackOnNextStart()
        Dim D As String = NewFolder()
        Dim F As BFR.BFR = Open()
        F.txtDirN.Text = D
        F.txtFile.Text = "*.txt"
        F.Location = New Point(40, 30)
        F.TabControl1.SelectedIndex = 10
        F.txtDateFormat.Text = "yyyy-MM"
        F.cmdSaveDate.PerformClick()
        ' cmdExit must keep the folder, mask, window location and added date format for the next
        ' start.
        F.cmdExit.PerformClick()

        ' Reload reads the saved file again, as the next start does.
        BFR.My.MySettings.Default.Reload()
        F = New BFR.BFR()
        F.Show()
        Assert.Equal(D, F.txtDirN.Text)
        Assert.Equal("*.txt", F.txtFile.Text)
        ' The location is checked in the settings, not on the form.
        Assert.Equal(New Point(40, 30), BFR.My.MySettings.Default.FormLocn)
        Assert.Equal("yyyy-MM", F.ComboBox3.Items(F.ComboBox3.Items.Count - 1))
        ' After the reload ComboBox2 still has 15 entries, with no pair added twice.
        Assert.Equal(15, F.ComboBox2.Items.Count)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub AboutOpensModallyAndOkReturns()
        Dim F As BFR.BFR = Open()
        ' The About box has no message text, so Answer returns its title.
        Assert.Equal("About BFR", Answer("OK", Sub() F.cmdAbout.PerformClick()))
        Dim About As BFR.frmAbout = CType(Shown, BFR.frmAbout)
        Assert.Equal("BFR - Bulk File Rename Utility", About.lblTitle.Text)
        Assert.StartsWith("Version 1.0", About.lblVersion.Text)
        ' OK closed the dialog, and the main window stays.
        Assert.False(About.Visible)
        Assert.True(F.Visible)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub HelpHandsTheCompiledHelpFileToTheViewer()
        Dim Said As String = Path.Combine(NewFolder(), "said")
        Dim Viewer As String = Path.Combine(NewFolder(), "viewer")
        ' The fake viewer writes its arguments to a side file and then moves it, so "said" appears
        ' only once it is complete.
        File.WriteAllText(Viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & Said & ".new && mv " & Said & ".new " & Said & vbLf)
        Process.Start("chmod", "+x " & Viewer).WaitForExit()
        ' MONO_HELP_VIEWER points at the fake viewer, which the help button is expected to run.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Viewer)
        Dim F As BFR.BFR = Open()
        F.cmdHelp.PerformClick()
        ' Waits up to 100 times 100 ms, ten seconds in all, for the viewer to run.
        For I As Integer = 1 To 100
            If File.Exists(Said) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("BFRHelp.chm", File.ReadAllText(Said).Trim())
        ' A compiled help file begins with the four bytes ITSF.
        Assert.Equal("ITSF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes("BFRHelp.chm"), 0, 4))
        F.Dispose()
    End Sub
End Class

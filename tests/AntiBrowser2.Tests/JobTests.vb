Imports System.Reflection

' The tests share the process's environment and the program's settings, so they run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job of ../shared/JOBS.md, through frmMain.</summary>
Public Class JobTests

    <Fact>
    Sub StartShowsTheRunnerWithACodeAndLogsTheStartup()
        ' Each test gets its own random data folder, and log.txt is read only after WithForm has
        ' joined the form's thread, so anything the start wrote to the log is already there.
        Dim Data As String = NewDataFolder()
        WithForm(Sub(f)
                     ' The code must be three groups of four digits joined by hyphens, for example
                     ' 1234-5678-9012; any other length or separator fails the match.
                     Assert.Matches("^\d{4}-\d{4}-\d{4}$", f.lblCode.Text)
                     Assert.Same(f.TabPage1, f.TabControl1.SelectedTab)
                     Assert.Equal("To continue, enter the exact code and click 'Open Browser'", f.tsbStatus.Text)
                 End Sub)
        Assert.Contains("AntiBrowser startup", File.ReadAllText(Path.Combine(Data, "log.txt")))
    End Sub

    <Fact>
    Sub BrowserPathIsLoadedAndSavedTrimmed()
        NewDataFolder()
        WithForm(Sub(f)
                     Assert.Equal(Browser, f.txtBrowserFile.Text)
                     ' Spaces on both sides: Assert.Contains over ReadAllLines compares whole
                     ' lines, so the check passes only if the saved line holds the path with both
                     ' ends trimmed.
                     f.txtBrowserFile.Text = "  /opt/other/browser  "
                     f.cmdCancel.PerformClick()
                 End Sub)
        Assert.Contains("Browser=/opt/other/browser", File.ReadAllLines(SettingsFile))
    End Sub

    <Fact>
    Sub OpenBrowserNeedsTheExactCode()
        Dim Data As String = NewDataFolder()
        WithForm(Sub(f)
                     ' The settings file is deleted after frmMain has loaded it, so finding it
                     ' again after the correct code proves that this path wrote it.
                     File.Delete(SettingsFile)
                     ' A single trailing space must be enough to reject the code, so the
                     ' comparison is exact and untrimmed.
                     f.txtCode.Text = f.lblCode.Text & " "
                     f.cmdGo.PerformClick()
                     Assert.Equal("Incorrect code", f.tsbStatus.Text)
                     Assert.True(f.Visible)
                     f.txtCode.Text = f.lblCode.Text
                     f.cmdGo.PerformClick()
                     Assert.False(f.Visible)
                 End Sub)
        Assert.Single(BrowserStarts())
        Assert.True(File.Exists(SettingsFile))
        Assert.True(File.Exists(Path.Combine(Data, "Tasks.rtf")))
    End Sub

    ''' <summary>
    ''' Runs twice: False leaves through the Cancel button and True through the Quit menu item.
    ''' </summary>
    <Theory, InlineData(False), InlineData(True)>
    Sub CancelAndQuitSaveWithoutTheBrowser(Quit As Boolean)
        Dim Data As String = NewDataFolder()
        WithForm(Sub(f)
                     File.Delete(SettingsFile)
                     If Quit Then f.QuitToolStripMenuItem.PerformClick() Else f.cmdCancel.PerformClick()
                     Assert.False(f.Visible)
                 End Sub)
        Assert.True(File.Exists(SettingsFile))
        Assert.True(File.Exists(Path.Combine(Data, "Tasks.rtf")))
        ' With no start, BrowserStarts gives an empty array only after its full 2 s wait, so each
        ' run of this case takes at least that long.
        Assert.Empty(BrowserStarts())
    End Sub

    <Fact>
    Sub WebTasksAreKeptAsRtfForTheNextStart()
        Dim Data As String = NewDataFolder()
        WithForm(Sub(f)
                     Assert.StartsWith("Enter the reason(s) you wanted to load your browser.", f.txtTasks.Text)
                     f.txtTasks.Text = "Pay the gas bill"
                     f.cmdCancel.PerformClick()
                 End Sub)
        ' The saved file must begin with the RTF header; the second WithForm starts a new frmMain
        ' on the same data folder, because NewDataFolder is not called again, and TrimEnd ignores
        ' trailing whitespace after the round trip.
        Assert.StartsWith("{\rtf", File.ReadAllText(Path.Combine(Data, "Tasks.rtf")))
        WithForm(Sub(f) Assert.Equal("Pay the gas bill", f.txtTasks.Text.TrimEnd()))
    End Sub

    <Fact>
    Sub TasksFileThatIsNotRtfShowsAsPlainText()
        Dim Data As String = NewDataFolder()
        ' Plain text is written before the form starts, and the exact match, with no TrimEnd,
        ' requires it to show unchanged.
        File.WriteAllText(Path.Combine(Data, "Tasks.rtf"), "Pay the gas bill")
        WithForm(Sub(f) Assert.Equal("Pay the gas bill", f.txtTasks.Text))
    End Sub

    <Fact>
    Sub LinkOpensInTheBrowserOnceTheCodeIsTyped()
        NewDataFolder()
        WithForm(Sub(f)
                     f.txtCode.Text = f.lblCode.Text
                     ' OnLinkClicked is protected, so it is called through reflection to raise the
                     ' link event as a click would; the code typed first matches lblCode exactly.
                     GetType(RichTextBox).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
                         Invoke(f.txtTasks, {New LinkClickedEventArgs("http://example.com/news")})
                 End Sub)
        Assert.EndsWith(" http://example.com/news", BrowserStarts().Single())
    End Sub

    <Fact>
    Sub ViewLogFileWritesTheQueuedActions()
        Dim Data As String = NewDataFolder()
        ' The asserted line must be in log.txt after the click, which requires this menu item to
        ' write the queued actions.
        WithForm(Sub(f) f.ViewLogFileToolStripMenuItem.PerformClick())
        Assert.Contains("Settings file: " & SettingsFile, File.ReadAllText(Path.Combine(Data, "log.txt")))
    End Sub

End Class

Imports System.Reflection
Imports LibLorbetoWin

''' <summary>Jobs 8-10 and the rules they rest on, against the update site's stand-in, which
''' must be served on 127.0.0.1:8000.</summary>
Public Class UpdateTests

    <Theory>
    <InlineData(False, "2.1.0", "AntiBrowser2Upd.exe")>
    <InlineData(True, "2.2.0", "AntiBrowser2BetaUpd.exe")>
    Sub CheckForUpdateDownloadsTheInstallerThatRunsAtTheEnd(Beta As Boolean, Latest As String, Installer As String)
        Dim Data As String = NewDataFolder()
        WithForm(Sub(f)
                     ' Each case uses its own menu item and expects that channel's version: 2.1.0
                     ' for stable and 2.2.0 for beta.
                     If Beta Then f.CheckForBetaVersionToolStripMenuItem.PerformClick() Else f.CheckForUpdateToolStripMenuItem.PerformClick()
                     Assert.Equal("AntiBrowser2 " & Latest & " is available. Click here for details.", f.tsbStatus.Text)
                     ' Finds the one visible frmUpdater and clicks its only Button, the Download
                     ' button; Cancel then ends the run, and the log must show that the downloaded
                     ' installer was run.
                     Application.OpenForms.OfType(Of frmUpdater)().Single(Function(u) u.Visible).Controls.OfType(Of Button)().Single().PerformClick()
                     f.cmdCancel.PerformClick()
                 End Sub)
        Installer = Path.Combine(Data, Installer)
        Assert.True(File.Exists(Installer))
        Assert.Contains("Running " & Installer, File.ReadAllText(Path.Combine(Data, "log.txt")))
    End Sub

    <Theory>
    <InlineData("LastUpdateCheck=2000-01-01T00:00:00", True)>
    <InlineData("LastUpdateCheck=2999-01-01T00:00:00", False)>
    <InlineData("NoAutoCheck=True", False)>
    Sub AutomaticCheckIsSilentAndOnlyWhenDue(Setting As String, Checks As Boolean)
        NewDataFolder(Setting)
        WithForm(Sub(f)
                     ' Timer.OnTick is protected, so it is called through reflection to fire
                     ' TimerUpdate once without a message loop; a check dated 2000 is more than a
                     ' day old, one dated 2999 gives a negative gap, and NoAutoCheck turns
                     ' checking off.
                     GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.TimerUpdate, {EventArgs.Empty})
                     Assert.Equal(If(Checks, "AntiBrowser2 2.1.0 is available. Click here for details.",
                                     "To continue, enter the exact code and click 'Open Browser'"), f.tsbStatus.Text)
                     Assert.DoesNotContain(Application.OpenForms.OfType(Of frmUpdater)(), Function(u) u.Visible)
                 End Sub)
    End Sub

    <Theory>
    <InlineData("2.1.0", True)>
    <InlineData("2.0.0.0", False)>
    <InlineData("1.9.9.9", False)>
    Sub SiteVersionCountsOnlyWhenNewer(Latest As String, Newer As Boolean)
        Assert.Equal(Newer, frmUpdater.IsNewer(Latest, "2.0.0.0"))
    End Sub

    <Fact>
    Sub UnreachableSiteIsReportedAndLogged()
        ' Nothing listens on port 1, so the check fails; its logged action carries the method name
        ' followed by ": ", and that line must reach log.txt once Cancel has ended the run.
        Dim Data As String = NewDataFolder("UpdateSite=http://127.0.0.1:1")
        WithForm(Sub(f)
                     f.CheckForUpdateToolStripMenuItem.PerformClick()
                     Assert.StartsWith("The update check failed: ", f.tsbStatus.Text)
                     f.cmdCancel.PerformClick()
                 End Sub)
        Assert.Contains("CheckForUpdate: ", File.ReadAllText(Path.Combine(Data, "log.txt")))
    End Sub

End Class

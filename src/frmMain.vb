' Gates the launch of a web browser behind a random code that the user must retype exactly, and
' keeps a notes box of tasks beside it. Loading resolves the settings file, data folder, task file
' and log, fills in the browser path and notes, then generates the code. Opening the browser,
' cancelling and closing the window all end in ExitProg. It saves the browser path, notes and
' settings, writes the log, optionally runs a downloaded update installer, and ends the process
' after a short delay. Update checks run once from a startup timer or from the menus, and the
' updater's events feed the status bar and the run-on-exit path.
Imports VB = Microsoft.VisualBasic
Imports LibLorbetoWin.Globals
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.frmUpdater

Public Class frmMain
	''' <summary>
	''' Created in frmMain_Load and needed by TimerUpdate_Tick and CheckForUpdate; WithEvents wires
	''' its NewVersionAvailable, Status, Finished and InstallFile events to the handlers below.
	''' </summary>
	Dim WithEvents Updater As frmUpdater
	Private Const ProgName As String = "AntiBrowser2"
	''' <summary>
	''' Full path of an update installer, set only by Updater_InstallFile; when non-empty, ExitProg
	''' runs it after the log is written.
	''' </summary>
	Dim RunOnExit As String
	Dim TASKFILE As String

	Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
		Me.Close()

	End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ExitProg()
    End Sub

	Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		' DATAPATH is derived from the settings file location, so this must run before the task
		' file and log paths are built from it.
		SETTINGS_FILE = cSettingsW.AutoSettingsFile("AntiBrowser2.ini")
		DATAPATH = cFile.PathOnly(SETTINGS_FILE)
		TASKFILE = System.IO.Path.Combine(DATAPATH, "Tasks.rtf")
		cLog.OverrideLogFilename(System.IO.Path.Combine(DATAPATH, "log.txt"))

		' Checked before LoadSettings so the tips appear only when no settings file exists yet.
		If cFile.FileExists(SETTINGS_FILE) = False Then Call ShowSetupTips()
		cSettings.LoadSettings(SETTINGS_FILE)
		cLog.LogEvent("AntiBrowser startup", True)
        cLog.AddAction("Data path: " & DATAPATH)
        cLog.AddAction("Settings file: " & SETTINGS_FILE)

		' Must exist before TimerUpdate is enabled, because the tick reads the updater's flags.
		Updater = New frmUpdater(False)

        TimerUpdate.Enabled = True

        ' A saved Browser setting takes precedence; this folder test only chooses which default
        ' path is used when the setting is absent.
        If cFile.FolderExists("C:\Program Files (x86)\Mozilla Firefox\") = True Then
            txtBrowserFile.Text = cSettings.sGet("Browser", "C:\Program Files (x86)\Mozilla Firefox\Firefox.exe")
        Else
            txtBrowserFile.Text = cSettings.sGet("Browser", "C:\Program Files\Mozilla Firefox\Firefox.exe")

        End If

        If cFile.FileExists(txtBrowserFile.Text) = False Then
            MsgBox("Please click Settings and enter the program exe of your web browser, with full path")
        End If

        tsbStatus.Text = "To continue, enter the exact code and click 'Open Browser'"

        Dim TasksRTF As String = ""
        cFile.LoadTextFile(TASKFILE, TasksRTF, False)
        ' If nothing was loaded, the notes box gets instructional placeholder text instead.
        If TasksRTF = "" Then
            txtTasks.Text = "Enter the reason(s) you wanted to load your browser." & vbCrLf &
                "That way, if you cancel now, you can deal with them another time." & vbCrLf &
                "You can also paste URLs and click them to open. You must enter the code first though."
        Else
            ' Content that isn't valid RTF makes the Rtf setter throw, so the fallback still shows
            ' it as plain text.
            Try
                txtTasks.Rtf = TasksRTF
            Catch ex As Exception
                txtTasks.Text = TasksRTF
            End Try

        End If


		Try
			Dim MyRandom As System.Random
			Dim r1 As Integer
			Dim r2 As Integer
			Dim r3 As Integer
			' Seeded from the seconds elapsed since midnight, and Next(1000, 9999) excludes its
			' upper bound, so each part is a four-digit number from 1000 to 9998.
			MyRandom = New Random(CInt(VB.Timer()))
			r1 = MyRandom.Next(1000, 9999)
			r2 = MyRandom.Next(1000, 9999)
			r3 = MyRandom.Next(1000, 9999)
			' Shown in the order r1-r3-r2, for example 4821-7093-1555; both cmdGo_Click and
			' txtTasks_LinkClicked compare the typed text against this exact string, dashes
			' included.
			lblCode.Text = CStr(r1) & "-" & CStr(r3) & "-" & CStr(r2)
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
		End Try
    End Sub

	Private Sub ExitProg()
		' Trimmed so surrounding spaces aren't stored with the path.
		cSettings.sSet("Browser", txtBrowserFile.Text.Trim)
        cFile.WriteAsciiForced(TASKFILE, txtTasks.Rtf)


		cSettings.SaveSettings(SETTINGS_FILE)

		' The entry is added before WriteActionsToLog, so the run is recorded before the installer
		' starts.
		If RunOnExit <> "" Then cLog.AddAction("Running " & RunOnExit)

		Me.Hide()

		cLog.WriteActionsToLog()
		If RunOnExit <> "" Then cFile.RunFile(RunOnExit)
		' The process ends 1.5 seconds later in ExitTimer_Tick rather than here.
		Me.StartExitTimer()


	End Sub

    Private Sub TimerUpdate_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles TimerUpdate.Tick

        On Error GoTo ErrorHandler
        ' Disabled first so the automatic check happens at most once per run.
        TimerUpdate.Enabled = False
        If Updater.NoAutoCheck Then Exit Sub

        If Updater.DoCheckNow Then

            Call CheckForUpdate(True, False)

        End If
        Exit Sub

' Any error is logged and execution resumes at the next statement, so a failing check is never
' shown to the user.
ErrorHandler: cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub


    Private Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)
        Dim LatestUrl As String = cWWW.GenVersionLink(ProgName, Beta)
        Dim DetailsUrl As String = cWWW.GenDetailsLink(ProgName, Beta)
        Dim UpdFilename As String
        If Beta Then
            UpdFilename = "AntiBrowser2BetaUpd.exe"
        Else
            UpdFilename = "AntiBrowser2Upd.exe"
        End If
        ' DATAPATH is where the installer is saved, and the running version and product name are
        ' passed along with the two links.
        Updater.CheckForUpdate(SuppressForm, LatestUrl,
                                DetailsUrl, UpdFilename, DATAPATH,
                                My.Application.Info.Version.ToString, My.Application.Info.ProductName)
    End Sub

    Private Sub Updater_NewVersionAvailable(VersionString As String) Handles Updater.NewVersionAvailable
        tsbStatus.Text = VersionString & " is available. Click here for details."
        ' The balloon shows for 10000 ms; clicking it runs a full, visible update check through
        ' NotifyUpdate_BalloonTipClicked.
        NotifyUpdate.ShowBalloonTip(10000, "Update available", VersionString & " is available. Click here for details.", ToolTipIcon.Info)
    End Sub

    Sub Updater_Finished() Handles Updater.Finished
        cLog.LogEvent("Updater has finished.")
    End Sub

    Sub Updater_Status(Message As String) Handles Updater.Status
        tsbStatus.Text = Message
    End Sub

    Sub Updater_InstallFile(SaveToFolder As String, UpdateFilename As String) Handles Updater.InstallFile
        ' Only records the path; the installer is not started until ExitProg.
        RunOnExit = System.IO.Path.Combine(SaveToFolder, UpdateFilename)
    End Sub

    Private Sub CheckForUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        CheckForUpdate(False, False)
    End Sub

    Private Sub CheckForBetaVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForBetaVersionToolStripMenuItem.Click
        CheckForUpdate(False, True)
    End Sub

    Private Sub ViewLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLogFileToolStripMenuItem.Click
        ' Pending actions are flushed first so the opened log is current.
        cLog.WriteActionsToLog()
        cFile.RunFile(cLog.CurrentLogFilename)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim AboutDlg As LibLorbetoWin.frmAbout
        AboutDlg = New LibLorbetoWin.frmAbout
        AboutDlg.ShowDialog()
        AboutDlg.Dispose()

    End Sub

    Private Sub NotifyUpdate_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyUpdate.BalloonTipClicked
        NotifyUpdate.Visible = False
        Me.CheckForUpdate(False, False)
    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click

        Try

            ' Exact string comparison with the label; on a match, the browser starts before
            ' ExitProg saves state and schedules the exit.
            If txtCode.Text = lblCode.Text Then
                cFile.RunFile(txtBrowserFile.Text)
                ExitProg()
            Else
                tsbStatus.Text = "Incorrect code"
            End If

        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodInfo.GetCurrentMethod, False)
        End Try

    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ExitProg()
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub StartExitTimer()
        ' The timer is local and never stopped; its first tick ends the process.
        Dim ExitTimer = New System.Windows.Forms.Timer()
        AddHandler ExitTimer.Tick, AddressOf Me.ExitTimer_Tick
        ExitTimer.Interval = 1500
        ExitTimer.Start()
    End Sub

    ''' <summary>
    ''' End terminates the application at once, after ExitProg has already saved everything.
    ''' </summary>
    Private Sub ExitTimer_Tick()
        End
    End Sub

    Private Sub SetupTipsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupTipsToolStripMenuItem.Click
        ShowSetupTips()
    End Sub

    Private Sub ShowSetupTips()
        ' The suggested shortcut target is this program's own executable, quoted so that paths
        ' with spaces still work.
        MsgBox("To use AntiBrowser:" & vbCrLf &
                    "Right-click the desktop or start menu shortcut to your regular web browser" & vbCrLf &
                    "Click Properties" & vbCrLf &
                    "Change the 'Target' field to " & cText.AddDoubleQuotes(System.IO.Path.Combine(Application.StartupPath, LibLorbetoWin.App.App.ExeName)))
    End Sub

    Private Sub txtTasks_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles txtTasks.LinkClicked
        Try

            ' Links in the notes open only after the code has been typed correctly, using the same
            ' exact match as cmdGo_Click.
            If lblCode.Text = txtCode.Text Then
                cWWW.WebSiteVisit(e.LinkText)

            Else
                MsgBox("You have to type the code on the Runner page first.")
            End If

        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodInfo.GetCurrentMethod, False)
        End Try

    End Sub

    Private Sub txtTasks_TextChanged(sender As Object, e As EventArgs) Handles txtTasks.TextChanged

    End Sub
End Class

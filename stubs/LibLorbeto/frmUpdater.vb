' Stand-in for the maker's LibLorbetoWin.frmUpdater, which no registry serves: the update check
' against the update site, written from AntiBrowser2's calls.
Imports System.Drawing
Imports System.Globalization
Imports System.Net
Imports System.Windows.Forms
Imports LibLorbeto.SJFile

Namespace LibLorbetoWin

    ''' <summary>Asks the update site for the newest version and, in its window, offers the
    ''' installer for download.</summary>
    Public Class frmUpdater
        Inherits Form

        Public Event NewVersionAvailable(ByVal VersionString As String)
        Public Event Status(ByVal Message As String)
        Public Event InstallFile(ByVal SaveToFolder As String, ByVal UpdateFilename As String)
        Public Event Finished()

        Private ReadOnly AutoDownload As Boolean
        Private ReadOnly txtDetails As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical, .TabStop = False}
        Private WithEvents cmdDownload As New Button With {.Text = "Download", .Dock = DockStyle.Bottom, .Height = 40}
        Private DownloadUrl, SaveFolder, UpdFilename As String

        ''' <param name="AutoDownload">A newer version found by a check that shows the window is
        ''' downloaded at once, without waiting for the button.</param>
        Public Sub New(ByVal AutoDownload As Boolean)
            Me.AutoDownload = AutoDownload
            Text = "Check for Update"
            ClientSize = New Size(480, 300)
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(txtDetails)
            Controls.Add(cmdDownload)
        End Sub

        ''' <summary>Set by the NoAutoCheck setting.</summary>
        Public ReadOnly Property NoAutoCheck As Boolean
            Get
                Return CBool(cSettings.sGet("NoAutoCheck", "False"))
            End Get
        End Property

        ''' <summary>True when no check was made in the last day.</summary>
        Public ReadOnly Property DoCheckNow As Boolean
            Get
                Dim LastCheck As Date
                Return Not Date.TryParse(cSettings.sGet("LastUpdateCheck", ""), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, LastCheck) OrElse
                    Now - LastCheck > TimeSpan.FromDays(1)
            End Get
        End Property

        Public Shared Function IsNewer(ByVal Latest As String, ByVal Current As String) As Boolean
            Return Version.Parse(Latest) > Version.Parse(Current)
        End Function

        Public Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal LatestUrl As String, ByVal DetailsUrl As String, ByVal UpdFilename As String,
                                  ByVal SaveFolder As String, ByVal CurrentVersion As String, ByVal ProductName As String)
            Try
                RaiseEvent Status("Checking for update...")
                Dim Web As New WebClient
                Dim Latest As String = Web.DownloadString(LatestUrl).Trim()
                cSettings.sSet("LastUpdateCheck", Now.ToString("o"))
                cmdDownload.Enabled = IsNewer(Latest, CurrentVersion)
                If cmdDownload.Enabled Then
                    RaiseEvent NewVersionAvailable(ProductName & " " & Latest)
                    DownloadUrl = New Uri(New Uri(LatestUrl), UpdFilename).ToString()
                    Me.SaveFolder = SaveFolder
                    Me.UpdFilename = UpdFilename
                    If Not SuppressForm Then txtDetails.Text = ProductName & " " & Latest & " is available." & vbCrLf & vbCrLf & Web.DownloadString(DetailsUrl)
                Else
                    txtDetails.Text = "You have the newest version, " & ProductName & " " & CurrentVersion & "."
                    RaiseEvent Status(txtDetails.Text)
                End If
            Catch ex As Exception
                cLog.AddAction(ex, MethodBase.GetCurrentMethod())
                RaiseEvent Status("The update check failed: " & ex.Message)
                RaiseEvent Finished()
                Exit Sub
            End Try
            If SuppressForm Then
                RaiseEvent Finished()
            Else
                Show()
                If AutoDownload AndAlso cmdDownload.Enabled Then cmdDownload.PerformClick()
            End If
        End Sub

        Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
            Try
                RaiseEvent Status("Downloading " & UpdFilename & "...")
                Call New WebClient().DownloadFile(DownloadUrl, Path.Combine(SaveFolder, UpdFilename))
                RaiseEvent InstallFile(SaveFolder, UpdFilename)
                RaiseEvent Status(UpdFilename & " is downloaded and runs when you quit.")
            Catch ex As Exception
                cLog.AddAction(ex, MethodBase.GetCurrentMethod())
                RaiseEvent Status("The download failed: " & ex.Message)
            End Try
            Close()
        End Sub

        ''' <summary>The window only hides, so the next check can show it again.</summary>
        Private Sub frmUpdater_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            e.Cancel = True
            Hide()
            RaiseEvent Finished()
        End Sub
    End Class

End Namespace

Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports LibLorbetoWin

''' <summary>Starts frmMain as the program does, on a data folder and browser of the test's own.</summary>
Friend Module Harness
    Friend ReadOnly Browser As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/browser.sh"))
    Friend SettingsFile, BrowserLog As String

    ''' <summary>A fresh data folder whose settings file names the stand-in browser and site, so
    ''' that no start waits on a message box. Returns the folder.</summary>
    Friend Function NewDataFolder(ParamArray Settings As String()) As String
        Dim Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Home)
        BrowserLog = Path.Combine(Home, "browser-starts.txt")
        Environment.SetEnvironmentVariable("BROWSER_LOG", BrowserLog)
        Environment.SetEnvironmentVariable("BROWSER", Browser)
        SettingsFile = cSettingsW.AutoSettingsFile("AntiBrowser2.ini")
        File.WriteAllLines(SettingsFile, {"Browser=" & Browser, "UpdateSite=http://127.0.0.1:8000"}.Concat(Settings))
        Return Path.GetDirectoryName(SettingsFile)
    End Function

    ''' <summary>Runs Body on a started frmMain, on a thread that ends with it, so the program's
    ''' End timer never gets a message loop to fire in.</summary>
    Friend Sub WithForm(Body As Action(Of frmMain))
        Dim Failure As Exception = Nothing
        Dim UI As New Thread(New ThreadStart(Sub()
                                                 Try
                                                     Dim Form As New frmMain
                                                     Form.Show()
                                                     Body(Form)
                                                 Catch ex As Exception
                                                     Failure = ex
                                                 End Try
                                             End Sub))
        UI.SetApartmentState(ApartmentState.STA)
        UI.Start()
        UI.Join()
        If Failure IsNot Nothing Then ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>The stand-in browser's starts, waited for up to 2 s.</summary>
    Friend Function BrowserStarts() As String()
        For i As Integer = 1 To 20
            If File.Exists(BrowserLog) Then Return File.ReadAllLines(BrowserLog)
            Thread.Sleep(100)
        Next
        Return {}
    End Function
End Module

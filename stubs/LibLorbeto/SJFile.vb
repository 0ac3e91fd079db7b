' Stand-in for the maker's LibLorbeto library (LibLorbeto.SJFile), which no registry serves:
' only the members that AntiBrowser2 calls, written from its callers.
Imports System.Diagnostics
Imports System.Text

Namespace LibLorbeto.SJFile

    Public Module cFile
        Public Function PathOnly(ByVal FileName As String) As String
            Return Path.GetDirectoryName(FileName)
        End Function

        Public Function FileExists(ByVal FileName As String) As Boolean
            Return File.Exists(FileName)
        End Function

        Public Function FolderExists(ByVal Folder As String) As Boolean
            Return Directory.Exists(Folder)
        End Function

        ''' <summary>Reads the whole file into Text. A file that can't be read leaves Text as it
        ''' was, and says why only when ShowErrors is set.</summary>
        Public Function LoadTextFile(ByVal FileName As String, ByRef Text As String, ByVal ShowErrors As Boolean) As Boolean
            Try
                Text = File.ReadAllText(FileName)
                Return True
            Catch ex As Exception
                If ShowErrors Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Return False
            End Try
        End Function

        ''' <summary>Writes Text as ASCII, over a read-only file too.</summary>
        Public Sub WriteAsciiForced(ByVal FileName As String, ByVal Text As String)
            If File.Exists(FileName) Then File.SetAttributes(FileName, FileAttributes.Normal)
            File.WriteAllText(FileName, Text, Encoding.ASCII)
        End Sub

        ''' <summary>Starts a program, or opens a document or URL in its usual program.</summary>
        Public Sub RunFile(ByVal FileName As String)
            Dim Unix As Boolean = Environment.OSVersion.Platform = PlatformID.Unix
            Try
                Process.Start(New ProcessStartInfo(FileName) With {.UseShellExecute = Not Unix})
            Catch ex As ComponentModel.Win32Exception When Unix AndAlso (File.Exists(FileName) OrElse FileName.Contains("://"))
                ' Mono's own fall-back to xdg-open fails, so a URL or a document is handed to it here.
                Process.Start("xdg-open", cText.AddDoubleQuotes(FileName))
            End Try
        End Sub
    End Module

    ''' <summary>A log file: LogEvent writes at once, AddAction queues until WriteActionsToLog.</summary>
    Public Module cLog
        Private LogFile As String = Path.Combine(Path.GetTempPath(), "log.txt")
        Private ReadOnly Actions As New List(Of String)

        Public Sub OverrideLogFilename(ByVal FileName As String)
            LogFile = FileName
        End Sub

        Public ReadOnly Property CurrentLogFilename As String
            Get
                Return LogFile
            End Get
        End Property

        Private Function Stamped(ByVal Text As String) As String
            Return Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & Text & vbCrLf
        End Function

        ''' <summary>NewSession puts a blank line before the entry, so each run stands apart.</summary>
        Public Sub LogEvent(ByVal Text As String, Optional ByVal NewSession As Boolean = False)
            File.AppendAllText(LogFile, If(NewSession, vbCrLf, "") & Stamped(Text))
        End Sub

        Public Sub AddAction(ByVal Text As String)
            Actions.Add(Stamped(Text))
        End Sub

        Public Sub AddAction(ByVal Text As String, ByVal Method As MethodBase)
            AddAction(Method.Name & ": " & Text)
        End Sub

        Public Sub AddAction(ByVal ex As Exception, ByVal Method As MethodBase)
            AddAction(ex.Message, Method)
        End Sub

        Public Sub WriteActionsToLog()
            File.AppendAllText(LogFile, String.Concat(Actions))
            Actions.Clear()
        End Sub

        ''' <summary>Logs the error and tells the user; WriteNow also writes the queue at once.</summary>
        Public Sub ShowMinorError(ByVal ex As Exception, ByVal Method As MethodBase, ByVal WriteNow As Boolean)
            AddAction(ex, Method)
            If WriteNow Then WriteActionsToLog()
            MsgBox("Error in " & Method.Name & ":" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Sub
    End Module

    ''' <summary>Settings kept as key=value lines.</summary>
    Public Module cSettings
        Private ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub LoadSettings(ByVal FileName As String)
            Values.Clear()
            If Not File.Exists(FileName) Then Exit Sub
            For Each Line As String In File.ReadAllLines(FileName)
                Dim i As Integer = Line.IndexOf("="c)
                If i > 0 Then Values(Line.Substring(0, i)) = Line.Substring(i + 1)
            Next
        End Sub

        Public Function sGet(ByVal Key As String, ByVal DefaultValue As String) As String
            Dim Value As String = Nothing
            Return If(Values.TryGetValue(Key, Value), Value, DefaultValue)
        End Function

        Public Sub sSet(ByVal Key As String, ByVal Value As String)
            Values(Key) = Value
        End Sub

        Public Sub SaveSettings(ByVal FileName As String)
            File.WriteAllLines(FileName, Values.Select(Function(Pair) Pair.Key & "=" & Pair.Value))
        End Sub
    End Module

    Public Module cText
        Public Function AddDoubleQuotes(ByVal Text As String) As String
            Return """" & Text & """"
        End Function
    End Module

    Public Module cWWW
        ''' <summary>The update site's folder for a program and channel. The "UpdateSite" setting
        ''' holds the site's address.</summary>
        Private Function SiteFolder(ByVal Program As String, ByVal Beta As Boolean) As String
            Return cSettings.sGet("UpdateSite", "http://localhost:8000").TrimEnd("/"c) & "/" & Program & If(Beta, "/beta/", "/stable/")
        End Function

        Public Function GenVersionLink(ByVal Program As String, ByVal Beta As Boolean) As String
            Return SiteFolder(Program, Beta) & "version.txt"
        End Function

        Public Function GenDetailsLink(ByVal Program As String, ByVal Beta As Boolean) As String
            Return SiteFolder(Program, Beta) & "details.txt"
        End Function

        Public Sub WebSiteVisit(ByVal Url As String)
            cFile.RunFile(Url)
        End Sub
    End Module

End Namespace

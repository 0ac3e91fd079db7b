' Stand-in for the maker's LibLorbetoWin library, which no registry serves: only the members
' that AntiBrowser2 calls, written from its callers.
Imports System.Drawing
Imports System.Windows.Forms

Namespace LibLorbetoWin

    Public Module Globals
        Public SETTINGS_FILE As String
        Public DATAPATH As String
    End Module

    Public Module cSettingsW
        ''' <summary>The settings file's path in the user's data folder for the program, the
        ''' folder made if missing.</summary>
        Public Function AutoSettingsFile(ByVal FileName As String) As String
            Dim Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
            Directory.CreateDirectory(Folder)
            Return Path.Combine(Folder, FileName)
        End Function
    End Module

    ''' <summary>The About dialog of the running program.</summary>
    Public Class frmAbout
        Inherits Form

        Public Sub New()
            Dim Info As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetCallingAssembly())
            Dim Copyright = CType(Attribute.GetCustomAttribute(Info, GetType(AssemblyCopyrightAttribute)), AssemblyCopyrightAttribute)
            Dim OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Text = "About " & Application.ProductName
            ClientSize = New Size(360, 160)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                .Text = Application.ProductName & vbCrLf & "Version " & Info.GetName().Version.ToString() & vbCrLf & Copyright.Copyright})
            Controls.Add(OK)
            AcceptButton = OK
        End Sub
    End Class

End Namespace

Namespace LibLorbetoWin.App

    Public Module App
        ''' <summary>The file name of the running program's exe.</summary>
        Public ReadOnly Property ExeName As String
            Get
                Return Path.GetFileName(Application.ExecutablePath)
            End Get
        End Property
    End Module

End Namespace

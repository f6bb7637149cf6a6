Imports System.Configuration
Imports System.IO

''' <summary>
''' The application: settings, folders, number format and message boxes. The connection string and
''' the data folder are settings (App.config, overridable by the SYTAVAN_DB and SYTAVAN_DIR
''' environment variables).
''' </summary>
Public Class CLE__APP
    Public Ditta As String = ""
    Public ServerDir As String
    Public NetDir As String
    Public ChildImageDir As String
    Public AscDir As String
    Public PrintDir As String
    Public LogDir As String
    Public ErrorLogFile As String
    Public InfoError As String = ""
    ''' <summary>
    ''' The pattern groups thousands and always shows two decimals, so 1234.5 is written as
    ''' 1,234.50, with the separators taken from the current culture.
    ''' </summary>
    Public FormatImporti As String = "#,##0.00"
    ''' <summary>
    ''' Set once in the constructor. Every connection that OpenConnection creates uses it.
    ''' </summary>
    Public ReadOnly ConnectionString As String

    Public Sub New()
        ConnectionString = Setting("SYTAVAN_DB", "ConnectionString")
        Dim strDataDir As String = Setting("SYTAVAN_DIR", "DataDir")
        ' When neither the environment nor App.config gives a data folder, a "sytavan" folder
        ' under the user's temp path is used instead.
        If strDataDir = "" Then strDataDir = Path.Combine(Path.GetTempPath(), "sytavan")
        ServerDir = AppDomain.CurrentDomain.BaseDirectory
        NetDir = ServerDir
        ' Folder creates any subfolder that is missing, so the constructor throws if the data
        ' folder cannot be created.
        ChildImageDir = Folder(strDataDir, "Images")
        AscDir = Folder(strDataDir, "Asc")
        PrintDir = Folder(strDataDir, "Print")
        LogDir = Folder(strDataDir, "Log")
        ErrorLogFile = Path.Combine(LogDir, "errori.log")
    End Sub

    ''' <summary>
    ''' A set, non-empty environment variable wins. An empty one falls back to appSettings, and a
    ''' missing key gives "", never Nothing.
    ''' </summary>
    Private Shared Function Setting(ByVal strEnv As String, ByVal strKey As String) As String
        Dim s As String = Environment.GetEnvironmentVariable(strEnv)
        If String.IsNullOrEmpty(s) Then s = ConfigurationManager.AppSettings(strKey)
        Return If(s, "")
    End Function

    Private Shared Function Folder(ByVal strBase As String, ByVal strName As String) As String
        ' CreateDirectory leaves an existing folder as it is. FullName makes the path absolute
        ' even when strBase is relative.
        Return Directory.CreateDirectory(Path.Combine(strBase, strName)).FullName
    End Function

    ''' <summary>
    ''' The connection is returned already open, and the caller must dispose it, as Query and
    ''' Execute do with Using.
    ''' </summary>
    Public Function OpenConnection() As Npgsql.NpgsqlConnection
        Dim conn As New Npgsql.NpgsqlConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function

    Public Function Tr(ByVal frm As Object, ByVal id As Long, ByVal text As String) As String
        ' Every "|" is removed, so "a|b" becomes "ab".
        Return text.Replace("|", "")
    End Function

    Public Overridable Sub MsgBoxErr(ByVal s As String)
        MessageBox.Show(s, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Overridable Sub MsgBoxInfo(ByVal s As String)
        MessageBox.Show(s, "Informazione", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Overridable Function MsgBoxInfoYesNo_DefNo(ByVal s As String) As DialogResult
        ' Button2 is the default, so pressing Enter answers No.
        Return MessageBox.Show(s, "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
    End Function

    Public Overridable Function MsgBoxInfoYesNo_DefYes(ByVal s As String) As DialogResult
        Return MessageBox.Show(s, "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Function
End Class

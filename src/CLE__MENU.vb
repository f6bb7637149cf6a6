Imports Npgsql

''' <summary>
''' The menu: settings, work-table instance ids, company choice, child programs and the report
''' engine calls (passed on to the print engine stand-in).
''' </summary>
Public Class CLE__MENU
    Public App As CLE__APP
    Public oCleComm As Object = Nothing
    Public ReportSetprinter As Boolean = True
    Public ReportUseLastPrinter As Boolean = False

    ''' <summary>
    ''' Open print jobs, keyed by the handle that ReportPEInit returns. ReportPEVai runs a job and
    ''' removes its entry.
    ''' </summary>
    Private ReadOnly dicJobs As New Dictionary(Of Integer, PrintEngine.PrintJob)
    ''' <summary>
    ''' The last handle given out. Handles start at 1 and are not reused while this menu exists.
    ''' </summary>
    Private nLastJob As Integer = 0
    ''' <summary>
    ''' Parameter objects that CambioDitta has already seen. CLE__CLDP does not override Equals, so
    ''' Contains matches the same instance only.
    ''' </summary>
    Private ReadOnly lstParamNoti As New List(Of CLE__CLDP)

    Public Sub New(ByVal oApp As CLE__APP)
        App = oApp
        NTSZOOM.oMenu = Me
    End Sub

#Region " Database "
    ''' <summary>
    ''' Each call opens its own connection and disposes the command and the connection after the
    ''' fill. A query with no rows returns an empty table.
    ''' </summary>
    Public Function Query(ByVal strSql As String, ByVal ParamArray aParam() As Object) As DataTable
        Dim dtt As New DataTable
        Using conn As NpgsqlConnection = App.OpenConnection(), cmd As NpgsqlCommand = Comando(conn, strSql, aParam)
            Using da As New NpgsqlDataAdapter(cmd)
                da.Fill(dtt)
            End Using
        End Using
        Return dtt
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. It gives Nothing when there is no row and DBNull
    ''' when that value is NULL.
    ''' </summary>
    Public Function Execute(ByVal strSql As String, ByVal ParamArray aParam() As Object) As Object
        Using conn As NpgsqlConnection = App.OpenConnection(), cmd As NpgsqlCommand = Comando(conn, strSql, aParam)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' aParam holds name/value pairs: "@ditta", "DEMO", ...
    Friend Shared Function Comando(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal aParam() As Object) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(strSql, conn)
        ' Elements are read in name/value pairs. A trailing name with no value is skipped: with 5
        ' elements, i takes only the values 0 and 2.
        For i As Integer = 0 To aParam.Length - 2 Step 2
            ' A Nothing value is sent as DBNull.Value, so it reaches the database as SQL NULL.
            cmd.Parameters.AddWithValue(CStr(aParam(i)), If(aParam(i + 1), DBNull.Value))
        Next
        Return cmd
    End Function
#End Region

#Region " Impostazioni e tabelle temporanee "
    Public Function GetSettingBus(ByVal strProg As String, ByVal strSect As String, ByVal strSub As String, ByVal strKey As String,
                                  ByVal strDefault As String, ByVal s6 As String, ByVal s7 As String) As String
        Dim o As Object = Execute("SELECT sb_value FROM settbus WHERE sb_prog = @p AND sb_sect = @s AND sb_sub = @u AND sb_key = @k",
                                  "@p", strProg, "@s", strSect, "@u", strSub, "@k", strKey)
        ' strDefault covers both a missing row and a stored NULL.
        If o Is Nothing OrElse IsDBNull(o) Then Return strDefault
        Return o.ToString()
    End Function

    Public Sub SaveSettingBus(ByVal strProg As String, ByVal strSect As String, ByVal strSub As String, ByVal strKey As String, ByVal strValue As String,
                              Optional ByVal s6 As String = "", Optional ByVal s7 As String = "", Optional ByVal s8 As String = "", Optional ByVal s9 As String = "")
        ' An upsert: a new key is inserted, and an existing one has its value replaced. ON
        ' CONFLICT needs a unique constraint on these four columns.
        Execute("INSERT INTO settbus (sb_prog, sb_sect, sb_sub, sb_key, sb_value) VALUES (@p, @s, @u, @k, @v) " &
                "ON CONFLICT (sb_prog, sb_sect, sb_sub, sb_key) DO UPDATE SET sb_value = EXCLUDED.sb_value",
                "@p", strProg, "@s", strSect, "@u", strSub, "@k", strKey, "@v", strValue)
    End Sub

    Public Function GetTblInstId(ByVal strTable As String, Optional ByVal b As Boolean = False) As Integer
        ' Increments the counter in one statement. The first call for a table returns 1, later
        ' calls return 2, 3, and so on. The name is uppercased, so "tmp" and "TMP" share one
        ' counter.
        Return CInt(Execute("INSERT INTO tabinst (ti_table, ti_lastid) VALUES (@t, 1) " &
                            "ON CONFLICT (ti_table) DO UPDATE SET ti_lastid = tabinst.ti_lastid + 1 RETURNING ti_lastid",
                            "@t", strTable.ToUpper()))
    End Function

    Public Sub ResetTblInstId(ByVal strTable As String, ByVal b As Boolean, ByVal nInstId As Integer)
        ' The table name is joined into the SQL text, so only letters and underscores pass. Any
        ' other name throws before the database is touched.
        If Not System.Text.RegularExpressions.Regex.IsMatch(strTable, "^[A-Za-z_]+$") Then Throw New ArgumentException(strTable)
        Execute("DELETE FROM " & strTable.ToLower() & " WHERE instid = @id", "@id", nInstId)
    End Sub
#End Region

#Region " Ditta "
    ''' <summary>
    ''' The first call for a form confirms the company asked for ("" when it does not exist; the
    ''' first company when none is asked for); later calls let the operator choose another one.
    ''' </summary>
    Public Function CambioDitta(ByVal oParam As CLE__CLDP, ByVal strDitta As String, ByVal strLib As String, ByVal s As String,
                                ByVal nModuli As Integer, ByVal nModuliExt As Integer, ByVal nModuliSup As Integer, ByVal nModuliSupExt As Integer,
                                ByVal nModuliPtn As Integer, ByVal nModuliPtnExt As Integer, ByRef bChangeDB As Boolean, ByRef bChangeDitta As Boolean) As String
        Dim dttDitte As DataTable = Query("SELECT codditt FROM tabazi ORDER BY codditt")
        ' Both flags are True only when more than one company exists.
        bChangeDB = dttDitte.Rows.Count > 1
        bChangeDitta = bChangeDB
        ' On the first call with a given oParam it is only recorded, and on later calls the
        ' company zoom opens. If the zoom returns "", the company asked for is kept. A Nothing
        ' oParam is never recorded and never opens the zoom.
        If oParam IsNot Nothing AndAlso lstParamNoti.Contains(oParam) Then
            NTSZOOM.strIn = strDitta
            NTSZOOM.ZoomStrIn("ZOOMTABAZI", strDitta, New CLE__PATB)
            If NTSZOOM.strIn <> "" Then strDitta = NTSZOOM.strIn
        ElseIf oParam IsNot Nothing Then
            lstParamNoti.Add(oParam)
        End If
        ' With no company asked for, the first code in codditt order is returned. With no
        ' companies at all, the Select below finds nothing and the result is "".
        If strDitta = "" AndAlso dttDitte.Rows.Count > 0 Then Return dttDitte.Rows(0)(0).ToString()
        ' Quotes are doubled for the Select expression, so O'Neil is searched as 'O''Neil'.
        If dttDitte.Select("codditt = '" & strDitta.Replace("'", "''") & "'").Length = 0 Then Return ""
        Return strDitta
    End Function

    Public Function SetCaptionDitt(ByVal strDitta As String, ByVal strCaption As String) As String
        ' The caption is cut at the first " [", so a repeated call replaces the suffix instead of
        ' adding another one. "Bilancio [A - X]" becomes "Bilancio [B - Y]", and a company with no
        ' row gives "Bilancio [B - ]".
        If strCaption.Contains(" [") Then strCaption = strCaption.Substring(0, strCaption.IndexOf(" ["))
        Dim o As Object = Execute("SELECT tb_azrags FROM tabazi WHERE codditt = @d", "@d", strDitta)
        Return strCaption & " [" & strDitta & " - " & CLN__STD.NTSCStr(o) & "]"
    End Function

    Public Function Remoting(ByVal strLib As String, ByRef strServer As String, ByRef strPort As String) As Boolean
        ' Both ByRef values are always cleared and the result is always False.
        strServer = ""
        strPort = ""
        Return False
    End Function
#End Region

#Region " Programmi figli "
    ''' <summary>
    ''' Starts another program of the suite. Those outside this module are stand-ins; a program of
    ''' the suite's own namespace is named by its class.
    ''' </summary>
    Public Sub RunChild(ByVal strProg As String, ByVal strClass As String, ByVal strTitle As String, ByVal strDitta As String, ByVal s5 As String,
                        ByVal strLib As String, ByVal o As Object, ByVal strParam As String, ByVal bModal As Boolean, ByVal b10 As Boolean)
        ' A program named "SytaVan" is started by its class name, and any other by its program
        ' name.
        Programs.ChildProgram.Run(If(strProg = "SytaVan", strClass, strProg), strTitle, strDitta, strParam)
    End Sub
#End Region

#Region " Stampa report "
    Public Function ReportPEInit(ByVal strDitta As String, ByVal frm As Form, ByVal strProg As String, ByVal strSection As String, ByVal s5 As String,
                                 ByVal n6 As Integer, ByVal nDestin As Integer, ByVal strReport As String, ByVal b9 As Boolean,
                                 ByVal strTitle As String, ByVal b11 As Boolean) As Object
        ' A print on paper asks for the printer, unless the last chosen one is to be used again.
        If nDestin = 1 AndAlso ReportSetprinter AndAlso Not ReportUseLastPrinter Then
            ' If the printer dialog is cancelled, Nothing is returned, no job is created and
            ' nLastJob does not change.
            If PrintEngine.PrinterSetup.Show(frm) <> DialogResult.OK Then Return Nothing
        End If
        nLastJob += 1
        dicJobs(nLastJob) = New PrintEngine.PrintJob(strDitta, strReport, strTitle, nDestin, App.PrintDir)
        ' Row 0: job handle, row 1: report file, row 2: the report's own selection formula (none).
        Dim aRep(2, 1) As Object
        ' Only column 1 of each row is filled, and column 0 stays Nothing.
        aRep(0, 1) = nLastJob
        aRep(1, 1) = strReport
        aRep(2, 1) = ""
        Return aRep
    End Function

    Public Function PESetFormula(ByVal nJob As Integer, ByVal strName As String, ByVal strValue As String) As Integer
        ' A handle that is unknown or already run throws KeyNotFoundException from the dictionary.
        ' The same holds for the other PE methods and for ReportPEVai.
        Return dicJobs(nJob).SetFormula(strName, strValue)
    End Function

    Public Function PESetSelectionFormula(ByVal nJob As Integer, ByVal strFormula As String) As Integer
        Return dicJobs(nJob).SetSelectionFormula(strFormula)
    End Function

    Public Function PESetNthSortField(ByVal nJob As Integer, ByVal n As Integer, ByVal strField As String, ByVal nDir As Integer) As Integer
        Return dicJobs(nJob).SetNthSortField(n, strField, nDir)
    End Function

    Public Function ReportPEVai(ByVal nJob As Integer) As Integer
        ' The entry is removed only after Start returns, so a job whose Start throws stays in
        ' dicJobs. Success always returns 1.
        dicJobs(nJob).Start()
        dicJobs.Remove(nJob)
        Return 1
    End Function

    ''' <summary>The print preview of a grid: its rows go to the print engine as one job.</summary>
    Public Sub GridPrintPreview(ByVal strTitle As String, ByVal strRighe As String, Optional ByVal strDitta As String = "")
        ' Falls back to App.Ditta when no company is given. The job goes to destination 0, is not
        ' kept in dicJobs and starts at once.
        Dim job As New PrintEngine.PrintJob(If(strDitta <> "", strDitta, App.Ditta), "GRIGLIA", strTitle, 0, App.PrintDir)
        ' A line break is put before the grid rows.
        job.SetFormula("RIGHE", vbCrLf & strRighe)
        job.Start()
    End Sub

    Public Sub ReportImposta(ByVal frm As Form)
        ' The dialog result is not checked.
        PrintEngine.PrinterSetup.Show(frm)
    End Sub
#End Region
End Class

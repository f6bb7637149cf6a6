Imports System.IO
Imports System.Globalization
Imports Npgsql
Imports SytaVan.CLN__STD

' Data set choice of ApriStampaGriglia (5th argument): ALL = every customer and supplier row
Public Enum enFileDati
    ALL = 1
End Enum

' Entity of the balance print (BNCGBILC): reads the journal and writes TSALDIC / TBILANC / TTVARIRAP
Public Class CLECGBILC

    ''' <summary>
    ''' Raised only through Evento, and RaiseEvent is synchronous, so every handler has finished
    ''' before Evento returns. Elabora uses it to hand the preliminary calculations ("CALCRATEI:",
    ''' "CALCAMMTI:", "CALCSTANZ:", then "STPMOVPRE:") to the host, and SalvaGriglia uses it to send
    ''' "MSGERR" with the refused row's message.
    ''' </summary>
    Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

    ''' <summary>
    ''' Errore sets this and LogStart clears it. A run can return True and still have logged
    ''' problems, such as an unknown moved account or a rounding difference with no offset account,
    ''' so callers check this flag too.
    ''' </summary>
    Public ReadOnly Property LogError As Boolean
    ''' <summary>
    ''' Init points this at BNCGBILC.log, and LogStart replaces it with the program's own log file.
    ''' </summary>
    Public ReadOnly Property LogFileName As String = ""
    ''' <summary>
    ''' "BIL." plus the Windows user name, cut to 20 characters, so a user "abc" gives "BIL.abc". It
    ''' is stamped on the integrated entries as pn_opnome, so GeneraIntegrative removes only this
    ''' user's earlier entries. It is also sent to the preliminary programs.
    ''' </summary>
    Public ReadOnly Property strOpNomeElab As String = ""
    ''' <summary>
    ''' "A" until LeggiDatiDitta or LeggiSaldic reads tb_azstrcon of a company.
    ''' </summary>
    Public ReadOnly Property strStrutturaCodiciConto As String = "A"

    ''' <summary>
    ''' Set by Init, which has to run first, because every database path goes through
    ''' oApp.OpenConnection.
    ''' </summary>
    Private oApp As CLE__APP
    ''' <summary>
    ''' Holds a connection only while Db or Elabora is running, and is Nothing outside them. Q, Ex,
    ''' Sc, Ins and Valore all build their commands on it.
    ''' </summary>
    Private cn As NpgsqlConnection
    ''' <summary>
    ''' The caller's grid dataset, kept by InitGrigliaPrel and read later by SalvaGriglia and
    ''' GeneraIntegrative.
    ''' </summary>
    Private dsPrel As DataSet
    ''' <summary>
    ''' Set only by a successful LeggiDatiDitta; while it is empty, DittaCorr falls back to
    ''' oApp.Ditta.
    ''' </summary>
    Private strDittaCorr As String = ""
    ''' <summary>
    ''' Chart of accounts of the current company, used by TestMastro when no chart code is passed.
    ''' </summary>
    Private strPconCorr As String = ""
    ''' <summary>
    ''' Makes LogStop write "fine" once per LogStart.
    ''' </summary>
    Private bLogAperto As Boolean
    ''' <summary>
    ''' The last Errore message, shown to the operator by SalvaGriglia.
    ''' </summary>
    Private strUltErr As String = ""

    ' options of the running Elabora, read by Mov
    Private arDitte() As String
    ''' <summary>
    ''' "S" keeps only integrated entries and "N" only the others (see Filtro); "E" or any other
    ''' value applies no entry-type filter. Elabora stores it in upper case.
    ''' </summary>
    Private strTipoReg As String = "E"
    ''' <summary>
    ''' When set, Filtro drops entries flagged as closing entries (_chius = 'S').
    ''' </summary>
    Private bNoChius As Boolean
    Private bDtChiu As Boolean
    Private dDtChiu As Date
    ''' <summary>
    ''' When set, section 2 accounts take their movements from the monthly totals in princomp, and
    ''' all other accounts still come from the journal.
    ''' </summary>
    Private bPrincomp As Boolean
    ''' <summary>
    ''' Accounts of section 2 in the current run. Elabora fills it before the first Mov call,
    ''' because Mov uses it to choose the source of each account.
    ''' </summary>
    Private hSez2 As New HashSet(Of Integer)

    ''' <summary>
    ''' One output row: an account (Tipo from an_tipo) or a subtotal built by Somma (Tipo "M", "X"
    ''' or "G"). Saldo, Saldin, Conf and UltMese are all dare minus avere. Tiene keeps the row even
    ''' when every balance is zero.
    ''' </summary>
    Private Class Riga
        Public Tipo As String
        Public Conto, Gruppo, Classe, CodMast, SezBil, Indiidd As Integer
        Public Descr, Segno, Irap, DesM, DesX, DesG As String
        Public Saldo, Saldin, Conf, Perc, UltMese As Decimal
        Public Tiene As Boolean
    End Class

#Region "Init, log, SQL helpers"

    ''' <summary>
    ''' Stores the application object, sets the operator name and the default log, then opens and
    ''' closes one connection through Db. A connection failure is logged and returns False.
    ''' </summary>
    Public Function Init(ByVal app As CLE__APP, ByVal script As Object, ByVal comm As Object, Optional ByVal p4 As Object = Nothing,
                         Optional ByVal bRemoting As Boolean = False, Optional ByVal strServer As String = "", Optional ByVal strPort As String = "") As Boolean
        oApp = app
        _strOpNomeElab = Left("BIL." & Environment.UserName, 20)
        _LogFileName = Path.Combine(oApp.LogDir, "BNCGBILC.log")
        ' The lambda does nothing; the call only proves that a connection can be opened.
        Return Db(Function() True)
    End Function

    ''' <summary>
    ''' WriteAllText starts a new log and does not append to an old one. It also clears LogError, so
    ''' errors from an earlier run no longer count. An I/O failure returns False and raises nothing.
    ''' </summary>
    Public Function LogStart(ByVal strProg As String, ByVal strTitolo As String) As Boolean
        Try
            _LogFileName = Path.Combine(oApp.LogDir, strProg & ".log")
            File.WriteAllText(LogFileName, Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & strTitolo & ": inizio" & vbCrLf)
            _LogError = False
            bLogAperto = True
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub LogStop()
        If Not bLogAperto Then Return
        ' The flag is cleared before writing, so a second LogStop writes nothing.
        bLogAperto = False
        Scrivi("fine")
    End Sub

    Private Sub Scrivi(ByVal s As String)
        ' I/O errors are swallowed so that logging can never stop a run. Before LogStart it
        ' appends to the file set by Init.
        Try
            File.AppendAllText(LogFileName, Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & s & vbCrLf)
        Catch
        End Try
    End Sub

    ' writes a message to the log and gives False
    Private Function Errore(ByVal s As String) As Boolean
        ' The message is kept for SalvaGriglia's MSGERR. Callers write Return Errore(...) to log
        ' and leave with False in one step.
        _LogError = True
        strUltErr = s
        Scrivi(s)
        Return False
    End Function

    ' runs f on an open connection; any exception is logged and gives False
    Private Function Db(ByVal f As Func(Of Boolean)) As Boolean
        Try
            ' cn points at this connection only while f runs, and Using closes it afterwards. f
            ' must not call Db again: the inner call would replace cn and leave it Nothing when it
            ' returned.
            Using c As NpgsqlConnection = oApp.OpenConnection()
                cn = c
                Return f()
            End Using
        Catch ex As Exception
            ' Every exception from f, including SQL errors, becomes a logged False, so public
            ' methods built on Db do not throw database errors.
            Return Errore(ex.Message)
        Finally
            cn = Nothing
        End Try
    End Function

    ' p = name, value, name, value ...
    Private Function Cmd(ByVal sql As String, ByVal p() As Object) As NpgsqlCommand
        ' The flat name/value pairs go to CLE__MENU.Comando together with the current connection;
        ' only the values travel as parameters.
        Return CLE__MENU.Comando(cn, sql, p)
    End Function

    Private Function Q(ByVal sql As String, ByVal ParamArray p() As Object) As DataTable
        ' The connection is already open, so the adapter leaves it open after filling.
        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(Cmd(sql, p))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Function Ex(ByVal sql As String, ByVal ParamArray p() As Object) As Integer
        Using c As NpgsqlCommand = Cmd(sql, p)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Gives Nothing when no row comes back and DBNull when the value is NULL; Valore turns both
    ''' into False.
    ''' </summary>
    Private Function Sc(ByVal sql As String, ByVal ParamArray p() As Object) As Object
        Using c As NpgsqlCommand = Cmd(sql, p)
            Return c.ExecuteScalar()
        End Using
    End Function

    Private Sub Ins(ByVal tab As String, ByVal cols As String, ByVal ParamArray v() As Object)
        Dim p As New List(Of Object), n As New List(Of String)
        For i As Integer = 0 To v.Length - 1
            n.Add("@v" & i)
            p.Add("@v" & i)
            p.Add(v(i))
        Next
        Ex("INSERT INTO " & tab & " (" & cols & ") VALUES (" & String.Join(", ", n) & ")", p.ToArray())
    End Sub

    ' first column of the first row as text into s; False when there is none
    Private Function Valore(ByRef s As String, ByVal sql As String, ByVal ParamArray p() As Object) As Boolean
        Dim o As Object = Sc(sql, p)
        ' A missing row and a NULL both give False and leave s as it was, so the caller's default
        ' text stays.
        If o Is Nothing OrElse IsDBNull(o) Then Return False
        s = o.ToString
        Return True
    End Function

    Private Function DittaCorr() As String
        ' An empty strDittaCorr means LeggiDatiDitta has not succeeded yet.
        Return If(strDittaCorr <> "", strDittaCorr, oApp.Ditta)
    End Function

    Private Shared Function Fmt(ByVal d As Date) As String
        ' The invariant culture keeps "/" as the separator whatever the machine's regional
        ' settings.
        Return d.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    ' empty text gives the default date
    Private Shared Function DataDa(ByVal s As String, ByVal def As Date, ByRef d As Date) As Boolean
        If s Is Nothing OrElse s.Trim = "" Then d = def : Return True
        ' Day first and four-digit year, with one- or two-digit day and month. Any other text
        ' gives False, and the caller reports an invalid date.
        Return Date.TryParseExact(s.Trim, {"dd/MM/yyyy", "d/M/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function

#End Region

#Region "Company, accounts, preliminary operations"

    Public Sub LeggiDatiDitta(ByVal strDitta As String, ByVal dtt As DataTable)
        ' The caller's table is emptied first, so after a failure it has no rows. An unknown
        ' company is logged and keeps the previous current company, chart and account-code
        ' structure.
        Db(Function()
               dtt.Clear()
               Using da As New NpgsqlDataAdapter(Cmd("SELECT * FROM tabazi WHERE codditt = @d", {"@d", strDitta}))
                   da.Fill(dtt)
               End Using
               If dtt.Rows.Count = 0 Then Return Errore("Ditta " & strDitta & " inesistente")
               strDittaCorr = strDitta
               strPconCorr = NTSCStr(dtt.Rows(0)("tb_azcodpcon"))
               _strStrutturaCodiciConto = NTSCStr(dtt.Rows(0)("tb_azstrcon"))
               Return True
           End Function)
    End Sub

    Public Function TestControp(ByVal nConto As Integer, ByRef strDescr As String) As Boolean
        Dim s As String = ""
        ' False for an unknown account and for a database error alike; strDescr is changed only on
        ' success.
        If Not Db(Function() Valore(s, "SELECT an_descr1 FROM anagra WHERE codditt = @d AND an_conto = @c", "@d", DittaCorr(), "@c", nConto)) Then Return False
        strDescr = s
        Return True
    End Function

    Public Function TestMastro(ByVal nMastro As Integer, ByRef strDescr As String, ByVal strCodPdc As String, ByVal s As String) As Boolean
        Dim d As String = ""
        ' An empty strCodPdc uses the chart of the company loaded by LeggiDatiDitta.
        Dim p As String = If(strCodPdc <> "", strCodPdc, strPconCorr)
        If Not Db(Function() Valore(d, "SELECT tb_desmast FROM tabmast WHERE codpcon = @p AND tb_codmast = @m", "@p", p, "@m", nMastro)) Then Return False
        strDescr = d
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the PRINOT table in the caller's dataset and loads the saved rows of prelim into
    ''' it, in pr_riga order, with the account descriptions. The dataset is kept for SalvaGriglia
    ''' and GeneraIntegrative.
    ''' </summary>
    Public Sub InitGrigliaPrel(ByVal ds As DataSet)
        Try
            dsPrel = ds
            If ds.Tables.Contains("PRINOT") Then ds.Tables.Remove("PRINOT")
            Dim dt As New DataTable("PRINOT")
            For Each c As String In {"pn_contodare", "xx_contodare", "pn_contoavere", "xx_contoavere", "pn_importo", "pn_note"}
                ' xx_ columns and pn_note are text, pn_importo is Decimal, and the two account
                ' columns are Integer. The defaults of "", 0 and 0 give new grid rows values
                ' instead of DBNull.
                Dim t As Type = If(c.StartsWith("xx") OrElse c = "pn_note", GetType(String), If(c = "pn_importo", GetType(Decimal), GetType(Integer)))
                dt.Columns.Add(New DataColumn(c, t) With {.DefaultValue = If(t Is GetType(String), CObj(""), If(t Is GetType(Decimal), CObj(0D), CObj(0)))})
            Next
            ds.Tables.Add(dt)
            Db(Function()
                   ' The LEFT JOINs keep a saved row whose account no longer exists; its
                   ' description then comes back as "".
                   Using da As New NpgsqlDataAdapter(Cmd("SELECT p.pr_contodare AS pn_contodare, coalesce(a.an_descr1, '') AS xx_contodare, p.pr_contoavere AS pn_contoavere, " &
                       "coalesce(b.an_descr1, '') AS xx_contoavere, p.pr_importo AS pn_importo, p.pr_note AS pn_note FROM prelim p " &
                       "LEFT JOIN anagra a ON a.codditt = p.codditt AND a.an_conto = p.pr_contodare " &
                       "LEFT JOIN anagra b ON b.codditt = p.codditt AND b.an_conto = p.pr_contoavere WHERE p.codditt = @d ORDER BY p.pr_riga", {"@d", DittaCorr()}))
                       da.Fill(dt)
                   End Using
                   ' Loaded rows are marked Unchanged, so only the operator's edits show as
                   ' changes.
                   dt.AcceptChanges()
                   Return True
               End Function)
        Catch ex As Exception
            Errore(ex.Message)
        End Try
    End Sub

    ' checks the grid rows (accounts exist, amount not zero), fills the descriptions, saves them for the current company
    Public Function SalvaGriglia(ByVal bDelete As Boolean) As Boolean
        ' With no grid loaded there is nothing to save, and the call counts as success.
        If dsPrel Is Nothing OrElse Not dsPrel.Tables.Contains("PRINOT") Then Return True
        Dim d As String = DittaCorr()
        If Db(Function()
                      Dim righe As New List(Of DataRow)
                      ' All rows are checked before the transaction starts. The first bad row
                      ' stops the save with its message, and prelim stays as it was.
                      For Each r As DataRow In dsPrel.Tables("PRINOT").Rows
                          ' Deleted grid rows are skipped, so they are simply not inserted again
                          ' below.
                          If r.RowState = DataRowState.Deleted Then Continue For
                          Dim sD As String = "", sA As String = ""
                          If Not Valore(sD, "SELECT an_descr1 FROM anagra WHERE codditt = @d AND an_conto = @c", "@d", d, "@c", NTSCInt(r("pn_contodare"))) Then Return Errore("Operazioni preliminari: conto dare " & NTSCInt(r("pn_contodare")) & " inesistente")
                          If Not Valore(sA, "SELECT an_descr1 FROM anagra WHERE codditt = @d AND an_conto = @c", "@d", d, "@c", NTSCInt(r("pn_contoavere"))) Then Return Errore("Operazioni preliminari: conto avere " & NTSCInt(r("pn_contoavere")) & " inesistente")
                          If NTSCDec(r("pn_importo")) = 0 Then Return Errore("Operazioni preliminari: importo a zero")
                          ' The descriptions are written back only when they differ, so unchanged
                          ' rows keep their row state.
                          If NTSCStr(r("xx_contodare")) <> sD Then r("xx_contodare") = sD
                          If NTSCStr(r("xx_contoavere")) <> sA Then r("xx_contoavere") = sA
                          righe.Add(r)
                      Next
                      ' Deleting every row of the company and inserting the checked ones again
                      ' renumbers pr_riga 1, 2, 3… in grid order. Notes are cut to 60 characters.
                      Using tr As NpgsqlTransaction = cn.BeginTransaction()
                          Ex("DELETE FROM prelim WHERE codditt = @d", "@d", d)
                          For i As Integer = 0 To righe.Count - 1
                              Ins("prelim", "codditt, pr_riga, pr_contodare, pr_contoavere, pr_importo, pr_note", d, i + 1, NTSCInt(righe(i)("pn_contodare")),
                                  NTSCInt(righe(i)("pn_contoavere")), NTSCDec(righe(i)("pn_importo")), Left(NTSCStr(righe(i)("pn_note")), 60))
                          Next
                          tr.Commit()
                      End Using
                      Return True
                  End Function) Then Return True
        ' the operator is told why the row is refused
        Evento("MSGERR", strUltErr)
        Return False
    End Function

    ' monthly cost/revenue totals of the current company
    Public Sub RicreaPrincomp()
        Dim d As String = DittaCorr()
        ' The monthly totals are a snapshot of the journal, so entries written after this call are
        ' missing from them until it runs again.
        Db(Function()
               Using tr As NpgsqlTransaction = cn.BeginTransaction()
                   Ex("DELETE FROM princomp WHERE codditt = @d", "@d", d)
                   ' Groups by company, year, month, account and the two flags. Each flag is
                   ' folded to 'S' or 'N', so the conditions Filtro builds on _integr and _chius
                   ' work the same way on princomp and on prinot. The inner joins keep only
                   ' accounts whose mastro's group lies in section 2 of the company's chart.
                   Ex("INSERT INTO princomp (codditt, pc_anno, pc_mese, pc_conto, pc_integr, pc_chius, pc_dare, pc_avere) " &
                      "SELECT p.codditt, extract(year FROM p.pn_datreg)::int, extract(month FROM p.pn_datreg)::int, p.pn_conto, " &
                      "CASE WHEN p.pn_integr = 'S' THEN 'S' ELSE 'N' END, CASE WHEN p.pn_chius = 'S' THEN 'S' ELSE 'N' END, sum(p.pn_dare), sum(p.pn_avere) FROM prinot p " &
                      "JOIN tabazi z ON z.codditt = p.codditt JOIN anagra a ON a.codditt = p.codditt AND a.an_conto = p.pn_conto " &
                      "JOIN tabmast m ON m.codpcon = z.tb_azcodpcon AND m.tb_codmast = a.an_codmast " &
                      "JOIN tabgrup g ON g.codpcon = m.codpcon AND g.tb_codgrup = m.tb_codgrup " &
                      "WHERE p.codditt = @d AND g.tb_sezbil = 2 GROUP BY 1, 2, 3, 4, 5, 6", "@d", d)
                   tr.Commit()
               End Using
               Return True
           End Function)
    End Sub

#End Region

#Region "Elabora"

    Public Function Elabora(ByVal strDitta As String, ByVal bConsolidato As Boolean, ByVal nEsercizio As Integer,
                            ByRef strDatIni As String, ByRef strDatFin As String, ByVal strTipo As String, ByVal nRiepiloga As Integer,
                            ByVal bConfronta As Boolean, ByVal bPercInc As Boolean, ByVal bUltimoMese As Boolean, ByVal bSaldoIni As Boolean,
                            ByVal strEsConf As String, ByRef strConfDtIni As String, ByRef strConfDtFin As String,
                            ByVal bRatei As Boolean, ByVal bRateiDatIni As Boolean, ByVal bAmmortamenti As Boolean, ByVal bAmmFiscali As Boolean,
                            ByVal strTipoAmm As String, ByVal strAmmPercAbb As String, ByVal bAmmVenduti As Boolean, ByVal bAmmPlusMinus As Boolean,
                            ByVal bAmmConsProvv As Boolean, ByVal bAmmValRes As Boolean, ByVal bStanziamenti As Boolean,
                            ByVal bRiapriRB As Boolean, ByVal bRBCliente As Boolean, ByVal nRBMastro As Integer, ByVal bVisProgram As Boolean,
                            ByVal bArrotonda As Boolean, ByVal nContrSp As Integer, ByVal nContrCe As Integer, ByVal nContrCo As Integer, ByVal nContrCr As Integer,
                            ByVal bConsPerPrec As Boolean, ByVal bSaldiZero As Boolean, ByVal bSaldiZeroAnno As Boolean, ByVal bConsPdc As Boolean,
                            ByVal bNoChiusura As Boolean, ByVal strDtChiu As String, ByVal bMemBil As Boolean, ByVal nCodBil As Integer, ByVal strDesBil As String,
                            ByVal bIrap As Boolean, ByRef nEscomp As Integer, ByRef dUtile As Decimal,
                            ByVal lIITBilanc As Integer, ByVal lIITSaldic As Integer, ByVal lIITTvarirap As Integer,
                            ByVal bSoloSottoconti As Boolean, ByVal bSezCont As Boolean, ByVal nLivSezCont As Integer, ByVal bUsaPrincomp As Boolean,
                            Optional ByVal bConfElabPrel As Boolean = False) As Boolean
        ' The whole run uses one connection, not Db, so that every read and the final write
        ' transaction share cn. Any exception is logged with the company code and returns False.
        Try
            Using c As NpgsqlConnection = oApp.OpenConnection()
                cn = c
                Dim az As DataTable = Q("SELECT * FROM tabazi WHERE codditt = @d", "@d", strDitta)
                If az.Rows.Count = 0 Then Return Errore("Ditta " & strDitta & " inesistente")
                Dim strPcon As String = NTSCStr(az.Rows(0)("tb_azcodpcon"))
                ' nEsercizio 0 means the company's current exercise (tb_azescomp), -1 the one
                ' before it, and any other number is taken as given.
                Dim nEs As Integer = Esercizio(strDitta, nEsercizio, NTSCInt(az.Rows(0)("tb_azescomp")))
                Dim es As DataRow = EsRow(strDitta, nEs)
                If es Is Nothing Then Return Errore("Ditta " & strDitta & ": esercizio " & nEs & " inesistente")
                Dim esIni As Date = CDate(es("tb_dtinies")), esFin As Date = CDate(es("tb_dtfines"))
                Dim dIni, dFin As Date
                ' Empty dates default to the bounds of the exercise. The ByRef texts are then
                ' rewritten in dd/MM/yyyy form, so the caller sees the period that was actually
                ' used.
                If Not DataDa(strDatIni, esIni, dIni) OrElse Not DataDa(strDatFin, esFin, dFin) OrElse dIni > dFin Then Return Errore("Periodo " & strDatIni & " - " & strDatFin & " non valido")
                strDatIni = Fmt(dIni)
                strDatFin = Fmt(dFin)
                nEscomp = nEs
                Scrivi("Ditta " & strDitta & ", esercizio " & nEs & ", periodo " & strDatIni & " - " & strDatFin)

                ' The closing-date filter is on only when a date text is given, and unreadable
                ' text stops the run.
                bDtChiu = strDtChiu IsNot Nothing AndAlso strDtChiu.Trim <> ""
                If bDtChiu AndAlso Not DataDa(strDtChiu, esFin, dDtChiu) Then Return Errore("Data di chiusura " & strDtChiu & " non valida")
                strTipoReg = UCase(strTipo)
                bNoChius = bNoChiusura
                bPrincomp = bUsaPrincomp
                ' A consolidated run covers the head company and every company whose tb_azdittagr
                ' names it. arDitte then drives every Mov and the zero-balance query.
                If bConsolidato Then
                    Dim l As New List(Of String)
                    For Each r As DataRow In Q("SELECT codditt FROM tabazi WHERE codditt = @d OR tb_azdittagr = @d ORDER BY codditt", "@d", strDitta).Rows
                        l.Add(NTSCStr(r(0)))
                    Next
                    arDitte = l.ToArray()
                Else
                    arDitte = {strDitta}
                End If

                ' integrated entries of this run (current company, all entry types)
                Dim bGen As Boolean = False
                ' Integrated entries are written to the journal only for a run over all entry
                ' types of the single current company.
                If strTipoReg = "E" AndAlso Not bConsolidato AndAlso strDitta = DittaCorr() Then
                    bGen = GeneraIntegrative(strDitta, nEs, dFin, bRiapriRB, bRBCliente, nRBMastro, NTSCInt(az.Rows(0)("tb_azcontoeff")))
                End If
                ' the preliminary programs chosen, at a period's end date
                Dim Preliminari As Action(Of Date) = Sub(d As Date)
                                                         Dim strPar As String = Fmt(d) & ";" & strOpNomeElab
                                                         If bRatei Then Evento("CALCRATEI:" & strDitta, strPar)
                                                         If bAmmortamenti Then Evento("CALCAMMTI:" & strDitta, strPar & ";" & If(bAmmFiscali, "F", "C") & ";" & strTipoAmm & ";" & strAmmPercAbb & ";" &
                                                                                      SN(bAmmVenduti) & ";" & SN(bAmmPlusMinus) & ";" & SN(bAmmConsProvv) & ";" & SN(bAmmValRes))
                                                         If bStanziamenti Then Evento("CALCSTANZ:" & strDitta, strPar)
                                                     End Sub
                Preliminari(dFin)
                ' With bRateiDatIni the accruals also run at the period's start date.
                If bRatei AndAlso bRateiDatIni Then Evento("CALCRATEI:" & strDitta, Fmt(dIni) & ";" & strOpNomeElab)
                ' Sent only when this run may have written preliminary entries.
                If bGen OrElse bRatei OrElse bAmmortamenti OrElse bStanziamenti Then Evento("STPMOVPRE:" & strDitta & ";" & Fmt(dFin), "")

                ' accounts of the companies (the head company's data first)
                Dim acc As New Dictionary(Of Integer, Riga)
                hSez2.Clear()
                ' The ORDER BY puts the head company's row of each account first, because false
                ' sorts before true, and later duplicates are skipped. Accounts whose mastro or
                ' group is missing from the chart are dropped by the inner joins.
                For Each r As DataRow In Q("SELECT a.an_conto, a.an_descr1, a.an_tipo, a.an_codmast, a.an_irap, a.an_indiidd, m.tb_codgrup, m.tb_codclas, " &
                        "m.tb_desmast, coalesce(c.tb_desclas, '') AS tb_desclas, g.tb_desgrup, g.tb_sezbil, g.tb_segno FROM anagra a " &
                        "JOIN tabmast m ON m.codpcon = @p AND m.tb_codmast = a.an_codmast JOIN tabgrup g ON g.codpcon = @p AND g.tb_codgrup = m.tb_codgrup " &
                        "LEFT JOIN tabclas c ON c.codpcon = @p AND c.tb_codclas = m.tb_codclas WHERE a.codditt = ANY(@dd) ORDER BY a.an_conto, a.codditt <> @d",
                        "@p", strPcon, "@dd", arDitte, "@d", strDitta).Rows
                    Dim k As Integer = NTSCInt(r("an_conto"))
                    If acc.ContainsKey(k) Then Continue For
                    acc(k) = New Riga With {.Tipo = NTSCStr(r("an_tipo")), .Conto = k, .Descr = NTSCStr(r("an_descr1")), .CodMast = NTSCInt(r("an_codmast")),
                        .Gruppo = NTSCInt(r("tb_codgrup")), .Classe = NTSCInt(r("tb_codclas")), .SezBil = NTSCInt(r("tb_sezbil")), .Segno = NTSCStr(r("tb_segno")),
                        .Irap = NTSCStr(r("an_irap")), .Indiidd = NTSCInt(r("an_indiidd")), .DesM = NTSCStr(r("tb_desmast")), .DesX = NTSCStr(r("tb_desclas")), .DesG = NTSCStr(r("tb_desgrup"))}
                    ' hSez2 is complete before the first Mov call below, which depends on it.
                    If acc(k).SezBil = 2 Then hSez2.Add(k)
                Next

                ' balances of the period and the optional columns
                Dim mv As Dictionary(Of Integer, Decimal()) = Mov(If(bConsPerPrec, esIni, dIni), dFin)
                For Each k As Integer In mv.Keys
                    ' The account is logged and the run goes on; its movement is left out of every
                    ' total.
                    If Not acc.ContainsKey(k) Then Errore("Conto " & k & " movimentato ma non presente nel piano dei conti: ignorato")
                Next
                ' Saldo is dare minus avere, so dare 1000 and avere 250 give 750, and a negative
                ' value is a credit balance.
                Applica(acc, mv, Sub(r, v) r.Saldo = v(0) - v(1))
                ' Covers the exercise start up to the day before the period. When the period
                ' starts on the first day of the exercise, Saldin stays 0.
                If bSaldoIni AndAlso dIni > esIni Then Applica(acc, Mov(esIni, dIni.AddDays(-1)), Sub(r, v) r.Saldin = v(0) - v(1))
                ' Starts on the first day of dFin's month, or at dIni when that is later. A period
                ' from the 10th to the 28th of one month gives UltMese equal to Saldo.
                If bUltimoMese Then Applica(acc, Mov(If(dIni > New Date(dFin.Year, dFin.Month, 1), dIni, New Date(dFin.Year, dFin.Month, 1)), dFin), Sub(r, v) r.UltMese = v(0) - v(1))
                If bConfronta Then
                    ' strEsConf is read as a number: 0 compares with the same exercise nEs, -1
                    ' with the exercise before nEs, and any other value is used as the exercise
                    ' code.
                    Dim ec As DataRow = EsRow(strDitta, Esercizio(strDitta, NTSCInt(strEsConf), nEs))
                    If ec Is Nothing Then Return Errore("Esercizio di confronto " & strEsConf & " inesistente")
                    Dim c1, c2 As Date
                    If Not DataDa(strConfDtIni, CDate(ec("tb_dtinies")), c1) OrElse Not DataDa(strConfDtFin, CDate(ec("tb_dtfines")), c2) Then Return Errore("Periodo di confronto non valido")
                    strConfDtIni = Fmt(c1)
                    strConfDtFin = Fmt(c2)
                    ' Comparison movements use the same company list and filters as the main
                    ' balance.
                    If bConfElabPrel Then Preliminari(c2)
                    Applica(acc, Mov(c1, c2), Sub(r, v) r.Conf = v(0) - v(1))
                End If

                ' contr(s) is the offset account of section s; slot 0 only lines the array up with
                ' section numbers.
                If bArrotonda Then Arrotonda(acc, {0, nContrSp, nContrCe, nContrCo, nContrCr})

                Dim usati As HashSet(Of Integer) = Nothing
                ' Zero-balance accounts are kept only when they have any journal movement, either
                ' ever or, with bSaldiZeroAnno, within the exercise. @a and @b are bound even when
                ' the SQL does not use them.
                If bSaldiZero Then
                    usati = New HashSet(Of Integer)
                    For Each r As DataRow In Q("SELECT DISTINCT pn_conto FROM prinot WHERE codditt = ANY(@dd)" & If(bSaldiZeroAnno, " AND pn_datreg BETWEEN @a AND @b", ""),
                                               "@dd", arDitte, "@a", esIni, "@b", esFin).Rows
                        usati.Add(NTSCInt(r(0)))
                    Next
                End If

                Dim lst As New List(Of Riga)
                dUtile = 0
                For Each r As Riga In acc.Values
                    ' The result is the negated sum of all section 2 balances: costs 800 (dare)
                    ' and revenues -1000 give dUtile 200. It is computed over every account after
                    ' rounding, before any rows are filtered.
                    If r.SezBil = 2 Then dUtile -= r.Saldo
                    ' A non-zero UltMese alone does not keep a row. bConsPdc keeps every account
                    ' of the chart.
                    If r.Tiene OrElse r.Saldo <> 0 OrElse r.Saldin <> 0 OrElse r.Conf <> 0 OrElse bConsPdc OrElse (usati IsNot Nothing AndAlso usati.Contains(r.Conto)) Then lst.Add(r)
                Next
                Dim tot As New Dictionary(Of String, Decimal)
                For Each r As Riga In lst
                    ' The key joins section and sign, for example "1+". The totals cover only kept
                    ' account rows, before subtotals are added, and serve as the denominator of
                    ' Perc.
                    tot(r.SezBil & r.Segno) = If(tot.ContainsKey(r.SezBil & r.Segno), tot(r.SezBil & r.Segno), 0D) + r.Saldo
                Next
                If Not bSoloSottoconti Then
                    Dim subt As New Dictionary(Of String, Riga)
                    For Each r As Riga In lst
                        ' Every account feeds its mastro and its group, and also its class when
                        ' that is not 0. The type letter in the key keeps mastro 5 and group 5
                        ' apart.
                        Somma(subt, "M", r)
                        If r.Classe <> 0 Then Somma(subt, "X", r)
                        Somma(subt, "G", r)
                    Next
                    lst.AddRange(subt.Values)
                End If
                For Each r As Riga In lst
                    ' Subtotals carry the section and sign of their accounts, so the key is always
                    ' present. A balance of 250 in a total of 1000 gives 25.00.
                    Dim t As Decimal = tot(r.SezBil & r.Segno)
                    If bPercInc AndAlso t <> 0 Then r.Perc = Math.Round(r.Saldo / t * 100, 2)
                Next
                ' Subtotal rows have zeros in the fields below their level, so the group row sorts
                ' first, then class, then mastro, then its accounts.
                lst.Sort(Function(a, b) String.CompareOrdinal(Chiave(a), Chiave(b)))

                ' Every output table is written in one transaction. An exception, or the Return
                ' Errore below, disposes it uncommitted, and the previous rows of this instance
                ' stay.
                Using tr As NpgsqlTransaction = cn.BeginTransaction()
                    ' Rows are scoped by company and instid, so runs under different instance ids
                    ' keep separate results.
                    Ex("DELETE FROM tsaldic WHERE codditt = @d AND instid = @i", "@d", strDitta, "@i", lIITSaldic)
                    For i As Integer = 0 To lst.Count - 1
                        Dim r As Riga = lst(i)
                        Ins("tsaldic", "codditt, instid, sa_riga, sa_tipo, sa_conto, sa_descr, sa_gruppo, sa_classe, sa_mastro, sa_sotcon, sa_codmast, sa_sezbil, " &
                            "sa_segnogruppo, sa_saldo, sa_saldin, satotdare, satotavere, sa_saldoconf, sa_perc, sa_ultmese, sa_indiidd, sa_irap",
                            strDitta, lIITSaldic, i + 1, r.Tipo, r.Conto, Left(r.Descr, 60), r.Gruppo, r.Classe, r.CodMast, r.Conto Mod 100000, r.CodMast, r.SezBil,
                            r.Segno, r.Saldo, r.Saldin, Math.Max(r.Saldo, 0D), Math.Max(-r.Saldo, 0D), r.Conf, r.Perc, r.UltMese, r.Indiidd, r.Irap)
                    Next
                    If bSezCont Then ScriviBilanc(strDitta, lIITBilanc, lst, nLivSezCont, nRiepiloga)
                    If bIrap Then
                        ' Only section 2 account rows count here; subtotals have Conto 0. They are
                        ' ordered by IRAP code and then in chart order.
                        Dim ir As List(Of Riga) = lst.FindAll(Function(r) r.SezBil = 2 AndAlso r.Conto <> 0)
                        ir.Sort(Function(a, b) String.CompareOrdinal(a.Irap & Chiave(a), b.Irap & Chiave(b)))
                        Ex("DELETE FROM ttvarirap WHERE codditt = @d AND instid = @i", "@d", strDitta, "@i", lIITTvarirap)
                        For i As Integer = 0 To ir.Count - 1
                            Ins("ttvarirap", "codditt, instid, tv_riga, tv_irap, tv_conto, tv_descr, tv_saldo", strDitta, lIITTvarirap, i + 1, ir(i).Irap, ir(i).Conto, Left(ir(i).Descr, 60), ir(i).Saldo)
                        Next
                    End If
                    If bMemBil Then
                        If nCodBil = 0 Then Return Errore("Codice del bilancio da memorizzare non impostato")
                        ' Both tables are cleared in one command. The saved detail below takes
                        ' every account with a non-zero balance, whatever the row filters above.
                        Ex("DELETE FROM membild WHERE codditt = @d AND mb_codbil = @c; DELETE FROM membil WHERE codditt = @d AND mb_codbil = @c", "@d", strDitta, "@c", nCodBil)
                        Ins("membil", "codditt, mb_codbil, mb_desbil, mb_escomp, mb_dtini, mb_dtfin", strDitta, nCodBil, Left(strDesBil, 60), nEs, dIni, dFin)
                        For Each r As Riga In acc.Values
                            If r.Saldo <> 0 Then Ins("membild", "codditt, mb_codbil, mb_conto, mb_saldo", strDitta, nCodBil, r.Conto, r.Saldo)
                        Next
                    End If
                    tr.Commit()
                End Using
                Scrivi("Ditta " & strDitta & ": " & lst.Count & " righe, risultato civilistico " & dUtile.ToString("0.00", CultureInfo.InvariantCulture))
                Return True
            End Using
        Catch ex As Exception
            Return Errore("Ditta " & strDitta & ": " & ex.Message)
        Finally
            cn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' For example, n = 0 with nRif = 7 gives 7, n = 4 gives 4, and n = -1 gives the highest
    ''' exercise code below 7.
    ''' </summary>
    Private Function Esercizio(ByVal d As String, ByVal n As Integer, ByVal nRif As Integer) As Integer
        If n = 0 Then Return nRif
        If n <> -1 Then Return n
        Return NTSCInt(Sc("SELECT max(tb_codesco) FROM tabesco WHERE codditt = @d AND tb_codesco < @e", "@d", d, "@e", nRif))
    End Function

    Private Function EsRow(ByVal d As String, ByVal n As Integer) As DataRow
        Dim t As DataTable = Q("SELECT tb_dtinies, tb_dtfines FROM tabesco WHERE codditt = @d AND tb_codesco = @e", "@d", d, "@e", n)
        ' Nothing for a missing exercise; callers turn that into a logged error.
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    Private Shared Function SN(ByVal b As Boolean) As String
        Return If(b, "S", "N")
    End Function

    Private Sub Evento(ByVal strTipo As String, ByVal strMsg As String)
        Dim e As New NTSEventArgs(strTipo, strMsg)
        RaiseEvent RemoteEvent(Me, e)
    End Sub

    ' customers (C) or suppliers (F) summed into their mastro row for this riepiloga choice
    Private Shared Function Riepilogato(ByVal t As String, ByVal nRiep As Integer) As Boolean
        ' nRiep 0 summarises both customers and suppliers, 2 only customers, 3 only suppliers; any
        ' other value summarises neither.
        Return (t = "C" AndAlso (nRiep = 0 OrElse nRiep = 2)) OrElse (t = "F" AndAlso (nRiep = 0 OrElse nRiep = 3))
    End Function

    Private Shared Function Chiave(ByVal r As Riga) As String
        ' Fixed-width digits make text order follow number order: gruppo 3, classe 0, mastro 12,
        ' conto 1200001 gives "000000003" "000000000" "000000012" "0001200001" joined.
        Return String.Format("{0:D9}{1:D9}{2:D9}{3:D10}", r.Gruppo, r.Classe, r.CodMast, r.Conto)
    End Function

    ' movements per account between a and b with the run's filters: {dare, avere}
    Private Function Mov(ByVal a As Date, ByVal b As Date) As Dictionary(Of Integer, Decimal())
        Dim m As New Dictionary(Of Integer, Decimal())
        ' A reversed range gives no movements, so every balance it would fill stays 0.
        If a > b Then Return m
        Carica(m, "SELECT pn_conto, sum(pn_dare), sum(pn_avere) FROM prinot WHERE codditt = ANY(@dd) AND pn_datreg BETWEEN @a AND @b" &
               Filtro("pn", "pn_datreg") & " GROUP BY pn_conto", a, b, Function(k) Not bPrincomp OrElse Not hSez2.Contains(k))
        ' Whole months count: a month is included when its first day lies between the first of a's
        ' month and b. A period from the 15th still takes that month's full totals.
        If bPrincomp Then Carica(m, "SELECT pc_conto, sum(pc_dare), sum(pc_avere) FROM princomp WHERE codditt = ANY(@dd) AND make_date(pc_anno, pc_mese, 1) BETWEEN date_trunc('month', @a) AND @b" &
               Filtro("pc", "make_date(pc_anno, pc_mese, 1)") & " GROUP BY pc_conto", a, b, Function(k) hSez2.Contains(k))
        Return m
    End Function

    ' entry type, closing entries and closing date filters on the journal (pn) or the monthly totals (pc)
    Private Function Filtro(ByVal t As String, ByVal strData As String) As String
        Dim f As String = ""
        If strTipoReg = "S" Then f = " AND " & t & "_integr = 'S'"
        If strTipoReg = "N" Then f = " AND " & t & "_integr <> 'S'"
        If bNoChius Then f &= " AND " & t & "_chius <> 'S'"
        ' On princomp the date compared is the month's first day, so a closing date in mid-month
        ' still includes that month's full totals.
        If bDtChiu Then f &= " AND " & strData & " <= @c"
        Return f
    End Function

    Private Sub Carica(ByVal m As Dictionary(Of Integer, Decimal()), ByVal sql As String, ByVal a As Date, ByVal b As Date, ByVal f As Func(Of Integer, Boolean))
        ' All four parameters are bound every time, whether or not the SQL uses @c. GROUP BY gives
        ' one row per account, and the filter f decides which accounts are taken.
        For Each r As DataRow In Q(sql, "@dd", arDitte, "@a", a, "@b", b, "@c", dDtChiu).Rows
            If f(NTSCInt(r(0))) Then m(NTSCInt(r(0))) = {NTSCDec(r(1)), NTSCDec(r(2))}
        Next
    End Sub

    Private Shared Sub Applica(ByVal acc As Dictionary(Of Integer, Riga), ByVal m As Dictionary(Of Integer, Decimal()), ByVal f As Action(Of Riga, Decimal()))
        Dim r As Riga = Nothing
        For Each kv As KeyValuePair(Of Integer, Decimal()) In m
            ' Moved accounts missing from acc are skipped, and accounts with no movements keep
            ' their current values.
            If acc.TryGetValue(kv.Key, r) Then f(r, kv.Value)
        Next
    End Sub

    ' balances to whole units; each section's offset account takes the whole units that bring the section back to its rounded total
    Private Sub Arrotonda(ByVal acc As Dictionary(Of Integer, Riga), ByVal contr() As Integer)
        ' Indexed by SezBil, so a section number outside 0–4 cannot be stored here.
        Dim diff(4) As Decimal
        For Each r As Riga In acc.Values
            ' AwayFromZero turns 2.5 into 3 and -2.5 into -3. Only Saldo is rounded; Saldin, Conf
            ' and UltMese keep their decimals.
            Dim v As Decimal = Math.Round(r.Saldo, 0, MidpointRounding.AwayFromZero)
            diff(r.SezBil) += r.Saldo - v
            r.Saldo = v
        Next
        For s As Integer = 1 To 4
            Dim r As Riga = Nothing
            ' Two section 1 accounts of 10.40 and 20.40 round to 10 and 20, leaving 0.80, which
            ' rounds to 1. The offset account gains 1, so the section totals 31, the rounded value
            ' of 30.80. Section 0 is never adjusted.
            diff(s) = Math.Round(diff(s), 0, MidpointRounding.AwayFromZero)
            If diff(s) = 0 Then Continue For
            If acc.TryGetValue(contr(s), r) Then
                r.Saldo += diff(s)
                ' Keeps the offset account in the output even if its balance ends at zero.
                r.Tiene = True
            Else
                ' The difference is logged and left unbooked, and the run continues.
                Errore("Differenza di arrotondamento della sezione " & s & " (" & diff(s).ToString(CultureInfo.InvariantCulture) & ") senza contropartita")
            End If
        Next
    End Sub

    Private Shared Sub Somma(ByVal subt As Dictionary(Of String, Riga), ByVal t As String, ByVal r As Riga)
        ' The key is the type letter plus that level's code, for example "M12".
        Dim k As String = t & If(t = "M", r.CodMast, If(t = "X", r.Classe, r.Gruppo))
        Dim s As Riga = Nothing
        If Not subt.TryGetValue(k, s) Then
            ' A group subtotal clears class and mastro and a class subtotal clears mastro, so
            ' Chiave sorts each subtotal ahead of its accounts. Conto stays 0.
            s = New Riga With {.Tipo = t, .Gruppo = r.Gruppo, .Classe = If(t = "G", 0, r.Classe), .CodMast = If(t = "M", r.CodMast, 0), .SezBil = r.SezBil,
                               .Segno = r.Segno, .Irap = "N", .Descr = If(t = "M", r.DesM, If(t = "X", r.DesX, r.DesG))}
            subt(k) = s
        End If
        ' Perc is not summed; Elabora computes it afterwards from the finished Saldo.
        s.Saldo += r.Saldo : s.Saldin += r.Saldin : s.Conf += r.Conf : s.UltMese += r.UltMese
    End Sub

    ' two columns per section: debit-natured groups left, credit-natured right (shown positive)
    Private Sub ScriviBilanc(ByVal d As String, ByVal id As Integer, ByVal lst As List(Of Riga), ByVal nLiv As Integer, ByVal nRiep As Integer)
        Ex("DELETE FROM tbilanc WHERE codditt = @d AND instid = @i", "@d", d, "@i", id)
        Dim n As Integer = 0
        For s As Integer = 1 To 4
            ' The same level filter picks both columns. Rows are paired by position, and the
            ' shorter column is padded with nulls: 3 left and 5 right give 5 rows, the last 2 with
            ' an empty left side.
            Dim sx As List(Of Riga) = lst.FindAll(Function(r) r.SezBil = s AndAlso r.Segno = "+" AndAlso Livello(r, nLiv, nRiep))
            Dim dx As List(Of Riga) = lst.FindAll(Function(r) r.SezBil = s AndAlso r.Segno = "-" AndAlso Livello(r, nLiv, nRiep))
            For i As Integer = 0 To Math.Max(sx.Count, dx.Count) - 1
                Dim a As Riga = If(i < sx.Count, sx(i), Nothing), b As Riga = If(i < dx.Count, dx(i), Nothing)
                ' bi_riga keeps counting across sections, so numbering runs through the whole
                ' table.
                n += 1
                Ins("tbilanc", "codditt, instid, bi_riga, bi_sezbil, bi_tipo1, bi_conto1, bi_descr1, bi_saldo1, bi_tipo2, bi_conto2, bi_descr2, bi_saldo2",
                    d, id, n, s, a?.Tipo, a?.Conto, If(a Is Nothing, Nothing, Left(a.Descr, 60)), a?.Saldo, b?.Tipo, b?.Conto, If(b Is Nothing, Nothing, Left(b.Descr, 60)), -b?.Saldo)
            Next
        Next
    End Sub

    ' level 1 accounts, 2 + mastri, 3 + classes, 4 mastri and classes only
    Private Shared Function Livello(ByVal r As Riga, ByVal nLiv As Integer, ByVal nRiep As Integer) As Boolean
        ' "S" rows are always accounts. Customer and supplier rows appear at level 1, and at other
        ' levels only when they are not summarised into their mastro.
        Dim bConto As Boolean = r.Tipo = "S" OrElse ((r.Tipo = "C" OrElse r.Tipo = "F") AndAlso (nLiv = 1 OrElse Not Riepilogato(r.Tipo, nRiep)))
        Select Case nLiv
            Case 1 : Return bConto
            Case 2 : Return bConto OrElse r.Tipo = "M"
            Case 3 : Return bConto OrElse r.Tipo = "M" OrElse r.Tipo = "X"
            ' Level 4 and any other value give only mastro and class subtotals, never group rows.
            Case Else : Return r.Tipo = "M" OrElse r.Tipo = "X"
        End Select
    End Function

    ' integrated entries at the period end: the rows of the grid of preliminary operations and reopened receipts (RB)
    Private Function GeneraIntegrative(ByVal d As String, ByVal nEs As Integer, ByVal dFin As Date, ByVal bRB As Boolean, ByVal bRBCli As Boolean,
                                       ByVal nRBMastro As Integer, ByVal nContoEff As Integer) As Boolean
        ' Removes this user's earlier integrated entries of the company on every date, so a new
        ' run does not add them twice. The delete happens even when nothing new is written.
        Ex("DELETE FROM prinot WHERE codditt = @d AND pn_integr = 'S' AND pn_opnome = @o", "@d", d, "@o", strOpNomeElab)
        Dim op As New List(Of Object())
        If dsPrel IsNot Nothing AndAlso dsPrel.Tables.Contains("PRINOT") Then
            ' the grid's blank new row has no amount
            For Each r As DataRow In dsPrel.Tables("PRINOT").Select("pn_importo <> 0")
                ' A blank note becomes "OPERAZIONE PRELIMINARE".
                op.Add({r("pn_contodare"), r("pn_contoavere"), r("pn_importo"), If(NTSCStr(r("pn_note")) = "", "OPERAZIONE PRELIMINARE", r("pn_note"))})
            Next
        End If
        If bRB Then
            Dim nDare As Integer = 0
            ' With bRBCli the debit account is each receipt's own account; otherwise it is the
            ' lowest account code in mastro nRBMastro.
            If Not bRBCli Then nDare = NTSCInt(Sc("SELECT min(an_conto) FROM anagra WHERE codditt = @d AND an_codmast = @m", "@d", d, "@m", nRBMastro))
            If nContoEff = 0 OrElse (Not bRBCli AndAlso nDare = 0) Then
                ' The receipts are skipped and logged, and the grid operations are still written.
                Errore("Riapertura RB: conto effetti della ditta o conto del mastro " & nRBMastro & " non definito")
            Else
                ' Takes receipts presented by dFin that fall due after dFin.
                For Each r As DataRow In Q("SELECT sc_conto, sc_importo, sc_numero FROM scaden WHERE codditt = @d AND sc_datpres <= @f AND sc_datsca > @f ORDER BY sc_numero",
                                           "@d", d, "@f", dFin).Rows
                    op.Add({If(bRBCli, r(0), nDare), nContoEff, r(1), "RIAPERTURA RB N. " & NTSCStr(r(2))})
                Next
            End If
        End If
        ' Registration numbers continue after the company's highest number: with 500 already used,
        ' two operations become 501 and 502.
        Dim nReg As Integer = NTSCInt(Sc("SELECT coalesce(max(pn_numreg), 0) FROM prinot WHERE codditt = @d", "@d", d))
        For Each o As Object() In op
            nReg += 1
            ' Each operation is one registration of two rows dated dFin: row 1 in dare on the
            ' first account and row 2 in avere on the second, for the same amount.
            For k As Integer = 0 To 1
                Ins("prinot", "codditt, pn_numreg, pn_riga, pn_escomp, pn_datreg, pn_conto, pn_dare, pn_avere, pn_descr, pn_integr, pn_chius, pn_opnome",
                    d, nReg, k + 1, nEs, dFin, o(k), If(k = 0, o(2), 0D), If(k = 0, 0D, o(2)), Left(NTSCStr(o(3)), 60), "S", "N", strOpNomeElab)
            Next
        Next
        ' True tells Elabora that entries were written, so it raises STPMOVPRE.
        Return op.Count > 0
    End Function

#End Region

#Region "Work tables"

    Public Sub CancellaSottoconti(ByVal lInstId As Integer)
        ' Removes the account rows of this instance id for every company and keeps only the M, X
        ' and G subtotals. The >= 0 test is always true, so only an exception counts as failure.
        Db(Function() Ex("DELETE FROM tsaldic WHERE instid = @i AND sa_tipo NOT IN ('M', 'X', 'G')", "@i", lInstId) >= 0)
    End Sub

    ' the run's TSALDIC rows with the grid columns; nTipo 1 accounts, 2 + mastri, 3 and 5 + classes, other + groups
    Private Function LeggiSaldic(ByVal d As String, ByVal id As Integer, ByVal nTipo As Integer, ByVal bZero As Boolean, ByVal nRiep As Integer) As DataTable
        Dim f As String = ""
        ' nTipo 4 and any other value leave every row type in.
        Select Case nTipo
            Case 1 : f = " AND t.sa_tipo NOT IN ('G', 'M', 'X')"
            Case 2 : f = " AND t.sa_tipo NOT IN ('G', 'X')"
            Case 3, 5 : f = " AND t.sa_tipo <> 'G'"
        End Select
        ' Summarised customers or suppliers appear only inside their mastro rows.
        If Riepilogato("C", nRiep) Then f &= " AND t.sa_tipo <> 'C'"
        If Riepilogato("F", nRiep) Then f &= " AND t.sa_tipo <> 'F'"
        If Not bZero Then f &= " AND t.sa_saldo <> 0"
        Dim s As String = ""
        ' Refreshes the account-code structure from this company as a side effect.
        If Valore(s, "SELECT tb_azstrcon FROM tabazi WHERE codditt = @d", "@d", d) Then _strStrutturaCodiciConto = s
        ' The quoted aliases keep the upper-case column names, because PostgreSQL folds unquoted
        ' names to lower case.
        Dim dt As DataTable = Q("SELECT t.sa_tipo AS ""SA_TIPO"", t.sa_gruppo AS ""SA_GRUPPO"", t.sa_classe AS ""SA_CLASSE"", t.sa_mastro AS ""SA_MASTRO"", " &
            "t.sa_sotcon AS ""SA_SOTCON"", ''::text AS ""xxCodice"", t.sa_sezbil::int AS ""SA_SEZBIL"", t.sa_segnogruppo AS ""SA_SEGNOGRUPPO"", " &
            "t.sa_conto AS ""SA_CONTO"", t.sa_codmast AS ""SA_CODMAST"", t.sa_saldo AS ""SA_SALDO"", t.sa_descr AS ""SA_DESCR"", t.satotdare AS ""SATOTDARE"", " &
            "t.satotavere AS ""SATOTAVERE"", CASE t.sa_sezbil WHEN 1 THEN 'STATO PATRIMONIALE' WHEN 2 THEN 'CONTO ECONOMICO' WHEN 3 THEN 'CONTI D''ORDINE' " &
            "ELSE 'CONTI RIEPILOGATIVI' END AS ""SA_DESSEZ"", coalesce(g.tb_desgrup, '') AS ""SA_DESGRU"", t.sa_tipo AS xx_tipo " &
            "FROM tsaldic t JOIN tabazi z ON z.codditt = t.codditt LEFT JOIN tabgrup g ON g.codpcon = z.tb_azcodpcon AND g.tb_codgrup = t.sa_gruppo " &
            "WHERE t.codditt = @d AND t.instid = @i" & f & " ORDER BY t.sa_riga", "@d", d, "@i", id)
        dt.TableName = "TSALDIC"
        ' Twelve monthly columns defaulting to 0, filled only by ApriStampaGrigliaMensilizzato.
        For n As Integer = 1 To 12
            dt.Columns.Add(New DataColumn("sasaldo" & n, GetType(Decimal)) With {.DefaultValue = 0D})
        Next
        Return dt
    End Function

    Private Shared Sub MettiInDs(ByRef ds As DataSet, ByVal dt As DataTable)
        ' ByRef, so a caller passing Nothing gets a new dataset. Any previous TSALDIC table is
        ' replaced.
        If ds Is Nothing Then ds = New DataSet
        If ds.Tables.Contains("TSALDIC") Then ds.Tables.Remove("TSALDIC")
        ds.Tables.Add(dt)
    End Sub

    Public Function ApriStampaGriglia(ByVal strDitta As String, ByVal lInstId As Integer, ByVal nTipoStampa As Integer, ByVal bSaldiZero As Boolean,
                                      ByVal nRiepiloga As Integer, ByRef ds As DataSet) As Boolean
        Dim dt As DataTable = Nothing
        ' On a database error the error is logged, ds is left untouched and False is returned.
        If Not Db(Function()
                      dt = LeggiSaldic(strDitta, lInstId, nTipoStampa, bSaldiZero, nRiepiloga)
                      Return True
                  End Function) Then Return False
        MettiInDs(ds, dt)
        Return True
    End Function

    ' one sasaldoN column per monthly run (cumulative balances); with bSaldoMensile section 2 shows the month's own movement
    Public Function ApriStampaGrigliaMensilizzato(ByVal strDitta As String, ByVal l1 As Integer, ByVal l2 As Integer, ByVal l3 As Integer, ByVal l4 As Integer,
                                                  ByVal l5 As Integer, ByVal l6 As Integer, ByVal l7 As Integer, ByVal l8 As Integer, ByVal l9 As Integer,
                                                  ByVal l10 As Integer, ByVal l11 As Integer, ByVal l12 As Integer, ByVal nTipoStampa As Integer,
                                                  ByVal bSaldiZero As Boolean, ByVal nRiepiloga As Integer, ByVal bSaldoMensile As Boolean,
                                                  ByRef ds As DataSet, ByRef nMesi As Integer) As Boolean
        ' ids(m - 1) is the instance id of month m's run; 0 skips that month.
        Dim ids() As Integer = {l1, l2, l3, l4, l5, l6, l7, l8, l9, l10, l11, l12}
        Dim dt As DataTable = Nothing, n As Integer = 0
        If Not Db(Function()
                      ' idx maps a row key to its merged output row, and prec holds the balances
                      ' of the last month that had rows.
                      Dim idx As New Dictionary(Of String, DataRow), prec As New Dictionary(Of String, Decimal)
                      For m As Integer = 1 To 12
                          If ids(m - 1) = 0 Then Continue For
                          Dim t As DataTable = LeggiSaldic(strDitta, ids(m - 1), nTipoStampa, True, nRiepiloga)
                          ' The schema comes from the first month read, even an empty one.
                          If dt Is Nothing Then dt = t.Clone()
                          ' An empty month changes neither nMesi nor prec.
                          If t.Rows.Count = 0 Then Continue For
                          n = m
                          Dim att As New Dictionary(Of String, Decimal)
                          For Each r As DataRow In t.Rows
                              ' The key covers type, account, mastro, class and group, for example
                              ' "S|1200001|12|0|3".
                              Dim k As String = r("SA_TIPO") & "|" & r("SA_CONTO") & "|" & r("SA_CODMAST") & "|" & r("SA_CLASSE") & "|" & r("SA_GRUPPO")
                              Dim x As DataRow = Nothing
                              If Not idx.TryGetValue(k, x) Then
                                  ' The first time a key appears, the whole row is copied; later
                                  ' months only update SA_SALDO and their own column.
                                  x = dt.Rows.Add(r.ItemArray)
                                  idx(k) = x
                              End If
                              Dim s As Decimal = NTSCDec(r("SA_SALDO"))
                              att(k) = s
                              x("SA_SALDO") = s
                              ' With bSaldoMensile, section 2 shows the change from the previous
                              ' month: cumulative 300 and then 450 give 300 and 150. An account
                              ' absent in the previous month shows its full value.
                              x("sasaldo" & m) = If(bSaldoMensile AndAlso NTSCInt(r("SA_SEZBIL")) = 2, s - If(prec.ContainsKey(k), prec(k), 0D), s)
                          Next
                          ' A row missing this month gets SA_SALDO 0. In section 2 with
                          ' bSaldoMensile its column takes the reversal of the last balance;
                          ' otherwise it stays 0.
                          For Each kv As KeyValuePair(Of String, DataRow) In idx
                              If att.ContainsKey(kv.Key) Then Continue For
                              kv.Value("SA_SALDO") = 0D
                              If bSaldoMensile AndAlso NTSCInt(kv.Value("SA_SEZBIL")) = 2 AndAlso prec.ContainsKey(kv.Key) Then kv.Value("sasaldo" & m) = -prec(kv.Key)
                          Next
                          prec = att
                      Next
                      If dt Is Nothing Then Return Errore("Bilancio mensilizzato: nessuna elaborazione")
                      If Not bSaldiZero Then
                          ' Select() returns a separate array of rows, so rows can be removed
                          ' while looping over it.
                          For Each r As DataRow In dt.Select()
                              Dim bZero As Boolean = True
                              For m As Integer = 1 To 12
                                  If NTSCDec(r("sasaldo" & m)) <> 0 Then bZero = False
                              Next
                              ' Removed only when all twelve monthly columns are zero.
                              If bZero Then dt.Rows.Remove(r)
                          Next
                      End If
                      dt.AcceptChanges()
                      Return True
                  End Function) Then Return False
        nMesi = n
        MettiInDs(ds, dt)
        Return True
    End Function

#End Region

End Class

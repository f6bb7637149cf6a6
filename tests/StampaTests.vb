Imports System.IO

''' <summary>Stampa and Stampa video of both forms on the demo journal (DEMO, exercise 2026).</summary>
Public Class StampaTests
    Inherits ProvaRipristinata

#Region " Ambiente "
    ' the report files a print writes: name (report_company) -> text
    Private Function Stampa(ByVal oMenu As CLE__MENU, ByVal a As Action) As Dictionary(Of String, String)
        ' Snapshots the print folder first, so that only files created by the action are returned;
        ' pre-existing files are neither read nor deleted.
        Dim lPrima As New List(Of String)(Directory.GetFiles(oMenu.App.PrintDir))
        a()
        ' Lets queued window messages run so that work posted by the click finishes before the
        ' folder is read again.
        Application.DoEvents()
        Dim d As New Dictionary(Of String, String)
        For Each f As String In Directory.GetFiles(oMenu.App.PrintDir)
            If lPrima.Contains(f) Then Continue For
            ' The key is the file name up to its last underscore, so "BSCGBIL1_DEMO_7.txt" becomes
            ' "BSCGBIL1_DEMO". Every new file therefore needs at least one underscore. Two files
            ' with the same prefix keep only the later text.
            d(Path.GetFileNameWithoutExtension(f).Substring(0, Path.GetFileNameWithoutExtension(f).LastIndexOf("_"c))) = File.ReadAllText(f)
            ' Deleting each collected file keeps later calls, and other tests sharing the folder,
            ' from picking up this print's output.
            File.Delete(f)
        Next
        Return d
    End Function

    ' Elabora as FRMCGBILC.Stampa calls it for the current company (sections at level 2); returns nEscomp
    Private Function Elabora(ByVal frm As FRMCGBILC, ByVal nEs As Integer, ByVal strTipo As String, ByVal bNoChius As Boolean, ByRef strDatIni As String,
                             ByRef dUtile As Decimal, Optional ByVal bSoloSottoconti As Boolean = False) As Integer
        ' The two empty codes and strDatFin are handed over as buffers. Only nEscomp is read back
        ' by the tests.
        Dim strDatFin As String = "", c1 As String = "", c2 As String = "", nEscomp As Integer
        ' The long positional list mirrors one fixed option set. Only the exercise offset, the
        ' registration type, the closing flag, the start date and the account-only flag vary. The
        ' assert fails the test at once if the processing reports failure. strDatIni is ByRef: an
        ' empty value is filled in with the exercise start, while a set value is used as the
        ' period start.
        Assert.True(frm.oCleBilc.Elabora(frm.DittaCorrente, False, nEs, strDatIni, strDatFin, strTipo, 0, False, False, False, False, "-1", c1, c2,
                    False, False, False, False, "0", "", False, False, False, False, False, False, False, 0, False, False, 0, 0, 0, 0,
                    False, False, False, False, bNoChius, "", False, 0, "", False, nEscomp, dUtile, frm.lIITBilanc, frm.lIITSaldic, frm.lIITTvarirap,
                    bSoloSottoconti, True, 2, False, False))
        Return nEscomp
    End Function

    ''' <summary>
    ''' Reads one balance row of the current processing from tsaldic, filtered by row type and by a
    ''' key column named by the caller. The column name is concatenated because a parameter cannot
    ''' name a column, and it is only ever passed as a literal.
    ''' </summary>
    Private Function Saldic(ByVal oMenu As CLE__MENU, ByVal frm As FRMCGBILC, ByVal strTipo As String, ByVal strCampo As String, ByVal n As Integer) As Decimal
        Return CDec(oMenu.Execute("SELECT sa_saldo FROM tsaldic WHERE instid = @i AND sa_tipo = @t AND " & strCampo & " = @n", "@i", frm.lIITSaldic, "@t", strTipo, "@n", n))
    End Function

    ''' <summary>
    ''' Ticks or unticks check boxes named by their property, read late-bound through CallByName. A
    ''' name that is not an NTSCheckBox property makes the call or the cast throw.
    ''' </summary>
    Private Sub Stampe(ByVal frm As Object, ByVal bCheck As Boolean, ByVal ParamArray aNomi() As String)
        For Each s As String In aNomi
            CType(CallByName(frm, s, CallType.Get), NTSCheckBox).Checked = bCheck
        Next
    End Sub

    ''' <summary>
    ''' These are the seven print-type boxes. The full video print test expects exactly seven report
    ''' files with all of them ticked.
    ''' </summary>
    Private ReadOnly aTutte() As String = {"ckStSezCont", "ckStBilancio", "ckStCliFor", "ckStSemplif", "ckStRaccordo", "ckStIrap1", "ckStIrap2"}
#End Region

    <Fact>
    Public Sub StampaVideo_DittaDemo_SetteReportConLeFormuleDelPeriodo()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            ' Ticks all seven print types, with all registration types and closings excluded, so
            ' every report is produced for the current company only.
            Stampe(frm, True, aTutte)
            frm.optRgTutte.Checked = True
            frm.ckNoChius.Checked = True
            Dim d As Dictionary(Of String, String) = Stampa(oMenu, Sub() frm.tlbStampaVideo.PerformClick())
            ' Keys are compared after removing the company suffix and sorting, so the order in
            ' which the reports were written does not matter.
            Assert.Equal({"BSCGBIL1", "BSCGBIL4", "BSCGBIL5", "BSCGBIL6", "BSCGBIL7", "BSCGBIL8", "BSCGBILD"}, d.Keys.Select(Function(k) k.Replace("_DEMO", "")).OrderBy(Function(k) k))
            For Each s As String In d.Values
                Assert.Contains("Destinazione: 0", s)
                Assert.Contains("DATAINI = '01/01/2026'", s)
                Assert.Contains("DATAFIN = '31/12/2026'", s)
                Assert.Contains("ESCOMP = '2026'", s)
            Next
            ' Both reports that carry the civil result show the same 400, which matches the result
            ' of type "E" without closings in the processing test.
            Assert.Contains("UTILECIV = 400.00", d("BSCGBIL6_DEMO"))
            Assert.Contains("UTILECIV = 400.00", d("BSCGBIL7_DEMO"))
            ' The selection formula is tied to this form's processing instance id, so rows left by
            ' another processing are not printed.
            Assert.Contains("{TSALDIC.codditt} = 'DEMO' And {TSALDIC.instid} = " & frm.lIITSaldic & " And Not ({TSALDIC.SA_TIPO} In ['G', 'X']) And Not({TSALDIC.SA_TIPO} In ['C', 'F'])", d("BSCGBIL1_DEMO"))
            Assert.Contains("{TBILANC.codditt} = 'DEMO' And {TBILANC.instid} = " & frm.lIITBilanc, d("BSCGBIL4_DEMO"))
            Assert.Contains("Ordinamento:" & Environment.NewLine & "0: {TSALDIC.SA_CONTO} (1)", d("BSCGBILD_DEMO"))
            ' one preview window per report; the work tables are emptied after the print
            Assert.Equal(7, Application.OpenForms.Cast(Of Form).Count(Function(f) f.Text.StartsWith("Bilancio contabile") OrElse f.Text.StartsWith("Dettaglio") OrElse f.Text.StartsWith("Raccordo") OrElse f.Text.StartsWith("Prospetto IRAP")))
            Assert.Equal(0L, CLng(oMenu.Execute("SELECT count(*) FROM tsaldic WHERE instid = @i", "@i", frm.lIITSaldic)))
            ' A successful video print leaves no message behind.
            Assert.Empty(Messaggi(oMenu))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Elabora_ScriveISaldiDelGiornaleInTsaldic()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Dim strDatIni As String = "", dUtile As Decimal
        Try
            ' Exercise offset 0 refers to the current exercise. The returned year and the start
            ' date filled into the empty strDatIni come from it.
            Assert.Equal(2026, Elabora(frm, 0, "E", True, strDatIni, dUtile))
            Assert.Equal("01/01/2026", strDatIni)
            Assert.Equal(400D, dUtile)
            ' "S" rows are keyed by account, "M" rows by mastro code and "C" rows by
            ' customer/supplier account, which is why the key column changes from call to call.
            Assert.Equal(6400D, Saldic(oMenu, frm, "S", "sa_conto", 10200001))
            Assert.Equal(7800D, Saldic(oMenu, frm, "M", "sa_codmast", 102))
            Assert.Equal(2100D, Saldic(oMenu, frm, "C", "sa_conto", 10300002))
            ' sezioni contrapposte: debit-natured accounts left, credit-natured right, shown positive
            Assert.Equal(6400D, CDec(oMenu.Execute("SELECT bi_saldo1 FROM tbilanc WHERE instid = @i AND bi_conto1 = 10200001", "@i", frm.lIITBilanc)))
            Assert.Equal(10000D, CDec(oMenu.Execute("SELECT bi_saldo2 FROM tbilanc WHERE instid = @i AND bi_conto2 = 20100001", "@i", frm.lIITBilanc)))
            ' "Mastri e classi": the account rows go, the subtotals stay
            frm.oCleBilc.CancellaSottoconti(frm.lIITSaldic)
            Assert.Equal(0L, CLng(oMenu.Execute("SELECT count(*) FROM tsaldic WHERE instid = @i AND sa_tipo NOT IN ('M', 'X', 'G')", "@i", frm.lIITSaldic)))
            ' The mastro subtotal keeps the same 7800 after its accounts are removed.
            Assert.Equal(7800D, Saldic(oMenu, frm, "M", "sa_codmast", 102))
            ' "Solo sottoconti": no subtotal rows at all
            Elabora(frm, 0, "E", True, strDatIni, dUtile, True)
            Assert.Equal(0L, CLng(oMenu.Execute("SELECT count(*) FROM tsaldic WHERE instid = @i AND sa_tipo IN ('M', 'X', 'G')", "@i", frm.lIITSaldic)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Elabora_TipoRegistrazioniChiusureEdEsercizioCambianoIlRisultato()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Dim strDatIni As String = "", dUtile As Decimal
        Try
            ' Each call reprocesses the same instance, so dUtile reflects only the latest
            ' arguments. "N" gives 600 and "S" gives -200, which add up to the 400 of "E".
            Elabora(frm, 0, "N", True, strDatIni, dUtile)
            Assert.Equal(600D, dUtile)
            Elabora(frm, 0, "S", True, strDatIni, dUtile)
            Assert.Equal(-200D, dUtile)
            ' With closings included, the result drops to zero and the mastro 301 subtotal is zero
            ' too.
            Elabora(frm, 0, "E", False, strDatIni, dUtile)
            Assert.Equal(0D, dUtile)
            Assert.Equal(0D, Saldic(oMenu, frm, "M", "sa_codmast", 301))
            ' the period from 01/07: consulting 600 + accrual 300 against other revenue 100
            strDatIni = "01/07/2026"
            Elabora(frm, 0, "E", True, strDatIni, dUtile)
            Assert.Equal(-800D, dUtile)
            ' Cleared again so that the next call fills in the start of the exercise it processes.
            strDatIni = ""
            ' Offset -1 selects the exercise one before the current one, and the returned year and
            ' start date follow it.
            Assert.Equal(2025, Elabora(frm, -1, "N", True, strDatIni, dUtile))
            Assert.Equal("01/01/2025", strDatIni)
            Assert.Equal(2000D, dUtile)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Stampa_LayoutDelBilancioEConfrontoConLeDateDellEsercizioPrecedente()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            Stampe(frm, True, "ckStBilancio")
            frm.ckConfronta.Checked = True
            ' Calls the print routine directly with argument 0, not through a toolbar button.
            Dim d As Dictionary(Of String, String) = Stampa(oMenu, Sub() frm.Stampa(0))
            Assert.Contains("PERIODOPREC = 'S'", d("BSCGBIL1_DEMO"))
            Assert.Contains("PERIODOCONFRONTO = ' Confrontato con il periodo dal 01/01/2025 al 31/12/2025'", d("BSCGBIL1_DEMO"))
            ' the last month layout has its own report and clears the comparison
            frm.ckUltimoMese.Checked = True
            d = Stampa(oMenu, Sub() frm.Stampa(0))
            ' Only the last-month report file is produced for this selection.
            Assert.Equal({"BSCGBIL3_DEMO"}, d.Keys)
            Assert.Contains("PERIODOPREC = 'N'", d("BSCGBIL3_DEMO"))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Stampa_DueDitteScelteConLoZoom_StampanteChiestaSoloPerLaPrima()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Dim nRichieste As Integer = 0
        ' The print and zoom clicks block on modal dialogs. A 100 ms timer keeps firing inside
        ' their message loops and answers each dialog.
        Dim tm As New Timer With {.Interval = 100}
        ' answers the modal dialogs: ticks DEMO and DEMO2 in the companies' zoom, confirms the printer
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    Dim z As NTSZOOM = TryCast(f, NTSZOOM)
                                    If z IsNot Nothing Then
                                        For Each r As DataGridViewRow In z.grZoom.Rows
                                            ' Rows for any other company stay unticked.
                                            If Not {"DEMO", "DEMO2"}.Contains(r.Cells("codice").Value.ToString()) Then Continue For
                                            z.grZoom.CurrentCell = r.Cells("scelta")
                                            r.Cells("scelta").Value = True
                                        Next
                                        ' Confirms the zoom even when no row matched, so the modal
                                        ' loop always ends.
                                        z.cmdOk.PerformClick()
                                    ElseIf f.Text = "Imposta stampante" AndAlso f.Visible Then
                                        ' Counts every visible printer dialog answered while the
                                        ' timer runs, across both the selection and the print.
                                        nRichieste += 1
                                        CType(f.AcceptButton, Button).PerformClick()
                                    End If
                                Next
                            End Sub
        Try
            Stampe(frm, True, "ckStBilancio", "ckStRaccordo")
            frm.optRgTutte.Checked = True
            frm.ckNoChius.Checked = True
            frm.optSelDitta.Checked = True
            tm.Start()
            frm.cmdSeleziona.PerformClick()
            ' The zoom choice is stored as a comma-separated list of company codes.
            Assert.Equal("DEMO,DEMO2", frm.strDitteDaElab)
            Dim d As Dictionary(Of String, String) = Stampa(oMenu, Sub() frm.tlbStampa.PerformClick())
            Assert.Equal({"BSCGBIL1_DEMO", "BSCGBIL1_DEMO2", "BSCGBIL6_DEMO", "BSCGBIL6_DEMO2"}, d.Keys.OrderBy(Function(k) k))
            Assert.Equal(2, nRichieste)
            ' The second company's report records a different destination value from the first.
            Assert.Contains("Destinazione: 1", d("BSCGBIL1_DEMO2"))
            Assert.Contains("UTILECIV = 400.00", d("BSCGBIL6_DEMO"))
            Assert.Contains("UTILECIV = -500.00", d("BSCGBIL6_DEMO2"))
            Assert.Contains("{TSALDIC.codditt} = 'DEMO2'", d("BSCGBIL6_DEMO2"))
            ' A multi-company print ends with a single completion message and no other messages.
            Assert.Equal({"Elaborazione completata"}, Messaggi(oMenu))
            ' Both printer flags are checked together: printer selection must be on and reuse of
            ' the last printer off.
            Assert.True(oMenu.ReportSetprinter And Not oMenu.ReportUseLastPrinter)
        Finally
            ' Stopped before closing so that the handler cannot act on dialogs opened by later
            ' tests.
            tm.Stop()
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Stampa_ControlliRifiutanoLeScelteIncomplete()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        ' Each rejection is expected to produce no report files and exactly one message. Clearing
        ' first makes that message the only one.
        Dim Rifiuta = Sub(strAtteso As String)
                          Messaggi(oMenu).Clear()
                          Assert.Empty(Stampa(oMenu, Sub() frm.Stampa(0)))
                          Assert.Contains(strAtteso, Assert.Single(Messaggi(oMenu)))
                      End Sub
        Try
            ' Each step fixes the previous rejection and sets up the next one, so the checks must
            ' run in this order.
            Stampe(frm, False, aTutte)
            Rifiuta("Selezionare almeno un tipo di stampa")
            Stampe(frm, True, "ckStBilancio")
            frm.optSelDitta.Checked = True
            frm.strDitteDaElab = ""
            Rifiuta("Selezionare le ditte da elaborare")
            frm.optDittaCorrente.Checked = True
            frm.optEsAltro.Checked = True
            Rifiuta("occorre impostare il numero dell'esercizio")
            frm.optEsCorr.Checked = True
            frm.ckConsolidato.Checked = True
            frm.optRiepNo.Checked = True
            Rifiuta("obbligatorio riepilogare clienti e fornitori")
            frm.optRiepSi.Checked = True
            Stampe(frm, True, "ckStCliFor")
            Rifiuta("non è possibile stampare il dettaglio clienti/fornitori")
            frm.ckConsolidato.Checked = False
            frm.ckMensilizzato.Checked = True
            frm.ckRatei.Checked = True
            Rifiuta("Esegui il calcolo anche alla data di inizio elaborazione")
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Stampa_EsercizioInesistente_NessunReportEIlLogVieneOfferto()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            Stampe(frm, True, "ckStBilancio")
            frm.optEsAltro.Checked = True
            frm.edEsAltro.Text = "1999"
            ' Preset answer for the question asked by the application, here accepting to open the
            ' log.
            CType(oMenu.App, TestApp).Risposta = DialogResult.Yes
            Assert.Empty(Stampa(oMenu, Sub() frm.Stampa(0)))
            Assert.Contains("Esistono dei messaggi nel file di log", Assert.Single(Messaggi(oMenu)))
            ' Accepting opens exactly one child program, which receives the log file path as its
            ' parameter.
            Dim np As Programs.ChildProgram = Application.OpenForms.OfType(Of Programs.ChildProgram).Single()
            Assert.Equal(frm.oCleBilc.LogFileName, np.Parameters)
            Assert.Contains("esercizio 1999 inesistente", File.ReadAllText(np.Parameters))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FRMCGBILC_F_StampaVideo_TreReport()
        Dim frm As FRMCGBILC_F = Apri(Of FRMCGBILC_F)(oMenu, "DEMO")
        Try
            ' With no print type ticked, this form variant rejects the print before writing any
            ' file.
            Assert.Empty(Stampa(oMenu, Sub() frm.Stampa(0)))
            Assert.Equal({"Selezionare almeno un tipo di stampa"}, Messaggi(oMenu))
            Stampe(frm, True, "ckStSezCont", "ckStBilancio", "ckStCliFor")
            frm.ckAncheIntegrative.Checked = True
            frm.ckNoChius.Checked = True
            Dim d As Dictionary(Of String, String) = Stampa(oMenu, Sub() frm.tlbStampaVideo.PerformClick())
            Assert.Equal({"BSCGBIL1_DEMO", "BSCGBIL4_DEMO", "BSCGBILD_DEMO"}, d.Keys.OrderBy(Function(k) k))
            Assert.All(d.Values, Sub(s) Assert.Contains("ESCOMP = '2026'", s))
            ' The customer/supplier detail formula excludes rows with a zero balance.
            Assert.Contains("{TSALDIC.SA_TIPO} In ['C', 'F'] And {TSALDIC.SA_SALDO} <> 0", d("BSCGBILD_DEMO"))
            ' The earlier rejection message is still in the list, so only the last entry is
            ' checked.
            Assert.Equal("Elaborazione completata", Messaggi(oMenu).Last())
        Finally
            frm.Close()
        End Try
    End Sub
End Class

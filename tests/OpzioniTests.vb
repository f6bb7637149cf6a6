Imports System.IO

''' <summary>Elabora with the arguments FRMCGBILC.Stampa passes for the form's company (Stampa's Finally empties the work tables).</summary>
Public Module ElaboraDaMaschera
    ''' <summary>
    ''' Returns the result of oCleBilc.Elabora, which the tests always assert is True. The rows it
    ''' fills are then read through frm.lIITSaldic, frm.lIITTvarirap and the tables it writes.
    ''' </summary>
    Public Function ElaboraComeStampa(ByVal frm As FRMCGBILC) As Boolean
        Dim strDatIni As String = frm.edDatIni.Text, strDatFin As String = frm.edDatFin.Text, c1 As String = frm.edConfDtIni.Text, c2 As String = frm.edConfDtFin.Text
        Dim nEs As Integer, dUtile As Decimal
        With frm
            ' True when a section print or a balance print is ticked and either combo has the
            ' value "1".
            Dim bSolo As Boolean = (.ckStSezCont.Checked Or .ckStBilancio.Checked) AndAlso (.cbStSezCont.SelectedValue.ToString = "1" Or .cbStBilancio.SelectedValue.ToString = "1")
            ' The radio buttons are mapped to codes. The exercise is "0" for current, "-1" for
            ' previous, or edEsAltro. The entry type is N, S or E. The summary option is 0 to 3.
            ' The comparison exercise is "-1" or edConfAltro.
            Return .oCleBilc.Elabora(.DittaCorrente, .ckConsolidato.Checked, NTSCInt(IIf(.optEsCorr.Checked, "0", IIf(.optEsPrec.Checked, "-1", .edEsAltro.Text))),
                strDatIni, strDatFin, IIf(.optRgNorm.Checked, "N", IIf(.optRgInt.Checked, "S", "E")), IIf(.optRiepSi.Checked, 0, IIf(.optRiepNo.Checked, 1, IIf(.optRiepCli.Checked, 2, 3))),
                .ckConfronta.Checked, .ckPercIncidenza.Checked, .ckUltimoMese.Checked, .ckEsponiSaldoIni.Checked, IIf(.optConfPrec.Checked, "-1", .edConfAltro.Text), c1, c2,
                .ckRatei.Checked, .ckRateiDatIni.Checked, .ckAmmortamenti.Checked, .optFiscali.Checked, .cbTipoAmm.SelectedValue.ToString, .edAmmPercAbb.Text,
                .ckAmmAncheVenduti.Checked, .ckAmmPlusMinus.Checked, .ckAmmConsProvv.Checked, .ckAmmValRes.Checked, .ckStanziamenti.Checked,
                .ckRiapriRB.Checked, .optRBCliente.Checked, NTSCInt(.edRBMastro.Text), .ckVisProgram.Checked, .ckArrotonda.Checked,
                NTSCInt(.edContrSp.Text), NTSCInt(.edContrCe.Text), NTSCInt(.edContrCo.Text), NTSCInt(.edContrCr.Text),
                .ckConsPeriodoPrec.Checked, .ckSaldiZero.Checked, .ckSaldiZeroAnno.Checked, .ckConsPdc.Checked, .ckNoChius.Checked, .edDtChiu.Text,
                .ckMemBil.Checked, NTSCInt(.edCodBil.Text), .edDesBil.Text, .ckStIrap1.Checked, nEs, dUtile, .lIITBilanc, .lIITSaldic, .lIITTvarirap,
                bSolo, .ckStSezCont.Checked, NTSCInt(.cbStSezCont.SelectedValue), .ckUsaPrincomp.Checked, .ckConfrontaElabPrel.Checked)
        End With
    End Function

    ' a column of the run's account rows (not the subtotals): account -> value, zeros left out
    Public Function Colonna(ByVal frm As FRMCGBILC, ByVal strCampo As String, Optional ByVal strFiltro As String = "") As Dictionary(Of Integer, Decimal)
        ' Because zero values are left out, a missing key means a zero value for that account.
        ' strFiltro is appended to the WHERE clause as it is, so it must begin with " AND".
        Dim d As New Dictionary(Of Integer, Decimal)
        For Each r As DataRow In frm.oMenu.Query("SELECT sa_conto, " & strCampo & " FROM tsaldic WHERE instid = @i AND sa_tipo IN ('S', 'C', 'F')" & strFiltro & " ORDER BY sa_conto", "@i", frm.lIITSaldic).Rows
            If CDec(r(1)) <> 0 Then d(CInt(r(0))) = CDec(r(1))
        Next
        Return d
    End Function

    ' the DEMO rows of a table, taken away for a test and put back after it
    Public Function TogliRigheDemo(ByVal oMenu As CLE__MENU, ByVal strTab As String) As DataTable
        ' The rows are read before the delete, so the returned table holds the company's rows
        ' exactly as they were.
        Dim dt As DataTable = oMenu.Query("SELECT * FROM " & strTab & " WHERE codditt = 'DEMO'")
        oMenu.Execute("DELETE FROM " & strTab & " WHERE codditt = 'DEMO'")
        Return dt
    End Function

    Public Sub RimettiRigheDemo(ByVal oMenu As CLE__MENU, ByVal strTab As String, ByVal dt As DataTable)
        ' Deletes first, so rows that a test added do not remain next to the restored ones.
        oMenu.Execute("DELETE FROM " & strTab & " WHERE codditt = 'DEMO'")
        For Each r As DataRow In dt.Rows
            Dim p As New List(Of Object)
            For i As Integer = 0 To dt.Columns.Count - 1
                ' Builds the parameters as name/value pairs, for example "@p0", value, "@p1",
                ' value.
                p.Add("@p" & i)
                p.Add(r(i))
            Next
            ' The even positions hold the names, so VALUES lists @p0 to @pn in column order. This
            ' relies on the table's column order being unchanged since the SELECT *.
            oMenu.Execute("INSERT INTO " & strTab & " VALUES (" & String.Join(", ", p.Where(Function(o, i) i Mod 2 = 0)) & ")", p.ToArray())
        Next
    End Sub
End Module

''' <summary>The balance options of tabs 1 and 3 of FRMCGBILC on the demo journal (DEMO, closing entries left out).</summary>
Public Class OpzioniTests
    Inherits ProvaRipristinata

    ''' <summary>
    ''' The field initializer runs when each test instance is built, so every test starts without
    ''' DEMO rows in princomp.
    ''' </summary>
    Private ReadOnly dttPrincomp As DataTable = TogliRigheDemo(oMenu, "princomp")
    Private ReadOnly frm As FRMCGBILC

    ' the balance print alone, on the normal entries without the closing ones
    Public Sub New()
        frm = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        frm.ckStBilancio.Checked = True
        frm.ckNoChius.Checked = True
    End Sub

    ''' <summary>
    ''' Removes the journal entries with number 900 and above added by the rounding test and the
    ''' balance stored under code 77, then restores princomp.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        oMenu.Execute("DELETE FROM prinot WHERE codditt = 'DEMO' AND pn_numreg >= 900")
        oMenu.Execute("DELETE FROM membild WHERE mb_codbil = 77; DELETE FROM membil WHERE mb_codbil = 77")
        RimettiRigheDemo(oMenu, "princomp", dttPrincomp)
    End Sub

    Private Function Stampa() As String
        ' The folder is listed before printing, so the new print is the single file that was not
        ' there before.
        Dim lPrima As String() = Directory.GetFiles(oMenu.App.PrintDir)
        frm.Stampa(0)
        Return File.ReadAllText(Directory.GetFiles(oMenu.App.PrintDir).Except(lPrima).Single())
    End Function

    <Fact>
    Public Sub Confronto_LaColonnaEIlSaldoDellAltroPeriodo()
        frm.optEsAltro.Checked = True
        frm.edEsAltro.Text = "2025"
        frm.edDatIni.Text = "01/03/2025"
        frm.edDatFin.Text = "30/06/2025"
        ' The first run computes the 2025 period on its own; its balances become the expected
        ' comparison column.
        Assert.True(ElaboraComeStampa(frm))
        Dim dAltro As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        frm.optEsCorr.Checked = True
        frm.edDatIni.Text = ""
        frm.edDatFin.Text = ""
        frm.ckConfronta.Checked = True
        frm.optConfAltro.Checked = True
        frm.edConfAltro.Text = "2025"
        frm.edConfDtIni.Text = "01/03/2025"
        frm.edConfDtFin.Text = "30/06/2025"
        Assert.True(ElaboraComeStampa(frm))
        ' The comparison column of the current run must equal the balances computed for 2025
        ' directly, account by account.
        Assert.Equal(dAltro.OrderBy(Function(k) k.Key), Colonna(frm, "sa_saldoconf").OrderBy(Function(k) k.Key))
        Assert.Equal(6, dAltro.Count)
        Assert.Contains("PERIODOCONFRONTO = ' Confrontato con il periodo dal 01/03/2025 al 30/06/2025'", Stampa())
    End Sub

    <Fact>
    Public Sub PercentualiDiIncidenza_OgniSezioneFaCento()
        frm.ckPercIncidenza.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        Dim dt As DataTable = oMenu.Query("SELECT sa_sezbil, sa_segnogruppo, sum(sa_perc) FROM tsaldic WHERE instid = @i AND sa_tipo IN ('S', 'C', 'F') GROUP BY 1, 2", "@i", frm.lIITSaldic)
        Assert.Equal(6, dt.Rows.Count)
        For Each r As DataRow In dt.Rows
            ' Each of the six section/sign groups must sum to 100, allowing ±0.02 for rounding of
            ' the percentages.
            Assert.InRange(CDec(r(2)), 99.98D, 100.02D)
        Next
        ' The three percentages 42.86, 21.43 and 35.71 add up to exactly 100.00.
        Assert.Equal({42.86D, 21.43D, 35.71D}, Colonna(frm, "sa_perc", " AND sa_sezbil = 2 AND sa_segnogruppo = '+'").OrderBy(Function(k) k.Key).Select(Function(k) k.Value))
        Assert.Contains("PERCENTUALEINCIDENZA = 'S'", Stampa())
    End Sub

    <Fact>
    Public Sub Arrotondamento_LaDifferenzaVaAllaContropartita()
        ' Two entries move 10.40 from the bank and 0.40 from the cash to account 30200003, leaving
        ' decimals to round.
        oMenu.Execute("INSERT INTO prinot (codditt, pn_numreg, pn_riga, pn_escomp, pn_datreg, pn_conto, pn_dare, pn_avere) VALUES " &
                      "('DEMO', 900, 1, 2026, '2026-06-01', 30200003, 10.40, 0), ('DEMO', 900, 2, 2026, '2026-06-01', 10200001, 0, 10.40), " &
                      "('DEMO', 901, 1, 2026, '2026-06-02', 30200003, 0.40, 0), ('DEMO', 901, 2, 2026, '2026-06-02', 10200002, 0, 0.40)")
        frm.ckArrotonda.Checked = True
        frm.edContrSp.Text = "20100001"
        frm.edContrCe.Text = "40100002"
        Assert.True(ElaboraComeStampa(frm))
        Dim d As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        ' Every account balance comes out as a whole number.
        Assert.All(d.Values, Sub(v) Assert.Equal(Math.Round(v), v))
        ' bank 6389.60 and cash 399.60 round up by 0.80 in all: the SP section keeps its rounded total (589) with -1 on the offset account
        Assert.Equal({6390D, 400D, -10001D, 11D, -400D}, {d(10200001), d(10200002), d(20100001), d(30200003), d(40100002)})
        ' The two account ranges balance each other, at 589 and -589.
        Assert.Equal(589D, d.Where(Function(k) k.Key < 30000000).Sum(Function(k) k.Value))
        Assert.Equal(-589D, d.Where(Function(k) k.Key >= 30000000 AndAlso k.Key < 50000000).Sum(Function(k) k.Value))
    End Sub

    <Fact>
    Public Sub BilancioMemorizzato_ConfrontoConLeElaborazioniPreliminariDelPeriodo()
        frm.optRgTutte.Checked = True
        frm.optEsPrec.Checked = True
        frm.ckMemBil.Checked = True
        frm.edCodBil.Text = "77"
        frm.edDesBil.Text = "CONSUNTIVO 2025"
        Assert.True(ElaboraComeStampa(frm))
        ' The stored header keeps the description typed in edDesBil.
        Assert.Equal("CONSUNTIVO 2025", oMenu.Execute("SELECT mb_desbil FROM membil WHERE codditt = 'DEMO' AND mb_codbil = 77"))
        Dim dStored As Dictionary(Of Integer, Decimal) = oMenu.Query("SELECT mb_conto, mb_saldo FROM membild WHERE mb_codbil = 77").Rows.Cast(Of DataRow).ToDictionary(Function(r) CInt(r(0)), Function(r) CDec(r(1)))
        ' Every stored row equals a row of the run, and Colonna drops zeros, so no stored balance
        ' can be zero.
        Assert.Equal(Colonna(frm, "sa_saldo").OrderBy(Function(k) k.Key), dStored.OrderBy(Function(k) k.Key))
        ' the accruals program runs for the comparison period too, at its end date; the column is read from the journal
        frm.ckMemBil.Checked = False
        frm.optEsCorr.Checked = True
        frm.ckRatei.Checked = True
        frm.ckConfronta.Checked = True
        frm.ckConfrontaElabPrel.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        Dim op As String = frm.oCleBilc.strOpNomeElab
        ' The accruals program is launched once at the end of each exercise, 2025 and 2026, with
        ' the run's operation name.
        Assert.Equal({"BSCGGRAT DEMO 31/12/2025;" & op, "BSCGGRAT DEMO 31/12/2026;" & op},
                     Application.OpenForms.OfType(Of Programs.ChildProgram).Select(Function(c) c.Program & " " & c.Company & " " & c.Parameters).OrderBy(Function(c) c))
        ' The comparison column equals the balance stored under code 77.
        Assert.Equal(dStored.OrderBy(Function(k) k.Key), Colonna(frm, "sa_saldoconf").OrderBy(Function(k) k.Key))
    End Sub

    <Fact>
    Public Sub BilancioDiGruppo_ComprendeIlGiornaleDelleConsociate()
        frm.ckConsolidato.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        Dim d As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        ' With ckConsolidato the balances include the journals of the associated companies.
        Assert.Equal({1600D, 12400D, -2500D}, {d(30100001), d(10200001), d(20100002)})
        Assert.Contains("BILGRUPPO = '**BILANCIO DI GRUPPO**'", Stampa())
    End Sub

    <Fact>
    Public Sub Princomp_RicreatoDalGiornaleDaIStessiCostiERicavi()
        Assert.True(ElaboraComeStampa(frm))
        Dim dGiornale As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        frm.ckUsaPrincomp.Checked = True
        frm.tlbRicreaPrincomp.PerformClick()
        ' Without a Yes answer, the rebuild does nothing, and princomp stays empty as the
        ' initializer left it.
        Assert.Equal(0L, CLng(oMenu.Execute("SELECT count(*) FROM princomp WHERE codditt = 'DEMO'")))
        Assert.True(ElaboraComeStampa(frm))
        ' With ckUsaPrincomp and princomp empty, no section 2 row has a balance.
        Assert.Empty(Colonna(frm, "sa_saldo", " AND sa_sezbil = 2"))
        CType(oMenu.App, TestApp).Risposta = DialogResult.Yes
        frm.tlbRicreaPrincomp.PerformClick()
        Assert.Equal("Elaborazione completata", Messaggi(oMenu).Last())
        Assert.True(ElaboraComeStampa(frm))
        ' After the rebuild, every balance matches the run computed from the journal.
        Assert.Equal(dGiornale.OrderBy(Function(k) k.Key), Colonna(frm, "sa_saldo").OrderBy(Function(k) k.Key))
    End Sub

    <Fact>
    Public Sub SaldoInizialeEUltimoMese_NelleColonneDelBilancio()
        frm.edDatIni.Text = "01/03/2026"
        frm.edDatFin.Text = "30/04/2026"
        frm.ckEsponiSaldoIni.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        ' The opening balance is the bank's balance before March: 6500, the same as the monthly
        ' grid shows at the end of February.
        Assert.Equal(6500D, Colonna(frm, "sa_saldin")(10200001))
        frm.ckUltimoMese.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        ' The last-month column holds the April movement only; an account with no April movement
        ' has no key.
        Assert.Equal({2000D, -2000D}, {Colonna(frm, "sa_ultmese")(10200001), Colonna(frm, "sa_ultmese")(10300001)})
        Assert.False(Colonna(frm, "sa_ultmese").ContainsKey(30200002))
    End Sub

    <Fact>
    Public Sub ProspettoIrapERaccordo_RigheDelContoEconomico()
        frm.ckStIrap1.Checked = True
        Assert.True(ElaboraComeStampa(frm))
        Dim dt As DataTable = oMenu.Query("SELECT tv_irap, tv_conto, tv_saldo FROM ttvarirap WHERE instid = @i ORDER BY tv_riga", "@i", frm.lIITTvarirap)
        ' There is one IRAP row for each section 2 account with a balance.
        Assert.Equal(Colonna(frm, "sa_saldo", " AND sa_sezbil = 2").Count, dt.Rows.Count)
        Assert.Equal({"N:30200001:600.00", "N:40100002:-400.00", "S:30100001:1200.00", "S:30200002:1000.00", "S:40100001:-3000.00"},
                     dt.Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & CDec(r(2)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)))
        Assert.Equal({30200001}, Colonna(frm, "sa_indiidd").Keys)
    End Sub
End Class

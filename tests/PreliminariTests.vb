Imports System.IO

''' <summary>Tab Ripartizioni of FRMCGBILC on DEMO: the grid of preliminary operations, the programs a run calls, the preliminary movements print.</summary>
Public Class PreliminariTests
    Inherits ProvaRipristinata

    ''' <summary>
    ''' The initializer runs for each test instance, so every test starts with no saved DEMO rows in
    ''' the grid.
    ''' </summary>
    Private ReadOnly dttPrelim As DataTable = TogliRigheDemo(oMenu, "prelim")
    Private frm As FRMCGBILC

    ' the saved rows, the entries the runs generated, the options stored and the print files go back as they were
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        RimettiRigheDemo(oMenu, "prelim", dttPrelim)
        ' Deletes the journal entries whose operation name starts with "BIL.", the entries the
        ' runs created.
        oMenu.Execute("DELETE FROM prinot WHERE codditt = 'DEMO' AND pn_opnome LIKE 'BIL.%'")
    End Sub

    Private Function Maschera() As FRMCGBILC
        frm = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        frm.optRgTutte.Checked = True
        frm.ckNoChius.Checked = True
        ' Switching to the tab and pumping messages lets the grid load before a test types into
        ' it.
        frm.tsBilc.SelectedTabPage = frm.tabDue
        Application.DoEvents()
        Return frm
    End Function

    ' types a row into the empty grid (or over its last row), the last cell left in edit; bEsci: then leaves the grid (the row is checked and saved)
    Private Sub Digita(ByVal nDare As Integer, ByVal nAvere As Integer, ByVal dImporto As Decimal, Optional ByVal bEsci As Boolean = True)
        ' The target row is the last row, which in an empty grid is the new row. Each cell is put
        ' into edit mode and its editing control's text is set, so the value goes through the
        ' grid's own editing path.
        Dim g As DataGridView = frm.grPrel.Griglia
        g.Focus()
        Application.DoEvents()
        Dim aCol() As String = {"pn_contodare", "pn_contoavere", "pn_importo"}, aVal() As Object = {nDare, nAvere, dImporto}
        For i As Integer = 0 To 2
            g.CurrentCell = g(g.Columns(aCol(i)).Index, g.RowCount - 1)
            Application.DoEvents()
            g.BeginEdit(True)
            g.EditingControl.Text = aVal(i).ToString()
        Next
        ' Moving focus to ckStpMovInt makes the grid lose focus, and that is what validates and
        ' saves the row.
        If bEsci Then frm.ckStpMovInt.Focus()
        Application.DoEvents()
    End Sub

    Private Function Salvate() As DataTable
        ' Ordered by pr_riga, so rows come back in the order they were entered.
        Return oMenu.Query("SELECT pr_contodare, pr_contoavere, pr_importo FROM prelim WHERE codditt = 'DEMO' ORDER BY pr_riga")
    End Function

    <Fact>
    Public Sub Griglia_RigaSalvataRestaAllaRiaperturaEMuoveIDueConti()
        Maschera()
        ' The first run has no preliminary rows and gives the balances to compare against.
        Assert.True(ElaboraComeStampa(frm))
        Dim dPrima As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        Digita(10200002, 40100002, 250.5D)
        ' The account descriptions are filled in from the codes as soon as the row is typed.
        Assert.Equal({"CASSA", "ALTRI RICAVI"}, {frm.dsPrel.Tables("PRINOT").Rows(0)("xx_contodare"), frm.dsPrel.Tables("PRINOT").Rows(0)("xx_contoavere")})
        ' Closing and reopening the form shows that the row was saved to the table, not only to
        ' the dataset.
        frm.Close()
        Maschera()
        Dim r As DataRow = Assert.Single(frm.dsPrel.Tables("PRINOT").Rows.Cast(Of DataRow))
        Assert.Equal("10200002 CASSA 40100002 ALTRI RICAVI 250,50", String.Join(" ", r.ItemArray.Take(5)))
        Assert.True(ElaboraComeStampa(frm))
        Dim d As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        ' The debit account rises and the credit account falls by the same 250,50.
        Assert.Equal({dPrima(10200002) + 250.5D, dPrima(40100002) - 250.5D}, {d(10200002), d(40100002)})
        Assert.Equal(dPrima.Where(Function(k) k.Key <> 10200002 AndAlso k.Key <> 40100002), d.Where(Function(k) k.Key <> 10200002 AndAlso k.Key <> 40100002))
    End Sub

    <Fact>
    Public Sub Griglia_GiuDopoUnaRigaLaSalvaEAggiungeLaSuccessiva()
        Maschera()
        Dim g As DataGridView = frm.grPrel.Griglia
        Digita(10200002, 40100002, 10D, False)
        ' Enter, then Down on the last row
        g.EndEdit()
        ' OnKeyDown is protected, so it is called through reflection to send Down. EndEdit first
        ' commits the amount cell.
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New KeyEventArgs(Keys.Down)})
        Application.DoEvents()
        ' Down on the last row saves that row and adds a new empty one, giving two rows.
        Assert.Equal(2, g.RowCount)
        Digita(10200001, 20100001, 20D)
        Assert.Empty(Messaggi(oMenu))
        Assert.Equal({"10200002 40100002 10,00", "10200001 20100001 20,00"}, Salvate().Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub Griglia_SvuotataNonRegistraLeRigheSalvate()
        ' A row saved directly in prelim, moving 77 from account 40100002 to account 10200002.
        oMenu.Execute("INSERT INTO prelim VALUES ('DEMO', 1, 10200002, 40100002, 77, '')")
        Maschera()
        Assert.True(ElaboraComeStampa(frm))
        Dim dPrima As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        ' Selezione multipla, then Corrente: the grid is emptied
        frm.optSelDitta.Checked = True
        frm.optDittaCorrente.Checked = True
        ' Switching to multiple selection and back to the current company empties the grid.
        Assert.Equal(0, frm.dsPrel.Tables("PRINOT").Rows.Count)
        Assert.True(ElaboraComeStampa(frm))
        Dim d As Dictionary(Of Integer, Decimal) = Colonna(frm, "sa_saldo")
        ' The saved row is not applied once the grid is empty, so the first run's 77 is reversed
        ' on both accounts.
        Assert.Equal({dPrima(10200002) - 77D, dPrima(40100002) + 77D}, {d(10200002), d(40100002)})
        ' No journal entry is written under this run's operation name.
        Assert.Equal(0L, CLng(oMenu.Execute("SELECT count(*) FROM prinot WHERE codditt = 'DEMO' AND pn_opnome = @o", "@o", frm.oCleBilc.strOpNomeElab)))
    End Sub

    <Fact>
    Public Sub Griglia_ContoInesistenteOImportoZeroRifiutati_CancellaRigaSalva()
        Maschera()
        ' An unknown debit account is refused: nothing is saved, and one message is queued.
        Digita(99999999, 40100002, 10D)
        Assert.Equal(0, Salvate().Rows.Count)
        ' A zero amount is also refused with its own message.
        Digita(10200002, 40100002, 0D)
        Assert.Equal(0, Salvate().Rows.Count)
        Assert.Equal({"Operazioni preliminari: conto dare 99999999 inesistente", "Operazioni preliminari: importo a zero"}, Messaggi(oMenu))
        Digita(10200002, 40100002, 10D)
        Assert.Equal(1, Salvate().Rows.Count)
        frm.grPrel.Griglia.Focus()
        ' The delete button acts on the focused grid and removes the row from the dataset and the
        ' table.
        frm.tlbCancRow.PerformClick()
        Assert.Equal(0, frm.dsPrel.Tables("PRINOT").Rows.Count)
        Assert.Equal(0, Salvate().Rows.Count)
    End Sub

    <Fact>
    Public Sub Ripartizioni_OgniOpzioneApreIlSuoProgrammaConIParametri()
        Maschera()
        frm.ckStBilancio.Checked = True
        frm.ckRatei.Checked = True
        frm.ckRateiDatIni.Checked = True
        frm.ckAmmortamenti.Checked = True
        frm.optFiscali.Checked = True
        ' The accruals program runs twice, at the start date and the end date, because
        ' ckRateiDatIni is ticked.
        frm.cbTipoAmm.SelectedValue = 2
        frm.edAmmPercAbb.Text = "50"
        frm.ckAmmAncheVenduti.Checked = True
        frm.ckStanziamenti.Checked = True
        frm.edDatIni.Text = "01/02/2026"
        frm.edDatFin.Text = "30/06/2026"
        frm.tlbStampaVideo.PerformClick()
        Dim op As String = frm.oCleBilc.strOpNomeElab
        ' The list is sorted, so the test does not depend on the order the programs are launched.
        ' The depreciation program's parameters follow the end date and the settings typed here.
        Assert.Equal({"BSCECALC DEMO 30/06/2026;" & op & ";F;2;50;S;N;S;N", "BSCGGRAT DEMO 01/02/2026;" & op, "BSCGGRAT DEMO 30/06/2026;" & op, "BSVEPNSX DEMO 30/06/2026;" & op},
                     Application.OpenForms.OfType(Of Programs.ChildProgram).Select(Function(c) c.Program & " " & c.Company & " " & c.Parameters).OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub MovimentiPreliminari_LaStampaSelezionaSoloLeRegistrazioniDellElaborazione()
        Maschera()
        frm.ckStBilancio.Checked = True
        frm.ckRiapriRB.Checked = True
        frm.ckStpMovInt.Checked = True
        ' printed straight from the cell being typed: the row is saved before the run
        Digita(10200002, 40100002, 250.5D, False)
        frm.tlbStampaVideo.PerformClick()
        Dim op As String = frm.oCleBilc.strOpNomeElab
        Dim strFile As String = Directory.GetFiles(oMenu.App.PrintDir, "BSCGSTPN_DEMO_*").Except(aFile).Single()
        ' The print selects only supplementary entries with this run's operation name, dated at
        ' the end of the exercise.
        Assert.Contains("{prinot.codditt} = 'DEMO' And {prinot.pn_integr} = 'S' And {prinot.pn_opnome} = '" & op & "' And {prinot.pn_datreg} = Date(2026,12,31)", File.ReadAllText(strFile))
        Dim dt As DataTable = oMenu.Query("SELECT pn_conto, pn_dare - pn_avere FROM prinot WHERE codditt = 'DEMO' AND pn_integr = 'S' AND pn_opnome = @o AND pn_datreg = '2026-12-31' ORDER BY pn_numreg, pn_riga", "@o", op)
        ' the grid's row, then the receipt n. 1 (presented, not yet due) reopened on the customer against the receipts' account
        Assert.Equal({"10200002:250,50", "40100002:-250,50", "10300002:1000,00", "10200003:-1000,00"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & CDec(r(1)).ToString("0.00")))
    End Sub
End Class

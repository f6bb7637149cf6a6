Imports System.IO

''' <summary>Stampa griglia, griglia unica, mensilizzato and Esporta su file on the demo company (2026, all entries, closing left out).</summary>
Public Class GrigliaTests
    Inherits ProvaRipristinata

    ''' <summary>
    ''' Opens the balance form on DEMO with closing entries left out, all entry types and the
    ''' balance print ticked. bNoModal sets tlbNoModal: with True the grid stays open beside the
    ''' form, so a test can find it in Application.OpenForms right after the click. With False the
    ''' grid is modal, so the click blocks and the test must use QuandoAperta.
    ''' </summary>
    Private Function Maschera(ByVal bNoModal As Boolean) As FRMCGBILC
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        frm.ckNoChius.Checked = True
        frm.optRgTutte.Checked = True
        frm.ckStBilancio.Checked = True
        frm.tlbNoModal.Checked = bNoModal
        Return frm
    End Function

    ' A modal grid: azione runs on it as soon as it is open, then it is closed.
    Private Shared Sub QuandoAperta(ByVal azione As Action(Of FRMCGBIGR))
        ' A Windows Forms timer ticks through the UI message loop, which keeps running inside a
        ' modal dialog, so this handler runs while the click that opened the grid has not yet
        ' returned. QuandoAperta must therefore be called before that click.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim g As FRMCGBIGR = Application.OpenForms.OfType(Of FRMCGBIGR)().FirstOrDefault()
                                 ' The grid is not open yet, so the timer keeps polling every 100
                                 ' ms.
                                 If g Is Nothing Then Return
                                 ' The timer is stopped before azione runs, so a later tick cannot
                                 ' run azione a second time while the grid is still open.
                                 tmr.Stop()
                                 Try
                                     azione(g)
                                 Finally
                                     ' Closing the grid ends its modal loop, so the blocked click
                                     ' returns even when azione throws.
                                     g.Close()
                                 End Try
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Counts the work rows in tsaldic stored under one run id. The tests use it to check whether a
    ''' run's rows still exist after a grid or form has closed.
    ''' </summary>
    Private Function Righe(ByVal lInstId As Integer) As Integer
        Return CInt(oMenu.Execute("SELECT count(*) FROM tsaldic WHERE instid = @i", "@i", lInstId))
    End Function

    ''' <summary>
    ''' Scans the grid rows in display order and returns the first row whose SA_DESCR matches
    ''' exactly, or -1. Tests rely on -1 to show that a row is not displayed, such as a customer
    ''' hidden inside its summary row.
    ''' </summary>
    Private Shared Function Riga(ByVal g As FRMCGBIGR, ByVal strDescr As String) As Integer
        For i As Integer = 0 To g.grvBigr.RowCount - 1
            If CStr(g.grvBigr.GetRowCellValue(i, g.SA_DESCR)) = strDescr Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Writes Decimal cells with "0.00" in the current culture, so 6400 becomes "6400,00" as the
    ''' asserts expect. Other cell values go through CStr, and all values are joined with ";" in the
    ''' order the columns are given.
    ''' </summary>
    Private Shared Function Celle(ByVal g As FRMCGBIGR, ByVal strDescr As String, ByVal ParamArray aCol() As NTSGridColumn) As String
        Dim i As Integer = Riga(g, strDescr)
        Return String.Join(";", aCol.Select(Function(c) If(TypeOf g.grvBigr.GetRowCellValue(i, c) Is Decimal, CDec(g.grvBigr.GetRowCellValue(i, c)).ToString("0.00"), CStr(g.grvBigr.GetRowCellValue(i, c)))))
    End Function

    ' Apri on the row of strDescr (in the month column nMese, when given): the parameters the ledger stand-in receives.
    Private Shared Function Partitario(ByVal g As FRMCGBIGR, ByVal strDescr As String, Optional ByVal nMese As Integer = 0) As String
        Dim dgv As DataGridView = g.grBigr.Griglia
        ' The column is SA_DESCR when nMese is 0; otherwise it is the month column, for example
        ' nMese 2 selects "sasaldo2". The row index comes from Riga, which reads grvBigr, so it
        ' assumes the DataGridView rows are in the same order.
        dgv.CurrentCell = dgv(If(nMese = 0, dgv.Columns("SA_DESCR").Index, dgv.Columns("sasaldo" & nMese).Index), Riga(g, strDescr))
        g.tlbApri.PerformClick()
        ' The program launched by tlbApri is taken as the last ChildProgram open. It is closed at
        ' once, and its program, company and parameters are returned as one string.
        Dim child As Programs.ChildProgram = Application.OpenForms.OfType(Of Programs.ChildProgram)().Last()
        child.Close()
        Return child.Program & " " & child.Company & " " & child.Parameters
    End Function

    <Fact>
    Public Sub Griglia_SezioniInOrdineConIlTotaleEISaldiDareAvere_NonModaleLiberaGliIdAllaChiusura()
        Dim frm As FRMCGBILC = Maschera(True)
        Try
            ' The run id is kept before the grid opens, so the test can check later that the grid
            ' still owns these rows.
            Dim lId As Integer = frm.lIITSaldic
            frm.tlbStampaGriglia.PerformClick()
            Dim g As FRMCGBIGR = Application.OpenForms.OfType(Of FRMCGBIGR)().Single()
            Dim aSez As New List(Of String)
            ' Seven clicks over six sections: the seventh Successivo on the last section changes
            ' nothing, so the last two entries match.
            For i As Integer = 0 To 6
                aSez.Add(g.lbSezione.Text & " " & g.lbSaldo.Text)
                g.tlbSuccessivo.PerformClick()
            Next
            Assert.Equal({"STATO PATRIMONIALE - ATTIVITA' TOTALE --> 13.900,00", "STATO PATRIMONIALE - PASSIVITA' TOTALE --> 13.500,00",
                          "CONTO ECONOMICO - COMPONENTI NEGATIVI TOTALE --> 3.100,00", "CONTO ECONOMICO - COMPONENTI POSITIVI TOTALE --> 3.500,00",
                          "CONTI D'ORDINE - ATTIVI TOTALE --> 300,00", "CONTI D'ORDINE - PASSIVI TOTALE --> 300,00",
                          "CONTI D'ORDINE - PASSIVI TOTALE --> 300,00"}, aSez)
            ' Precedente from the last section goes back one, to the active memorandum accounts.
            g.tlbPrecedente.PerformClick()
            Assert.Equal("CONTI D'ORDINE - ATTIVI", g.lbSezione.Text)
            g.tlbPrimo.PerformClick()
            ' On the account row, the balance of 6400 is debit 6400 minus credit 0.
            Assert.Equal("01.12.102.00001;10200001;6400,00;6400,00;0,00", Celle(g, "BANCA C/C", g.xxCodice, g.SA_CONTO, g.SA_SALDO, g.SATOTDARE, g.SATOTAVERE))
            ' The summary row has SA_CONTO 0 and a balance of 7800, which includes the bank's
            ' 6400.
            Assert.Equal("01.12.102;0;7800,00", Celle(g, "DISPONIBILITA' LIQUIDE", g.xxCodice, g.SA_CONTO, g.SA_SALDO))
            Assert.Equal("2100,00", Celle(g, "CREDITI VERSO CLIENTI", g.SA_SALDO))
            ' With the default summary option, customer accounts are folded into their summary row
            ' and do not appear on their own.
            Assert.Equal(-1, Riga(g, "BIANCHI SRL"))
            g.tlbSuccessivo.PerformClick()
            ' The balance is debit minus credit, so a credit of 10000 shows as -10000.
            Assert.Equal("-10000,00;0,00;10000,00", Celle(g, "CAPITALE SOCIALE", g.SA_SALDO, g.SATOTDARE, g.SATOTAVERE))
            ' the grid keeps the run's ids, the form has taken new ones
            Assert.NotEqual(lId, frm.lIITSaldic)
            ' While the grid is open, its rows are kept under the old id; closing the grid deletes
            ' them.
            Assert.True(Righe(lId) > 0)
            g.Close()
            Assert.Equal(0, Righe(lId))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Griglia_RiepilogaNo_IMastriClientiEFornitoriNelTotale()
        Dim frm As FRMCGBILC = Maschera(True)
        Try
            ' optRiepNo lists the customer under its summary row. The section totals match those
            ' of the first test, so listing the customer does not change them.
            frm.optRiepNo.Checked = True
            frm.tlbStampaGriglia.PerformClick()
            Dim g As FRMCGBIGR = Application.OpenForms.OfType(Of FRMCGBIGR)().Single()
            Assert.Equal("2100,00;2100,00", Celle(g, "CREDITI VERSO CLIENTI", g.SA_SALDO) & ";" & Celle(g, "BIANCHI SRL", g.SA_SALDO))
            Assert.Equal("TOTALE --> 13.900,00", g.lbSaldo.Text)
            g.tlbSuccessivo.PerformClick()
            Assert.Equal("TOTALE --> 13.500,00", g.lbSaldo.Text)
            g.Close()
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Apri_ApreIlPartitarioDelContoERifiutaIlMastro_StampaVideoDellaSezione()
        ' Uses FRMCGBILC_F with supplementary entries included, so the ledger parameters can be
        ' checked on this form too.
        Dim frm As FRMCGBILC_F = Apri(Of FRMCGBILC_F)(oMenu, "DEMO")
        Dim strConto As String = "", strMastro As String = ""
        Try
            frm.ckNoChius.Checked = True
            frm.ckAncheIntegrative.Checked = True
            frm.ckStBilancio.Checked = True
            QuandoAperta(Sub(g)
                             strConto = Partitario(g, "BANCA C/C")
                             ' Clears the messages here, so strMastro holds only the refusal
                             ' caused by opening the summary row.
                             Messaggi(oMenu).Clear()
                             g.grBigr.Griglia.CurrentCell = g.grBigr.Griglia(0, Riga(g, "DISPONIBILITA' LIQUIDE"))
                             g.tlbApri.PerformClick()
                             strMastro = String.Join("|", Messaggi(oMenu))
                             ' tlbStampaVideo prints the current section only. The preview window
                             ' opened by the print is found by its title and closed.
                             g.tlbStampaVideo.PerformClick()
                             Application.OpenForms.OfType(Of Form)().Last(Function(f) f.Text.StartsWith("STATO PATRIMONIALE")).Close()
                         End Sub)
            frm.tlbStampaGriglia.PerformClick()
            ' The account appears zero-padded to nine digits, and the period covers the whole
            ' year.
            Assert.Equal("BSCGPART DEMO A;2026;" & Space(30) & ";01/01/2026;31/12/2026;010200001;010200001;0;", strConto)
            Assert.Equal("La visualizzazione dei movimenti è possibile solo su righe di tipo clienti, fornitori o sottoconti", strMastro)
            ' The print file is the single file in the folders that matches GRIGLIA_DEMO_ and is
            ' not already listed in aFile.
            Dim strStampa As String = File.ReadAllText(FileCartelle().Except(aFile).Single(Function(f) Path.GetFileName(f).StartsWith("GRIGLIA_DEMO_")))
            Assert.Contains("Titolo: STATO PATRIMONIALE - ATTIVITA'", strStampa)
            Assert.Contains("Ditta: DEMO", strStampa)
            Assert.Matches("01\.12\.102\.00001 +BANCA C/C +6\.400,00 +0,00", strStampa)
            ' Only the current section is printed, so the liabilities title never appears.
            Assert.DoesNotContain("PASSIVITA'", strStampa)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GrigliaUnica_Modale_TutteLeRigheInOrdineDiCodice()
        Dim frm As FRMCGBILC = Maschera(False)
        Dim aCodici As New List(Of String), bTop As Boolean = True
        Try
            ' With this detail value the form shows every level in one grid.
            frm.cbStBilancio.SelectedValue = 4
            QuandoAperta(Sub(g)
                             ' Records whether the top panel or the print button is shown; the
                             ' single grid is expected to show neither.
                             bTop = g.pnTop.Visible Or g.tlbStampaVideo.Visible
                             For i As Integer = 0 To g.grvBigr.RowCount - 1
                                 aCodici.Add(CStr(g.grvBigr.GetRowCellValue(i, g.xxCodice)))
                             Next
                         End Sub)
            ' Blocks until the action above has read the rows and closed the grid.
            frm.tlbStampaGrigliaUnica.PerformClick()
            Assert.False(bTop)
            ' The codes run in hierarchical order, from the section "01" down to its accounts, and
            ' end on the last account.
            Assert.Equal(35, aCodici.Count)
            Assert.Equal({"01", "01.11", "01.11.101", "01.11.101.00001", "01.12"}, aCodici.Take(5))
            Assert.Equal("06.601.00001", aCodici.Last())
            ' modal: the form empties its work rows once the grid is closed
            Assert.Equal(0, Righe(frm.lIITSaldic))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Mensilizzato_UnaColonnaPerMese_ApriSulMese()
        Dim frm As FRMCGBILC = Maschera(True)
        Try
            frm.ckMensilizzato.Checked = True
            frm.ckSaldoMensile.Checked = True
            frm.edDatIni.Text = "01/01/2026"
            ' A period from January to April produces exactly four month columns, sasaldo1 to
            ' sasaldo4.
            frm.edDatFin.Text = "30/04/2026"
            frm.tlbStampaGriglia.PerformClick()
            Dim g As FRMCGBIGR = Application.OpenForms.OfType(Of FRMCGBIGR)().Single()
            Try
                Dim aMesi() As NTSGridColumn = {g.sasaldo1, g.sasaldo2, g.sasaldo3, g.sasaldo4}
                Assert.Equal("Gen/2026 Feb/2026 Mar/2026 Apr/2026", String.Join(" ", g.grvBigr.Columns.Where(Function(c) c.Visible AndAlso c.FieldName.StartsWith("sasaldo")).Select(Function(c) c.Caption)))
                ' The debit/credit totals and the section balance label are hidden in monthly
                ' mode.
                Assert.False(g.SATOTDARE.Visible Or g.lbSaldo.Visible)
                ' balance sheet: balance at each month's end; income statement: the month's own movement
                Assert.Equal("6500,00;6500,00;5500,00;7500,00", Celle(g, "BANCA C/C", aMesi))
                ' For a balance-sheet account, month 2 opens the ledger from the start of the year
                ' to the end of February.
                Assert.Equal("BSCGPART DEMO A;2026;" & Space(30) & ";01/01/2026;28/02/2026;010200001;010200001;0;", Partitario(g, "BANCA C/C", 2))
                ' Two clicks move from the assets section to the costs section, the third section.
                g.tlbSuccessivo.PerformClick()
                g.tlbSuccessivo.PerformClick()
                Assert.Equal("0,00;1200,00;0,00;0,00", Celle(g, "ACQUISTO MERCI", aMesi))
                Assert.Equal("0,00;0,00;1000,00;0,00", Celle(g, "SERVIZI", aMesi))
                ' For an income-statement account, month 3 opens the ledger on March alone.
                Assert.Equal("BSCGPART DEMO A;2026;" & Space(30) & ";01/03/2026;31/03/2026;030200002;030200002;0;", Partitario(g, "AFFITTI PASSIVI", 3))
            Finally
                ' The grid is closed before the form in every case.
                g.Close()
            End Try
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EsportaSuFile_SoloSottocontiRigheDeiSaldi_InEntrambeLeMaschere()
        ' The export file name is built from the company and the period, and the file is written
        ' to the AscDir folder.
        Dim strFile As String = Path.Combine(oMenu.App.AscDir, "bscgbilc_DEMO_dal_01_01_2026_al_31_12_2026.txt")
        Dim frm As FRMCGBILC = Maschera(False)
        Try
            ' With the default detail, the export is refused and only a message is shown.
            frm.tlbEsportFile.PerformClick()
            Assert.Equal("Questa funzione può essere utilizzata solo con stampa bilancio con dettaglio 'Sottoconti'", Messaggi(oMenu).Last())
            ' Value 1 is the detail that the export accepts.
            frm.cbStBilancio.SelectedValue = 1
            frm.ckSaldiZero.Checked = True    ' with "only those moved in the exercise" (checked by default)
            frm.tlbEsportFile.PerformClick()
            Assert.Equal("File " & strFile & " creato regolarmente", Messaggi(oMenu).Last())
            Dim aRighe() As String = File.ReadAllLines(strFile)
            Assert.Equal(19, aRighe.Length)
            ' Each line has the row type letter, the account in nine digits, the description
            ' padded to 50 characters and two 16-character amounts. The bank's 6400,00 goes in the
            ' first amount and the supplier's 2000,00 in the second.
            Assert.Contains("S010200001" & "BANCA C/C".PadRight(50) & "0000000006400,000000000000000,00", aRighe)
            ' ROSSI SPA has a zero balance and is still written because ckSaldiZero is ticked.
            Assert.Contains("C010300001" & "ROSSI SPA".PadRight(50) & "0000000000000,000000000000000,00", aRighe)
            Assert.Contains("F020200002" & "NERI SPA".PadRight(50) & "0000000000000,000000000002000,00", aRighe)
            ' the monthly options do not change the file: it keeps the whole period
            frm.ckMensilizzato.Checked = True
            frm.cbMensilizzato.SelectedValue = 1
            frm.tlbEsportFile.PerformClick()
            Assert.Contains("S010200001" & "BANCA C/C".PadRight(50) & "0000000006400,000000000000000,00", File.ReadAllLines(strFile))
        Finally
            frm.Close()
        End Try
        ' FRMCGBILC_F: the same file, without the accounts with a zero balance
        Dim frmF As FRMCGBILC_F = Apri(Of FRMCGBILC_F)(oMenu, "DEMO")
        Try
            frmF.ckNoChius.Checked = True
            frmF.ckAncheIntegrative.Checked = True
            frmF.ckStBilancio.Checked = True
            frmF.cbStBilancio.SelectedValue = 1
            frmF.optRiepNo.Checked = True
            frmF.tlbEsportFile.PerformClick()
            Dim aRighe() As String = File.ReadAllLines(strFile)
            Assert.Equal(15, aRighe.Length)
            Assert.Equal("S010100001" & "MACCHINARI".PadRight(50) & "0000000004000,000000000000000,00", aRighe(0))
            Assert.DoesNotContain(aRighe, Function(s) s.Contains("ROSSI SPA"))
        Finally
            frmF.Close()
        End Try
    End Sub
End Class

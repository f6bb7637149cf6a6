''' <summary>
''' Drives the toolbar commands and field checks of the two balance-sheet forms, each on a freshly
''' created menu. The checks cover the mastro zoom, company change, company data, printer setup,
''' help and exit, counterpart validation, mutually exclusive options and remembered options.
''' Toolbar clicks that open a modal dialog block the test, so QuandoAperta must be armed before the
''' click. Its timer finds the dialog by caption and runs the given action, which for zooms is
''' Scegli: pick a code and confirm.
''' </summary>
Public Class ToolbarTests
    ' Runs azione on the dialog whose caption is strTitolo as soon as it is open (it is modal).
    Private Shared Sub QuandoAperta(ByVal strTitolo As String, ByVal azione As Action(Of Form))
        ' The timer keeps polling from inside the modal dialog's message loop, which is why the
        ' arming comes before the blocking click.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim f As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(x) x.Text = strTitolo)
                                 If f Is Nothing Then Return
                                 ' Stopped before the action runs, so a tick raised during the
                                 ' action's own message processing cannot run it a second time.
                                 tmr.Stop()
                                 azione(f)
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Sub Scegli(ByVal f As Form, ByVal strCodice As String)
        Dim frmZoom As NTSZOOM = CType(f, NTSZOOM)
        For Each r As DataGridViewRow In frmZoom.grZoom.Rows
            ' The loop has no early exit, so the last row with the code becomes current. If no row
            ' matches, the row that was already current is confirmed.
            If r.Cells("codice").Value.ToString() = strCodice Then frmZoom.grZoom.CurrentCell = r.Cells("codice")
        Next
        frmZoom.cmdOk.PerformClick()
    End Sub

    <Fact>
    Public Sub Zoom_RiportaIlMastroSceltoNelCampo()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(NuovoMenu(), "DEMO")
        Try
            frm.optRgTutte.Checked = True
            frm.ckRiapriRB.Checked = True
            frm.optRBMastro.Checked = True
            frm.tsBilc.SelectedTabPage = frm.tabDue
            ' The focus change is processed before the zoom click. The zoom that then opens is the
            ' mastro zoom, which the helper waits for.
            frm.edRBMastro.Focus()
            Application.DoEvents()
            QuandoAperta("ZOOMTABMAST", Sub(z) Scegli(z, "103"))
            frm.tlbZoom.PerformClick()
            Assert.Equal("103", frm.edRBMastro.Text)
            ' The description label is filled by the field's Leave handler, called directly here
            ' because focus never leaves the field in the test.
            frm.edRBMastro_Leave(frm.edRBMastro, Nothing)
            Assert.Equal("CREDITI VERSO CLIENTI", frm.lbRBMastro.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CambioDitta_LeggeLaNuovaDittaESvuotaLeOperazioniPreliminari()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(NuovoMenu(), "DEMO")
        Try
            ' Adds a preliminary-operations row, so the clearing done by the company change can be
            ' observed.
            frm.dsPrel.Tables("PRINOT").Rows.Add(10200001, "", 20100001, "", 5, "")
            QuandoAperta("ZOOMTABAZI", Sub(z) Scegli(z, "DEMO2"))
            frm.tlbCambioDitta.PerformClick()
            Assert.Equal("DEMO2", frm.DittaCorrente)
            Assert.Contains("[DEMO2", frm.Text)
            Assert.Equal(0, frm.dsPrel.Tables("PRINOT").Rows.Count)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DatiDitta_ApreIlProgrammaDellaDitta()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(NuovoMenu(), "DEMO")
        Try
            frm.tlbDatiDitta.PerformClick()
            Dim child As Programs.ChildProgram = Application.OpenForms.OfType(Of Programs.ChildProgram)().Last()
            Assert.Equal("FRMCGDSDI", child.Program)
            Assert.Equal("DEMO", child.Company)
            child.Close()
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImpostaStampante_LaStampaSuccessivaUsaLaStampanteScelta()
        Dim oMenu As CLE__MENU = NuovoMenu()
        Dim frm As FRMCGBILC_F = Apri(Of FRMCGBILC_F)(oMenu, "DEMO")
        ' The printer name is shared print-engine state, so it is saved here and restored in
        ' Finally for the tests that follow.
        Dim strVecchia As String = PrintEngine.PrintJob.PrinterName
        Try
            QuandoAperta("Imposta stampante", Sub(d)
                                      Dim cb As ComboBox = d.Controls.OfType(Of ComboBox)().First()
                                      cb.Text = "Stampante di prova"
                                      d.AcceptButton.PerformClick()
                                  End Sub)
            frm.tlbImpostaStampante.PerformClick()
            ' The returned two-dimensional array holds the report handle at (0, 1), which is
            ' passed on to run the print.
            Dim aRep As Object = oMenu.ReportPEInit("DEMO", frm, "BSCGBILC", "Reports1", " ", 0, 2, "PROVA.RPT", False, "Prova", False)
            oMenu.ReportPEVai(CInt(CType(aRep, Array).GetValue(0, 1)))
            ' Takes the newest matching file, since files from earlier runs may share the name
            ' pattern.
            Dim strFile As String = IO.Directory.GetFiles(oMenu.App.PrintDir, "PROVA_DEMO_*.txt").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
            Assert.Contains("Stampante: Stampante di prova", IO.File.ReadAllText(strFile))
            IO.File.Delete(strFile)
        Finally
            PrintEngine.PrintJob.PrinterName = strVecchia
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Guida_MostraLaDescrizioneDelCampoAttivoEdEsciChiude()
        Dim oMenu As CLE__MENU = NuovoMenu()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        frm.edDatIni.Focus()
        Application.DoEvents()
        frm.tlbGuida.PerformClick()
        ' The help text comes from the focused field, which is why the focus is processed before
        ' the click.
        Assert.Contains("Data inizio", Messaggi(oMenu).Last())
        frm.tlbEsci.PerformClick()
        ' After exit the form is no longer visible.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub Contropartita_ValidaMostraLaDescrizioneErrataTornaAZero()
        Dim oMenu As CLE__MENU = NuovoMenu()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            frm.ckArrotonda.Checked = True
            frm.edContrCe.Text = "30200001"
            ' Leave is invoked directly, as in the zoom test, to run the code check and fill the
            ' description.
            frm.edContrCe_Leave(frm.edContrCe, Nothing)
            Assert.Equal("CONSULENZE", frm.lbContrCe.Text)
            frm.edContrSp.Text = "99999999"
            frm.edContrSp_Leave(frm.edContrSp, Nothing)
            ' An unknown code is reset to "0", its description is blanked and a single error
            ' message is raised.
            Assert.Equal("0", frm.edContrSp.Text)
            Assert.Equal("", frm.lbContrSp.Text)
            Assert.Equal("Codice Contropartita Stato patrimoniale non corretta", Messaggi(oMenu).Last())
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RegoleOpzioni_MensilizzatoEConfrontiSiEscludono()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(NuovoMenu(), "DEMO")
        Try
            frm.ckStBilancio.Checked = True
            frm.ckPercIncidenza.Checked = True
            frm.ckConfronta.Checked = True
            ' Ticking the comparison unticks the incidence percentage.
            Assert.False(frm.ckPercIncidenza.Checked)
            Assert.True(frm.optConfPrec.Enabled)
            frm.ckMensilizzato.Checked = True
            ' Turning on the monthly layout unticks and disables the balance print and unticks the
            ' comparison. Turning it off enables the balance print again but does not tick it.
            Assert.False(frm.ckStBilancio.Checked)
            Assert.False(frm.ckStBilancio.Enabled)
            Assert.False(frm.ckConfronta.Checked)
            Assert.True(frm.cbMensilizzato.Enabled)
            frm.ckMensilizzato.Checked = False
            Assert.True(frm.ckStBilancio.Enabled)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpzioniMemorizzate_TornanoAllaRiapertura()
        Dim oMenu As CLE__MENU = NuovoMenu()
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        frm.ckStIrap2.Checked = True
        ' The options are stored on the shared menu, so reopening the form with the same menu
        ' reads them back.
        frm.MemorizzaRecent()
        frm.tlbNoModal.PerformClick()
        frm.Close()
        frm = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            Assert.True(frm.ckStIrap2.Checked)
            Assert.True(frm.tlbNoModal.Checked)
        Finally
            ' Resets and stores the options again, so forms opened later start with them off.
            frm.ckStIrap2.Checked = False
            frm.tlbNoModal.Checked = False
            frm.MemorizzaRecent()
            frm.Close()
        End Try
    End Sub
End Class

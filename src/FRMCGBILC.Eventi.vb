' Sets up, validates and drives a form that generates and prints balance sheets for the current
' company. On load it fills combos, prepares the PRINOT proposals table in dsPrel and binds it to
' grPrel through dcPrel. It then disables most options, restores saved counterpart codes and print
' flags from oMenu settings, and runs the Leave handlers to validate those codes. On first
' activation it reads the company data into dttDitta, which the zoom and the mastro check use
' later. Toolbar handlers route to Stampa, StampaGriglia and oCleBilc. Closing saves the non-modal
' flag and empties the temporary table that LeggiInstidTmpTable read on load.
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Imports SytaVan.CLN__STD
Imports SytaVan.CLN_SQL
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__DATA

Partial Public Class FRMCGBILC
  Inherits FRM__CHIL

#Region "Inizializza Form"

  ''' <summary>
  ''' Combos are filled before InitControls, and the grid is prepared by oCleBilc.InitGrigliaPrel
  ''' before PRINOT is bound. GctlSetRoules runs last, so its automatic rules apply to the state set
  ''' up here. Any exception goes to GestError and the form still opens.
  ''' </summary>
  Public Overridable Sub FRMCGBILC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try

      'Riempie le combo utilizzate nella lookup bar
      CaricaCombo()

      'Inizializza i componenti
      InitControls()

      'Inizializza la griglia delle proposte note
      oCleBilc.InitGrigliaPrel(dsPrel)

      'Collega la griglia al datasource
      dcPrel.DataSource = dsPrel.Tables("PRINOT")
      ' The grid is bound through the dcPrel binding source rather than directly to the table, and
      ' tlbCancRow deletes rows through the same dcPrel.
      grPrel.DataSource = dcPrel

      'Seleziona la prima cartella
      tsBilc.SelectedTabPage = tabUno

      'INIZIALIZZAZIONI PER F5 ====================||

      'Periodo di selezione
      edEsAltro.Enabled = False
      ' GestisciFlagconfronti also runs from ckStBilancio_CheckedChanged, so the comparison flags
      ' follow the balance print choice both at load and when it changes.
      GestisciFlagconfronti()
      cmdSeleziona.Enabled = False

      'Storno riporti ed altre opzioni di generazione
      ckRateiDatIni.Enabled = False
      pnAmm1.Enabled = False
      pnAmm2.Enabled = False

      'Ripartizioni
      tabDue.PageEnabled = False
      ' The Ripartizioni options are unchecked as well as disabled, so the form opens with none of
      ' them set.
      optRBCliente.Enabled = False
      optRBMastro.Enabled = False
      edRBMastro.Enabled = False
      ' "0" stands for no mastro: edRBMastro_Leave skips the lookup for it and just clears the
      ' label.
      edRBMastro.Text = "0"
      lbRBMastro.Text = ""
      ckRatei.Enabled = False
      ckAmmortamenti.Enabled = False
      ckRiapriRB.Enabled = False
      ckStanziamenti.Enabled = False
      ckStpMovInt.Enabled = False
      grPrel.Enabled = False
      ckRatei.Checked = False
      ckAmmortamenti.Checked = False
      ckRiapriRB.Checked = False
      ckStanziamenti.Checked = False
      ckStpMovInt.Checked = False

      'Inizializza le variabili di contropartita
      edContrSp.Enabled = False
      edContrCe.Enabled = False
      edContrCo.Enabled = False
      edContrCr.Enabled = False

      'Flag eventuale data di chiusura personalizzata
      edDataCustom.Enabled = False
      edDataCustom.Text = ""
      ckNoChius.Checked = False
      ckChiusura.Enabled = False

      'Codice e descrizione bilancio
      edDtChiu.Enabled = False
      edDtChiu.Text = ""
      edCodBil.Enabled = False
      edDesBil.Enabled = False
      edCodBil.Text = "0"
      edDesBil.Text = ""

      'Stampa italiano/inglese
      cbStSezCont.Enabled = False
      cbStBilancio.Enabled = False
      cbStCliFor.Enabled = False
      ' "2" is the same value the print-flag handlers restore when their checkbox is turned off.
      cbStSezCont.SelectedValue = "2"
      cbStBilancio.SelectedValue = "2"

      'Stampa analitica
      optRiepSi.Checked = True

      lbStatus.Text = ""

      ' Each counterpart code is read from the BSCGBILC/RECENT settings, passed through NTSCInt
      ' and back to text, then checked by calling its Leave handler directly. For example, a saved
      ' "0" only clears the label, while a code that TestControp rejects shows an error and is
      ' reset to "0".
      edContrSp.Text = NTSCInt(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Patrimoniale", "0", " ", "0")).ToString()
      edContrSp_Leave(edContrSp, Nothing)
      edContrCe.Text = NTSCInt(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Economico", "0", " ", "0")).ToString()
      edContrCe_Leave(edContrSp, Nothing)
      edContrCo.Text = NTSCInt(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Ordine", "0", " ", "0")).ToString()
      edContrCo_Leave(edContrSp, Nothing)
      edContrCr.Text = NTSCInt(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Riepilogativi", "0", " ", "0")).ToString()
      edContrCr_Leave(edContrSp, Nothing)


      ' A stored "0" leaves the box unchecked and any other string checks it. When Checked
      ' changes, CheckedChanged fires, so the handlers below adjust their combos and the print
      ' buttons.
      ckStSezCont.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "0", " ", "0") = "0", False, True)
      ckStBilancio.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "0", " ", "0") = "0", False, True)


      ckStCliFor.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "0", " ", "0") = "0", False, True)
      ckStSemplif.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaSemp", "0", " ", "0") = "0", False, True)
      ckStRaccordo.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaIIRR", "0", " ", "0") = "0", False, True)
      ckStIrap1.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAP", "0", " ", "0") = "0", False, True)
      ckStIrap2.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAPanalitico", "0", " ", "0") = "0", False, True)
      ' The flag is saved at closing as "-1" or "0". CBool("-1") gives True and CBool("0") gives
      ' False.
      tlbNoModal.Checked = CBool(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "ChildNoModal", "0", " ", "0"))

      'Query di selezione dell'azienda corrente
      LeggiInstidTmpTable()


      '-------------------------------------------------------------------||
      'GESTIONI AUTOMATICHE DEI CONTROLLI DELLA MASCHERA =================||
      '-------------------------------------------------------------------||
      GctlSetRoules()

    Catch ex As Exception
      ' Every handler in this form follows this pattern: the exception is passed to GestError
      ' together with the form and the log settings, and the returned message is not used further.
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  ''' <summary>
  ''' Runs once, on the first activation after Load. LeggiDatiDitta(True) fills dttDitta, whose
  ''' first row supplies the plan of accounts for the mastro zoom and for TestMastro.
  ''' </summary>
  Public Overridable Sub FRMCGBILC_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst

    Try
      LeggiDatiDitta(True)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region
#Region "Inizializza Form"
  Public Overridable Sub FRMCGBILC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      'Aggiorna i memorizzati
      oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "ChildNoModal", IIf(tlbNoModal.Checked, "-1", "0").ToString(), " ", "NS.", "...", "...")
      ' Pairs with LeggiInstidTmpTable in Load, so the temporary data is emptied whenever the form
      ' closes.
      SvuotaTmpTable()

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region
#Region "Menu/Tolbar generale"
  Public Overridable Sub tlbZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick
    Dim cleTag As New CLE__PATB
    Dim strMessErr As String

    Try
      ' Only the mastro field gets the custom zoom. Any other focused control uses the standard
      ' zoom.
      If edRBMastro.Focused Then
        'Metodo nuovo per lo zoom
        cleTag.strCodPdc = dttDitta.Rows(0).Item("tb_azcodpcon").ToString()
        SetFastZoom(edRBMastro.Text, cleTag)

        ' NTSZOOM.strIn carries the current text in and the chosen code out. The field is
        ' rewritten only when the code differs, and focus then returns to the field.
        NTSZOOM.strIn = edRBMastro.Text
        NTSZOOM.ZoomStrIn("ZOOMTABMAST", DittaCorrente, cleTag)
        If NTSZOOM.strIn <> edRBMastro.Text Then edRBMastro.Text = NTSZOOM.strIn
        edRBMastro.Focus()

      Else
        NTSCallStandardZoom()
      End If

    Catch ex As Exception
      strMessErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
    ' The help of the active control, as F1 shows it.
    Guida()
  End Sub

  Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
    Close()
  End Sub

  Public Overridable Sub tlbStampa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampa.ItemClick
    Try
      ' The two print buttons differ only in the argument passed to Stampa: 1 here, 0 for the
      ' video button.
      Stampa(1)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub tlbStampaVideo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaVideo.ItemClick
    Try
      Stampa(0)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  'Stampa griglia
  Public Overridable Sub tlbStampaGriglia_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaGriglia.ItemClick
    Try
      StampaGriglia(False)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  '
  'Stampa griglia in modalità unica(tipi riga per colonne in ordinamento crescente)
  '
  Public Overridable Sub tlbStampaGrigliaUnica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaGrigliaUnica.ItemClick
    Try
      ' The single-mode grid print needs the balance print option. Without it, the user gets a
      ' message and nothing is printed.
      If Not ckStBilancio.Checked Then
        oApp.MsgBoxErr(oApp.Tr(Me, 130165341118602854, "Attenzione!" + vbNewLine +
                    "Questa funzione è utilizzabile solo se selezionato 'Stampa bilancio'."))
        Exit Sub
      End If
      StampaGriglia(True)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbEsportFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsportFile.ItemClick
    Try
      ' The file export reuses the single-mode grid print with the second argument set to True.
      ' Unlike the single-mode button, it does not check ckStBilancio first.
      StampaGriglia(True, True)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  Public Overridable Sub tlbRicreaPrincomp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRicreaPrincomp.ItemClick

    Try
      Try
        ' The question defaults to No. Declining exits inside the outer Try, so the Finally block
        ' still restores the cursor.
        If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129240270546581875, "ATTENZIONE: questa funzione provvede ad azzerare, per la ditta corrente, le informazioni relative a" & vbNewLine &
                                              "costi/ricavi divisi per mesi ed a ricalcolare il tutto a partire dall'archivio di prima nota." & vbNewLine &
                                              "Durante l'elaborazione nessuno deve operare sugli archivi di prima nota." & vbNewLine &
                                              "L'elaborazione può durante molto. proseguire?")) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' The wait cursor stays on while oCleBilc.RicreaPrincomp runs. The completion message
        ' appears only if the call returns without an exception.
        oCleBilc.RicreaPrincomp()
        oApp.MsgBoxInfo(oApp.Tr(Me, 129240272348388516, "Elaborazione completata"))
      Catch ex As Exception
        Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
    Finally
      Cursor = Cursors.Default
    End Try
  End Sub

  Public Overridable Sub tlbImpostaStampante_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbImpostaStampante.ItemClick
    oMenu.ReportImposta(Me)
  End Sub

  '
  'Gestione menu specifici
  '

  Public Overridable Sub tlbCambioDitta_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCambioDitta.ItemClick
    Try
      ' After switching company, the PRINOT rows are cleared so the grid no longer shows the
      ' previous company's proposals.
      LeggiDatiDitta(False)
      dsPrel.Tables("PRINOT").Clear()

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub tlbDatiDitta_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDatiDitta.ItemClick
    Try
      oMenu.RunChild("SytaVan", "FRMCGDSDI", "", DittaCorrente, "", "BNCGDSDI", Nothing, "", True, True)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  '
  'Toolbar generale - Cancellazione della riga corrente della griglia delle proposte
  '
  Public Overridable Sub tlbCancRow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancRow.ItemClick

    Try

      'Abilitato?
      If Not grPrel.Enabled Then Exit Sub

      'Toglie la riga
      If Not grvPrel.NTSDeleteRigaCorrente(dcPrel, False, Nothing) Then Exit Sub

      'Aggiorna le proposte della ditta corrente
      oCleBilc.SalvaGriglia(True)

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region
#Region "Controlli campi della maschera"

  'Controllo esistenza della contropartita
  Public Overridable Sub edContrSp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edContrSp.Leave

    Try
      ' The four counterpart handlers share this logic. "0" means no counterpart and skips the
      ' check. Otherwise TestControp gets the code, converted by NTSCInt, along with the label
      ' text. A rejected code shows a message, and the field and label are reset so an invalid
      ' code never stays in the field.
      If edContrSp.Text = "0" Then
        lbContrSp.Text = ""
        Exit Sub
      End If
      If Not oCleBilc.TestControp(NTSCInt(edContrSp.Text), lbContrSp.Text) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127939672181093750, "Codice Contropartita Stato patrimoniale non corretta"))
        edContrSp.Text = "0"
        lbContrSp.Text = ""
        Exit Sub
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edContrCe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edContrCe.Leave

    Try
      ' Same check for the income statement counterpart, with its own message.
      If edContrCe.Text = "0" Then
        lbContrCe.Text = ""
        Exit Sub
      End If
      If Not oCleBilc.TestControp(NTSCInt(edContrCe.Text), lbContrCe.Text) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127939674536250000, "Codice Contropartita Conto economico non corretta"))
        edContrCe.Text = "0"
        lbContrCe.Text = ""
        Exit Sub
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edContrCo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edContrCo.Leave

    Try
      ' Same check for the memorandum accounts counterpart.
      If edContrCo.Text = "0" Then
        lbContrCo.Text = ""
        Exit Sub
      End If
      If Not oCleBilc.TestControp(NTSCInt(edContrCo.Text), lbContrCo.Text) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127939675613906250, "Codice Contropartita Conti d'ordine non corretta"))
        edContrCo.Text = "0"
        lbContrCo.Text = ""
        Exit Sub
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edContrCr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edContrCr.Leave

    Try
      ' Same check for the summary accounts counterpart.
      If edContrCr.Text = "0" Then
        lbContrCr.Text = ""
        Exit Sub
      End If
      If Not oCleBilc.TestControp(NTSCInt(edContrCr.Text), lbContrCr.Text) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127939675961562500, "Codice Contropartita Conti riepilogativi non corretta"))
        edContrCr.Text = "0"
        lbContrCr.Text = ""
        Exit Sub
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region
#Region "Controlli/gestioni dei campi"

  Public Overridable Sub edRBMastro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edRBMastro.Leave

    Try
      ' "0" clears the label without a lookup. Any other code is checked by TestMastro against the
      ' plan of accounts in dttDitta's first row, so the company data must already be loaded.
      If edRBMastro.Text = "0" Then
        lbRBMastro.Text = ""
        Exit Sub
      End If
      If Not oCleBilc.TestMastro(NTSCInt(edRBMastro.Text), lbRBMastro.Text,
                                 dttDitta.Rows(0).Item("tb_azcodpcon").ToString(), "") Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127791222143281250, "Codice Mastro contabile non corretto"))
        edRBMastro.Text = "0"
        lbRBMastro.Text = ""
        Exit Sub
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  '
  'Stampa informativa
  '
  Public Overridable Sub ckStSezCont_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckStSezCont.CheckedChanged

    Try
      ' Checking the box re-enables the language combo and both print buttons through
      ' GctlSetVisEnab. Unchecking it disables the combo and puts it back to "2".
      If ckStSezCont.Checked Then
        GctlSetVisEnab(cbStSezCont, False)
        GctlSetVisEnab(tlbStampa, False)
        GctlSetVisEnab(tlbStampaVideo, False)
      Else
        cbStSezCont.Enabled = False
        cbStSezCont.SelectedValue = "2"
        ' The print buttons are disabled only when all three print flags are off and
        ' ckMensilizzato is checked. For example, with all three flags off and ckMensilizzato
        ' unchecked, the buttons keep their current state.
        If Not ckStSezCont.Checked And Not ckStBilancio.Checked And Not ckStCliFor.Checked And ckMensilizzato.Checked Then
          tlbStampa.Enabled = False
          tlbStampaVideo.Enabled = False
        End If
      End If

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub ckStBilancio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckStBilancio.CheckedChanged

    Try
      ' Mirrors ckStSezCont_CheckedChanged for the balance print combo and applies the same rule
      ' to the print buttons.
      If ckStBilancio.Checked Then
        GctlSetVisEnab(cbStBilancio, False)
        GctlSetVisEnab(tlbStampa, False)
        GctlSetVisEnab(tlbStampaVideo, False)
      Else
        cbStBilancio.Enabled = False
        cbStBilancio.SelectedValue = "2"
        If Not ckStSezCont.Checked And Not ckStBilancio.Checked And Not ckStCliFor.Checked And ckMensilizzato.Checked Then
          tlbStampa.Enabled = False
          tlbStampaVideo.Enabled = False
        End If
      End If
      ' Runs in both branches, so the comparison flags always match the new state of the balance
      ' print option.
      GestisciFlagconfronti()

    Catch ex As Exception
      Dim strMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region

End Class

Option Strict Off
Option Explicit On

Imports SytaVan.CLN__STD
Imports System.Data.SqlClient
Imports System.Type
Imports SytaVan.CLS__CPAZ
Imports SytaVan.CLS_CGCNRIC
Imports SytaVan.CLS_MALTSTDO
Imports SytaVan.CLS__MENUDIN
Imports SytaVan.CLS_LIBERALUC

Partial Public Class FRMCGBILC
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entry point for the grid only: the two-argument overload receives bUnica and hands it on to
    ''' the grid as bUnicaGriglia.
    ''' </summary>
    Public Overridable Sub StampaGriglia(ByVal bUnica As Boolean)
        Try
            ' The second argument is always False here; bUnica passes through unchanged.
            StampaGriglia(bUnica, False)
        Catch ex As Exception
            Dim sError As String
            ' The error is logged and not rethrown, so callers never see the exception.
            sError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs Elabora with the form's options, then shows the balance in FRMCGBIGR or, with bSufile,
    ''' writes it to a fixed-width text file. With ckMensilizzato, one run per month of the period
    ''' (at most 12), each up to that month's end, fills lIITSaldic..lIITSaldic12.
    ''' </summary>
    Public Overridable Sub StampaGriglia(ByVal bUnica As Boolean, ByVal bSufile As Boolean)

        ' nEscomp and dblLast go by reference into every ElaboraGriglia call, the whole-period run
        ' and each monthly run alike. nEscomp is later handed to the grid.
        Dim nEscomp As Integer = 0
        Dim dblLast As Decimal = 0
        Dim bStBilancio As Boolean = False
        Dim strDatIni As String = ""
        Dim strDatFin As String = ""
        Dim strConfDtIni As String = ""
        Dim strConfDtFin As String = ""
        Dim nLivello As Integer
        ' nMesi stays 1 unless the monthly branch runs. In that case the level-5 cleanup loop
        ' touches only aIds(0), which is lIITSaldic, and the grid is told that one instance holds
        ' data.
        Dim nMesi As Integer = 1
        ' Maps month index 0..11 to the twelve instance ids. The values are read from the fields
        ' when the method starts. aIds(0) is lIITSaldic, so the first monthly run reuses the
        ' whole-period instance.
        Dim aIds() As Integer = {lIITSaldic, lIITSaldic2, lIITSaldic3, lIITSaldic4, lIITSaldic5, lIITSaldic6, lIITSaldic7, lIITSaldic8, lIITSaldic9, lIITSaldic10, lIITSaldic11, lIITSaldic12}
        Dim frmGriglia As FRMCGBIGR = Nothing
        Dim dtsDati As New DataSet
        Dim strStringa As String = ""
        Dim strFilename As String = ""

        Try
            ' Forces the focused field to run its checks before its text is read into strDatIni
            ' and the other values below.
            Call ValidaLastControl()
            If Not Me.CheckSelection() Then Return

            ' Once the log is started, every later exit passes through the Finally, which calls
            ' LogStop. The early returns above leave before any log exists.
            If Not oCleBilc.LogStart("BNCGBILC", "Stampa Bilancio") Then Exit Sub

            ' At least one of the balance print and the monthly option must be on, otherwise
            ' nothing is elaborated.
            If Not ckStBilancio.Checked And Not ckMensilizzato.Checked Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127939865126875000, "Questa funzione è utilizzabile solo se è selezionato 'Stampa bilancio'"))
                Exit Sub
            End If

            ' ElaboraGriglia passes edEsAltro's text as the exercise when 'Altro' is chosen. There
            ' "0" already stands for the current exercise and "-1" for the previous one, so an
            ' 'Altro' of 0 is refused.
            If optEsAltro.Checked And edEsAltro.Text = "0" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127940805792031250, "Se è selezionato come esercizio da analizzare 'Altro' occorre impostare il numero dell'esercizio nell'apposita casella"))
                Exit Sub
            End If

            ' The monthly balance takes its level from its own combo.
            nLivello = NTSCInt(IIf(ckMensilizzato.Checked, cbMensilizzato.SelectedValue, cbStBilancio.SelectedValue))
            ' bStBilancio turns True only when one of the three print options is on and either the
            ' section combo is "1" or the level is 1. For example, ckStBilancio at level 3 with
            ' section "2" leaves it False.
            If ckStSezCont.Checked Or ckStBilancio.Checked Or ckMensilizzato.Checked Then
                If cbStSezCont.SelectedValue.ToString = "1" Or nLivello = 1 Then bStBilancio = True
            End If

            ' The file export is accepted only at level 1 and with optRiepNo selected. Any other
            ' choice exits here, before the log is filled by an elaboration.
            If bSufile Then
                If nLivello <> 1 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129333469250332031, "Questa funzione può essere utilizzata solo con stampa bilancio con dettaglio 'Sottoconti'"))
                    Exit Sub
                End If
                If optRiepNo.Checked = False Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129333468543701172, "Questa funzione può essere utilizzata solo se non si raggruppano clienti e fornitori"))
                    Exit Sub
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            MemorizzaRecent()

            lbStatus.Text = oApp.Tr(Me, 128293058243578651, "Elaborazione ditta |" & DittaCorrente & "| in corso ...")
            lbStatus.Refresh()

            strDatIni = edDatIni.Text
            strDatFin = edDatFin.Text
            strConfDtIni = edConfDtIni.Text
            strConfDtFin = edConfDtFin.Text
            ' The whole-period run is the only one with bPrima True, so ratei, ammortamenti,
            ' stanziamenti and the stored balance are applied once. The dates go by reference, so
            ' the monthly loop and the file name use them as they stand after this call.
            If Not ElaboraGriglia(True, lIITSaldic, strDatIni, strDatFin, strConfDtIni, strConfDtFin, nEscomp, dblLast, bStBilancio) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Monthly: one run per month of the period (at most 12), each from the period start to
            ' that month's end, the first one in place of the whole period. The file keeps the whole period.
            If ckMensilizzato.Checked And Not bSufile Then
                ' Example: a period from the 1st of January to the 30th of June gives DateDiff 5,
                ' so nMesi is 6. DateDiff counts month boundaries, so a period crossing one
                ' boundary by a single day still gives 2 months. Longer periods are cut at 12.
                nMesi = Math.Min(12, CInt(DateDiff(DateInterval.Month, NTSCDate(strDatIni), NTSCDate(strDatFin))) + 1)
                For nMese As Integer = 0 To nMesi - 1
                    Dim strIni As String = strDatIni
                    ' strFine is FineMese of the period start moved nMese months on. The next line
                    ' clamps it to strDatFin, so the last month never runs past the period end.
                    Dim strFine As String = FineMese(DateAdd(DateInterval.Month, nMese, NTSCDate(strDatIni)).ToString("dd/MM/yyyy"))
                    If NTSCDate(strFine) > NTSCDate(strDatFin) Then strFine = strDatFin
                    ' Each month writes into its own instance id. bPrima False keeps the one-time
                    ' adjustments out of these runs.
                    If Not ElaboraGriglia(False, aIds(nMese), strIni, strFine, strConfDtIni, strConfDtFin, nEscomp, dblLast, bStBilancio) Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If

            ' At level 5 the sottoconti are removed from every instance that was filled, so the
            ' grid, opened as type 3 (see nTipoStampa), shows the higher levels only.
            If nLivello = 5 Then
                For nMese As Integer = 0 To nMesi - 1
                    oCleBilc.CancellaSottoconti(aIds(nMese))
                Next
            End If

            ' The log is stopped before its file may be opened in notepad below. Catch and Finally
            ' call LogStop again.
            oCleBilc.LogStop()
            If oCleBilc.LogError Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130198236556177592, "Esistono dei messaggi nel file di log della Stampa Bilancio. Visualizzare il file?")) = Windows.Forms.DialogResult.Yes Then
                    NTSProcessStart("notepad", oCleBilc.LogFileName)
                End If
            End If

            If bSufile Then
                ' The file always reads lIITSaldic, the whole-period instance, because the monthly
                ' branch is skipped when bSufile is set.
                If Not oCleBilc.ApriStampaGriglia(DittaCorrente, lIITSaldic, nLivello, ckSaldiZero.Checked, enFileDati.ALL, dtsDati) Then
                    Exit Sub
                End If
                ' Rows are written in sa_conto order as fixed-width lines: 1 type character,
                ' 9-digit account, 50-character description, then dare and avere as 16 characters
                ' each (92 characters plus CRLF). For example, account 1234 becomes "000001234"
                ' and -5.5 becomes "-000000000005.50". An empty xx_tipo becomes a space.
                For Each row As DataRow In dtsDati.Tables("TSALDIC").Select("", "sa_conto")
                    strStringa = strStringa & NTSCStr(row("xx_tipo")).PadRight(1).Substring(0, 1) _
                                            & NTSCInt(row("sa_conto")).ToString("000000000") _
                                            & NTSCStr(row("sa_descr")).PadRight(50).Substring(0, 50) _
                                            & NTSCDec(row("satotdare")).ToString("0000000000000.00;-000000000000.00") _
                                            & NTSCDec(row("satotavere")).ToString("0000000000000.00;-000000000000.00") _
                                            & vbCrLf
                Next
                ' The file goes to oApp.AscDir, with the slashes of the dates turned into
                ' underscores (dd/MM/yyyy becomes dd_MM_yyyy). WriteAllText replaces a file of the
                ' same name.
                strFilename = System.IO.Path.Combine(oApp.AscDir, "bscgbilc_" & DittaCorrente & "_dal_" & strDatIni.Replace("/", "_") & "_al_" & strDatFin.Replace("/", "_") & ".txt")
                System.IO.File.WriteAllText(strFilename, strStringa)
                oApp.MsgBoxInfo(oApp.Tr(Me, 129333484764472656, "File |" & strFilename & "| creato regolarmente"))
                ' The same call follows the modal grid. Only the non-modal path calls
                ' LeggiInstidTmpTable instead.
                SvuotaTmpTable()
            Else
                ' The grid receives the entity and all twelve monthly ids whether used or not.
                ' nMesi tells it how many of them hold data.
                frmGriglia = CType(NTSNewFormModal("FRMCGBIGR"), FRMCGBIGR)
                frmGriglia.Init(oMenu, Nothing, DittaCorrente, Nothing)
                frmGriglia.InitEntity(oCleBilc)
                frmGriglia.lIITSaldic = lIITSaldic
                frmGriglia.lIITSaldic2 = lIITSaldic2
                frmGriglia.lIITSaldic3 = lIITSaldic3
                frmGriglia.lIITSaldic4 = lIITSaldic4
                frmGriglia.lIITSaldic5 = lIITSaldic5
                frmGriglia.lIITSaldic6 = lIITSaldic6
                frmGriglia.lIITSaldic7 = lIITSaldic7
                frmGriglia.lIITSaldic8 = lIITSaldic8
                frmGriglia.lIITSaldic9 = lIITSaldic9
                frmGriglia.lIITSaldic10 = lIITSaldic10
                frmGriglia.lIITSaldic11 = lIITSaldic11
                frmGriglia.lIITSaldic12 = lIITSaldic12
                frmGriglia.lIITBilanc = lIITBilanc
                frmGriglia.lIITTvarirap = lIITTvarirap
                frmGriglia.bMensilizzato = ckMensilizzato.Checked
                frmGriglia.nMesi = nMesi
                frmGriglia.bSaldoMensile = ckSaldoMensile.Checked
                frmGriglia.strDataInizio = strDatIni
                ' Level 5 is shown as print type 3, after its sottoconti were removed above. Every
                ' other level passes through unchanged.
                frmGriglia.nTipoStampa = NTSCInt(IIf(nLivello = 5, 3, nLivello))
                frmGriglia.bStampaSaldizero = ckSaldiZero.Checked
                ' Same 0..3 mapping of the grouping options that ElaboraGriglia passes to Elabora:
                ' Si 0, No 1, Cli 2, otherwise 3. strPnint below repeats its N/S/E mapping too.
                frmGriglia.nRiepiloga = NTSCInt(IIf(optRiepSi.Checked = True, 0, IIf(optRiepNo.Checked = True, 1, IIf(optRiepCli.Checked = True, 2, 3))))
                frmGriglia.nEscomp = nEscomp
                frmGriglia.strPnint = IIf(optRgNorm.Checked, "N", IIf(optRgInt.Checked, "S", "E")).ToString
                frmGriglia.strDatIni = strDatIni
                frmGriglia.strDatFin = strDatFin
                frmGriglia.bUnicaGriglia = bUnica
                If tlbNoModal.Checked Then
                    ' The grid frees these ids when it closes, so the next run takes new ones.
                    frmGriglia.bNoModal = True
                    frmGriglia.Show()
                    ' Clearing the reference keeps the Finally from disposing the non-modal grid
                    ' that is still open.
                    frmGriglia = Nothing
                    LeggiInstidTmpTable()
                Else
                    ' ShowDialog returns only when the grid is closed. The temporary data are then
                    ' emptied, and the Finally disposes the form.
                    frmGriglia.ShowDialog()
                    SvuotaTmpTable()
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' LogStop and the cursor reset run here as well as in the Finally, so an error never
            ' leaves the log running or the wait cursor on.
            oCleBilc.LogStop()
            Me.Cursor = Cursors.Default
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Disposes the modal grid, or a grid created before an error. A non-modal grid was set
            ' to Nothing above and stays open.
            If Not frmGriglia Is Nothing Then frmGriglia.Dispose()
            lbStatus.Text = ""
            dtsDati.Clear()
            oCleBilc.LogStop()
        End Try
    End Sub

    ''' <summary>
    ''' Maps the form's options onto Elabora's argument list and returns its result; False makes
    ''' StampaGriglia stop. The exercise is 0 for current, -1 for previous, otherwise edEsAltro. The
    ''' compared exercise is -1 or edConfAltro. bPrima gates ratei, ratei from start date,
    ''' ammortamenti, stanziamenti and the stored balance, so these apply only in the first call.
    ''' </summary>
    Private Function ElaboraGriglia(ByVal bPrima As Boolean, ByVal nInstId As Integer, ByRef strDatIni As String, ByRef strDatFin As String,
                                    ByRef strConfDtIni As String, ByRef strConfDtFin As String, ByRef nEscomp As Integer, ByRef dblLast As Decimal,
                                    ByVal bStBilancio As Boolean) As Boolean
        Return oCleBilc.Elabora(DittaCorrente, ckConsolidato.Checked,
                                NTSCInt(IIf(optEsCorr.Checked, "0", IIf(optEsPrec.Checked, "-1", edEsAltro.Text)).ToString),
                                strDatIni, strDatFin,
                                IIf(optRgNorm.Checked, "N", IIf(optRgInt.Checked, "S", "E")).ToString,
                                NTSCInt(IIf(optRiepSi.Checked, 0, IIf(optRiepNo.Checked, 1, IIf(optRiepCli.Checked, 2, 3)))),
                                ckConfronta.Checked, ckPercIncidenza.Checked, ckUltimoMese.Checked, ckEsponiSaldoIni.Checked,
                                IIf(optConfPrec.Checked, "-1", edConfAltro.Text).ToString, strConfDtIni, strConfDtFin,
                                ckRatei.Checked And bPrima, ckRateiDatIni.Checked And bPrima, ckAmmortamenti.Checked And bPrima, optFiscali.Checked,
                                cbTipoAmm.SelectedValue.ToString, edAmmPercAbb.Text,
                                ckAmmAncheVenduti.Checked, ckAmmPlusMinus.Checked, ckAmmConsProvv.Checked, ckAmmValRes.Checked,
                                ckStanziamenti.Checked And bPrima, ckRiapriRB.Checked, optRBCliente.Checked, NTSCInt(edRBMastro.Text),
                                ckVisProgram.Checked, ckArrotonda.Checked,
                                NTSCInt(edContrSp.Text), NTSCInt(edContrCe.Text), NTSCInt(edContrCo.Text), NTSCInt(edContrCr.Text),
                                ckConsPeriodoPrec.Checked, ckSaldiZero.Checked, ckSaldiZeroAnno.Checked, ckConsPdc.Checked,
                                ckNoChius.Checked, edDtChiu.Text, ckMemBil.Checked And bPrima, NTSCInt(edCodBil.Text), edDesBil.Text,
                                ckStIrap1.Checked, nEscomp, dblLast, lIITBilanc, nInstId, lIITTvarirap, bStBilancio,
                                ckStSezCont.Checked, NTSCInt(cbStSezCont.SelectedValue), ckUsaPrincomp.Checked, ckConfrontaElabPrel.Checked)
    End Function

End Class

' Keeps the option controls of the FRMCGBILC form consistent with each other as the user toggles
' them. Each check box, radio option or combo either passes its dependent controls to
' GctlSetVisEnab or disables them, often putting back a default value. Many handlers set Checked
' on other controls, which raises those controls' own CheckedChanged handlers, so one click can
' cascade: unchecking ckNoChius unchecks ckChiusura, whose handler then empties edDtChiu. Four
' flags (ckConfronta, ckPercIncidenza, ckUltimoMese, ckEsponiSaldoIni) are kept mutually
' exclusive, and the three print combos share one rule for fmRiepiloga. Exceptions raised inside
' each handler's Try block go to GestError with the form, oApp.InfoError and oApp.ErrorLogFile
' instead of escaping the event.
Imports SytaVan.CLE__CNT
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__STR
Imports SytaVan.CLN__STR
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Partial Public Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' When ckStCliFor is checked, its combo and both print buttons go through GctlSetVisEnab. When
    ''' it is unchecked, the combo is disabled and reset to its first item.
    ''' </summary>
    Public Overridable Sub ckStCliFor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStCliFor.CheckedChanged
        Try
            If ckStCliFor.Checked = True Then
                GctlSetVisEnab(cbStCliFor, False)
                GctlSetVisEnab(tlbStampa, False)
                GctlSetVisEnab(tlbStampaVideo, False)
            Else
                cbStCliFor.Enabled = False
                cbStCliFor.SelectedIndex = 0
                ' ckStCliFor is always unchecked in this branch. The test therefore means:
                ' ckStSezCont and ckStBilancio are both unchecked and ckMensilizzato is checked.
                ' Only then are both print buttons disabled; in every other case they keep their
                ' current state.
                If ckStSezCont.Checked = False And ckStBilancio.Checked = False And ckStCliFor.Checked = False And ckMensilizzato.Checked = True Then
                    tlbStampa.Enabled = False
                    tlbStampaVideo.Enabled = False
                End If
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checking ckMensilizzato locks out ckStBilancio and ckSaldiZeroAnno and forces ckConfronta
    ''' off. Unchecking it passes ckStBilancio and the print buttons back to GctlSetVisEnab, but
    ''' leaves cbMensilizzato disabled at value "2".
    ''' </summary>
    Public Overridable Sub ckMensilizzato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMensilizzato.CheckedChanged
        Try
            If ckMensilizzato.Checked = True Then
                GctlSetVisEnab(cbMensilizzato, False)
                GctlSetVisEnab(ckSaldoMensile, False)
                ' ckStBilancio is cleared before the test below, so the test really looks only at
                ' ckStSezCont and ckStCliFor. If both are unchecked, nothing printable is selected
                ' and the print buttons are disabled.
                ckStBilancio.Checked = False
                ckStBilancio.Enabled = False
                If ckStSezCont.Checked = False And ckStBilancio.Checked = False And ckStCliFor.Checked = False Then
                    tlbStampa.Enabled = False
                    tlbStampaVideo.Enabled = False
                End If
                ' cbMensilizzato is set to "2" in both branches. If that changes the selection,
                ' cbMensilizzato_SelectedIndexChanged sees a value other than "1" and, unless
                ' cbStSezCont is "1", passes fmRiepiloga to GctlSetVisEnab.
                cbMensilizzato.SelectedValue = "2"
                ckSaldiZeroAnno.Checked = False
                ckSaldiZeroAnno.Enabled = False
            Else
                cbMensilizzato.Enabled = False
                cbMensilizzato.SelectedValue = "2"
                ckSaldoMensile.Checked = False
                ckSaldoMensile.Enabled = False
                GctlSetVisEnab(ckStBilancio, False)
                GctlSetVisEnab(tlbStampa, False)
                GctlSetVisEnab(tlbStampaVideo, False)
                ' The ckSaldiZero handler is called directly, with Nothing as the event args. This
                ' reapplies the state of ckSaldiZeroAnno from ckSaldiZero, because the checked
                ' branch above had cleared and disabled ckSaldiZeroAnno.
                ckSaldiZero_CheckedChanged(ckSaldiZero, Nothing)
            End If
            ' GestisciFlagconfronti runs on both branches, and the ckConfronta reset comes after
            ' it. So with ckMensilizzato checked, ckConfronta always ends unchecked, whatever that
            ' call set it to.
            GestisciFlagconfronti()

            If ckMensilizzato.Checked Then
                ckConfronta.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' This handler only delegates to GestisciFlagconfronti, so the same recalculation runs after a
    ''' change to ckStSemplif as after a change to ckMensilizzato.
    ''' </summary>
    Public Overridable Sub ckStSemplif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStSemplif.CheckedChanged
        Try
            GestisciFlagconfronti()
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Checking ckConfronta opens the comparison controls and clears the other three exclusive
    ''' flags. Unchecking it locks those controls, selects optConfPrec and blanks both dates, so a
    ''' later re-check starts from optConfPrec with empty dates.
    ''' </summary>
    Public Overridable Sub ckConfronta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckConfronta.CheckedChanged
        Try
            If ckConfronta.Checked = True Then
                GctlSetVisEnab(optConfPrec, False)
                GctlSetVisEnab(optConfAltro, False)
                GctlSetVisEnab(edConfDtIni, False)
                GctlSetVisEnab(edConfDtFin, False)
                GctlSetVisEnab(ckConfrontaElabPrel, False)
                ' Clearing these flags raises their handlers. Each of those handlers acts only
                ' when its own box becomes checked, so the cascade stops here and does not loop
                ' back to ckConfronta.
                ckPercIncidenza.Checked = False
                ckUltimoMese.Checked = False
                ckEsponiSaldoIni.Checked = False
            Else
                optConfPrec.Enabled = False
                optConfAltro.Enabled = False
                edConfDtIni.Enabled = False
                edConfDtFin.Enabled = False
                ckConfrontaElabPrel.Enabled = False
                optConfPrec.Checked = True
                edConfDtIni.Text = ""
                edConfDtFin.Text = ""
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Gestione evento check sulla % In incidenza
    Public Overridable Sub ckPercIncidenza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPercIncidenza.CheckedChanged
        ' Together with the ckConfronta, ckUltimoMese and ckEsponiSaldoIni handlers, this makes
        ' the four flags mutually exclusive. Trace: with ckConfronta checked, checking
        ' ckPercIncidenza clears ckConfronta. The unchecked branch of ckConfronta then disables
        ' the comparison controls and blanks edConfDtIni and edConfDtFin. Unchecking one of these
        ' flags clears nothing else.
        Try
            If ckPercIncidenza.Checked = True Then
                ckConfronta.Checked = False
                ckUltimoMese.Checked = False
                ckEsponiSaldoIni.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Gestione dell' evento su check Ultimo mese 
    Public Overridable Sub ckUltimoMese_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckUltimoMese.CheckedChanged
        ' This follows the same exclusion rule as ckPercIncidenza: checking ckUltimoMese clears
        ' the other three flags, and unchecking it leaves them alone.
        Try
            If ckUltimoMese.Checked = True Then
                ckConfronta.Checked = False
                ckPercIncidenza.Checked = False
                ckEsponiSaldoIni.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Gestione dell' evento su check Esponi saldi iniziali
    Public Overridable Sub ckEsponiSaldoIni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckEsponiSaldoIni.CheckedChanged
        Try
            If ckEsponiSaldoIni.Checked = True Then
                ckConfronta.Checked = False
                ckUltimoMese.Checked = False
                ckPercIncidenza.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    'Gestione dell' evento su check Saldi A Zero
    Public Overridable Sub ckSaldiZero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSaldiZero.CheckedChanged
        ' ckSaldiZeroAnno is offered only while ckSaldiZero is checked. Unchecking ckSaldiZero
        ' disables ckSaldiZeroAnno but keeps its Checked value. ckMensilizzato_CheckedChanged also
        ' calls this handler directly.
        Try
            If ckSaldiZero.Checked = True Then
                GctlSetVisEnab(ckSaldiZeroAnno, False)
            Else
                ckSaldiZeroAnno.Enabled = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking ckRatei both disables and clears ckRateiDatIni, so that sub-option cannot stay on
    ''' without ckRatei.
    ''' </summary>
    Public Overridable Sub ckRatei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRatei.CheckedChanged
        Try
            If ckRatei.Checked Then
                GctlSetVisEnab(ckRateiDatIni, False)
            Else
                ckRateiDatIni.Enabled = False
                ckRateiDatIni.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking ckAmmortamenti disables pnAmm1 and pnAmm2 and restores their options to fixed
    ''' defaults: the first item of cbTipoAmm, optCivilistici, "0" in edAmmPercAbb, ckAmmConsProvv
    ''' on and the other three flags off.
    ''' </summary>
    Public Overridable Sub ckAmmortamenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAmmortamenti.CheckedChanged
        Try
            If Me.ckAmmortamenti.Checked Then
                GctlSetVisEnab(Me.pnAmm1, False)
                GctlSetVisEnab(Me.pnAmm2, False)
            Else
                Me.pnAmm1.Enabled = False
                Me.pnAmm2.Enabled = False
                Me.cbTipoAmm.SelectedIndex = 0
                Me.optCivilistici.Checked = True
                Me.edAmmPercAbb.Text = "0"
                Me.ckAmmAncheVenduti.Checked = False
                Me.ckAmmConsProvv.Checked = True
                Me.ckAmmPlusMinus.Checked = False
                Me.ckAmmValRes.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub ckRiapriRB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRiapriRB.CheckedChanged
        Try
            ' optRBCliente is selected after either branch, so each toggle of ckRiapriRB resets
            ' the choice between optRBCliente and optRBMastro back to optRBCliente.
            If ckRiapriRB.Checked = True Then
                GctlSetVisEnab(optRBCliente, False)
                GctlSetVisEnab(optRBMastro, False)
            Else
                optRBCliente.Enabled = False
                optRBMastro.Enabled = False
            End If
            optRBCliente.Checked = True
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking ckChiusura disables edDtChiu and empties it. ckNoChius_CheckedChanged relies on
    ''' this when it clears ckChiusura.
    ''' </summary>
    Public Overridable Sub ckChiusura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckChiusura.CheckedChanged
        Try
            If ckChiusura.Checked = True Then
                GctlSetVisEnab(edDtChiu, False)
            Else
                edDtChiu.Enabled = False
                edDtChiu.Text = ""
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' ckChiusura depends on ckNoChius. Unchecking ckNoChius disables and clears ckChiusura, which
    ''' raises ckChiusura_CheckedChanged and so also empties edDtChiu.
    ''' </summary>
    Public Overridable Sub ckNoChius_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckNoChius.CheckedChanged
        Try
            If ckNoChius.Checked Then
                GctlSetVisEnab(ckChiusura, False)
            Else
                ckChiusura.Enabled = False
                ckChiusura.Checked = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' When ckMemBil is cleared, edCodBil goes back to "0" and edDesBil to empty, as well as being
    ''' disabled.
    ''' </summary>
    Public Overridable Sub ckMemBil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMemBil.CheckedChanged
        Try
            If ckMemBil.Checked = True Then
                GctlSetVisEnab(edCodBil, False)
                GctlSetVisEnab(edDesBil, False)
            Else
                edCodBil.Enabled = False
                edDesBil.Enabled = False
                edCodBil.Text = "0"
                edDesBil.Text = ""
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, unchecking ckArrotonda only disables the four edContr fields and
    ''' keeps whatever values they already hold.
    ''' </summary>
    Public Overridable Sub ckArrotonda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckArrotonda.CheckedChanged
        Try
            If ckArrotonda.Checked = True Then
                GctlSetVisEnab(edContrSp, False)
                GctlSetVisEnab(edContrCe, False)
                GctlSetVisEnab(edContrCo, False)
                GctlSetVisEnab(edContrCr, False)
            Else
                edContrSp.Enabled = False
                edContrCe.Enabled = False
                edContrCo.Enabled = False
                edContrCr.Enabled = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' A radio option raises CheckedChanged both when it is selected and when it is deselected. So
    ''' edEsAltro is editable only while optEsAltro is selected, and it falls back to "0" as soon as
    ''' another option is chosen.
    ''' </summary>
    Public Overridable Sub optEsAltro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEsAltro.CheckedChanged
        Try
            If optEsAltro.Checked = True Then
                GctlSetVisEnab(edEsAltro, False)
            Else
                edEsAltro.Enabled = False
                edEsAltro.Text = "0"
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub optConfAltro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optConfAltro.CheckedChanged
        Try
            If optConfAltro.Checked = True Then
                GctlSetVisEnab(edConfAltro, False)
            Else
                edConfAltro.Enabled = False
                edConfAltro.Text = "0"
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' cmdSeleziona, whose click handler is below, can be used only while optSelDitta is selected.
    ''' Deselecting optSelDitta disables it but keeps strDitteDaElab as it is.
    ''' </summary>
    Public Overridable Sub optSelDitta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSelDitta.CheckedChanged
        Try
            If optSelDitta.Checked = True Then
                GctlSetVisEnab(cmdSeleziona, False)
            Else
                cmdSeleziona.Enabled = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving optRBMastro resets edRBMastro to "0" and blanks lbRBMastro, so no stale value or
    ''' description stays on screen.
    ''' </summary>
    Public Overridable Sub optRBMastro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRBMastro.CheckedChanged
        Try
            If optRBMastro.Checked = True Then
                GctlSetVisEnab(edRBMastro, False)
            Else
                edRBMastro.Enabled = False
                edRBMastro.Text = "0"
                lbRBMastro.Text = ""
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' When optRgTutte is checked, the tabDue page and the extra options are offered, but
    ''' ckRiapriRB only if optDittaCorrente is also selected. When it is unchecked, the page is
    ''' disabled and each listed check box is disabled and cleared, which raises their handlers. For
    ''' example, clearing ckAmmortamenti resets its panels and clearing ckRatei clears
    ''' ckRateiDatIni. grPrel is only disabled.
    ''' </summary>
    Public Overridable Sub optRgTutte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRgTutte.CheckedChanged
        Try
            If optRgTutte.Checked = True Then
                GctlSetVisEnab(tabDue, False)
                tabDue.PageEnabled = True
                GctlSetVisEnab(ckRatei, False)
                GctlSetVisEnab(ckAmmortamenti, False)
                If optDittaCorrente.Checked Then
                    GctlSetVisEnab(ckRiapriRB, False)
                End If
                GctlSetVisEnab(ckStanziamenti, False)
                GctlSetVisEnab(ckStpMovInt, False)
                GctlSetVisEnab(grPrel, False)
            Else
                tabDue.PageEnabled = False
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
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub optDataCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDataCustom.CheckedChanged
        Try
            If optDataCustom.Checked = True Then
                GctlSetVisEnab(edDataCustom, False)
            Else
                edDataCustom.Enabled = False
                edDataCustom.Text = ""
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Selecting optDittaCorrente offers ckRiapriRB and grPrel whatever optRgTutte says, and
    ''' reloads dttDitta for DittaCorrente through oCleBilc.LeggiDatiDitta. Deselecting it drops
    ''' ckRiapriRB and empties the PRINOT table of dsPrel.
    ''' </summary>
    Public Overridable Sub optDittaCorrente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDittaCorrente.CheckedChanged
        Try
            If optDittaCorrente.Checked = True Then
                GctlSetVisEnab(ckRiapriRB, False)
                GctlSetVisEnab(grPrel, False)
                oCleBilc.LeggiDatiDitta(DittaCorrente, dttDitta)
            Else
                ckRiapriRB.Enabled = False
                ckRiapriRB.Checked = False
                grPrel.Enabled = False
                dsPrel.Tables("PRINOT").Clear()
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' A value of "1" in a print combo forces optRiepNo and disables fmRiepiloga. Any other value
    ''' offers fmRiepiloga again only if the other combo tested is not "1". For example, if
    ''' cbStSezCont moves from "1" to "2" while cbStBilancio is "1", fmRiepiloga stays disabled. If
    ''' SelectedValue is Nothing, ToString throws and the Catch reports the error.
    ''' </summary>
    Public Overridable Sub cbStSezCont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStSezCont.SelectedIndexChanged
        Try
            If cbStSezCont.SelectedValue.ToString = "1" Then
                optRiepNo.Checked = True
                fmRiepiloga.Enabled = False
            ElseIf cbStBilancio.SelectedValue.ToString <> "1" Then
                GctlSetVisEnab(fmRiepiloga, False)
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub cbStBilancio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStBilancio.SelectedIndexChanged
        Try
            If cbStBilancio.SelectedValue.ToString = "1" Then
                optRiepNo.Checked = True
                fmRiepiloga.Enabled = False
            ElseIf cbStSezCont.SelectedValue.ToString <> "1" Then
                GctlSetVisEnab(fmRiepiloga, False)
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' The ElseIf here tests only cbStSezCont, so a cbStBilancio value of "1" does not stop this
    ''' handler from passing fmRiepiloga to GctlSetVisEnab.
    ''' </summary>
    Public Overridable Sub cbMensilizzato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMensilizzato.SelectedIndexChanged
        Try
            If cbMensilizzato.SelectedValue.ToString = "1" Then
                optRiepNo.Checked = True
                fmRiepiloga.Enabled = False
            ElseIf cbStSezCont.SelectedValue.ToString <> "1" Then
                GctlSetVisEnab(fmRiepiloga, False)
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub cmdSeleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeleziona.Click
        ' The zoom returns its result through the shared NTSZOOM.strIn field. That field is
        ' emptied first so a value left by an earlier zoom is not read back, and the trimmed
        ' result becomes strDitteDaElab. The PRINOT table is emptied after each selection.
        Dim aPatKey As New CLE__PATB
        Try
            NTSZOOM.strIn = ""
            NTSZOOM.ZoomStrIn("ZOOMFXDI", DittaCorrente, aPatKey)
            strDitteDaElab = NTSZOOM.strIn.Trim
            dsPrel.Tables("PRINOT").Clear()
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Setting e.Allow to False cancels the grid row update when oCleBilc.SalvaGriglia(False)
    ''' returns False. If that call throws, e.Allow keeps its incoming value and the error is only
    ''' reported.
    ''' </summary>
    Public Overridable Sub grvPrel_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvPrel.NTSBeforeRowUpdate
        Try
            If oCleBilc.SalvaGriglia(False) = False Then
                e.Allow = False
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


End Class

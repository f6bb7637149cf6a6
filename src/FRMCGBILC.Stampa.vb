' Validates the balance-print options on the form, prints the selected balance reports for the
' current company or for a comma-separated list of companies, and writes progress to a log. Each
' company is handled in turn: oCleBilc.Elabora fills the work data keyed by lIITBilanc, lIITSaldic
' and lIITTvarirap, and then every report whose FileReport field is non-empty is opened with
' oMenu.ReportPEInit. Formulas and a selection are set on each opened report before it is sent
' with ReportPEVai. PreparaReport and oCleBilc.LogStart run once before the loop. The Finally
' block restores the cursor and printer flags, empties the temp tables and stops the log on every
' exit path, including early returns.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__STD

Partial Public Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL
    ''' <summary>
    ''' nDestin is not used here except to pass it unchanged to every ReportPEInit call, so the same
    ''' destination applies to all reports and all companies in one run.
    ''' </summary>
    Public Overridable Sub Stampa(ByVal nDestin As Integer)
        Dim nReportNumber As Integer = 0
        Dim strSelection As String = ""
        Dim strDataStampa As String = ""
        ' nEscomp and dblLast are never assigned in this method; they are passed to Elabora, and
        ' the report formulas ESCOMP and UTILECIV use whatever values they hold after that call.
        Dim nIndex As Integer, nIndSub As Integer, nEscomp As Integer
        ' Receives a two-dimensional array from ReportPEInit; row 0 of each column gives the
        ' report handle used by the PE calls and row 2 is passed to CrpeResolveFormula.
        Dim objReport As Object
        ' Becomes True only when a contrapposed-sections or balance print is requested and either
        ' of the two combos has the value "1"; it is passed to Elabora.
        Dim bStBilancio As Boolean = False
        Dim strDatIni As String = ""
        Dim strDatFin As String = ""
        Dim strConfDtIni As String = ""
        Dim strConfDtFin As String = ""
        Dim strSaConto As String = ""
        ' Declared as Decimal despite the prefix; for the reconciliation and IRAP reports it is
        ' turned into a string with ToString and passed through CDblSQL.
        Dim dblLast As Decimal
        ' Chosen per company in the balance block, because the layout depends on which comparison
        ' or percentage options are checked.
        Dim strReportname As String = ""

        ' Every Exit Sub inside this Try, including the early validation exits, still runs the
        ' Finally block, so the cursor, printer flags, temp tables and log are always reset.
        Try

            'gestione campi vuoti
            ValidaLastControl()

            ' When CheckSelection fails the method returns before any company list or log exists;
            ' Finally still runs its cleanup.
            If Not Me.CheckSelection() Then Return

            ' Switches to the first tab page and repaints, so the status label updates during the
            ' long loop are visible.
            tsBilc.SelectedTabPageIndex = 0
            Refresh()

            MemorizzaRecent()

            'imposta aziende da elaborare
            strDitte.Clear()
            ' With the current-company option only DittaCorrente is processed. Otherwise
            ' strDitteDaElab must be a non-empty comma list.
            If optDittaCorrente.Checked = True Then
                strDitte.Add(DittaCorrente)
            Else
                ' An empty list stops the print with an error instead of silently printing
                ' nothing.
                If strDitteDaElab = "" Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127939871078593750, "Selezionare le ditte da elaborare o impostare l'elaborazione sulla ditta corrente"))
                    Exit Sub
                End If
                Dim arDitte() As String
                ' Example: "01, ,02," splits into "01", " ", "02" and "", and trimming drops the
                ' blank entries, so strDitte ends up holding "01" and "02".
                arDitte = strDitteDaElab.Split(","c)
                For nIndex = 0 To arDitte.Length - 1
                    If arDitte(nIndex).Trim <> "" Then strDitte.Add(arDitte(nIndex).Trim)
                Next
            End If

            'se nessuna stampa è selezionata esce dalla funzione
            'almeno uno deve essere selezionato
            If Not ckStSezCont.Checked And Not ckStBilancio.Checked And Not ckStCliFor.Checked And
               Not ckStSemplif.Checked And Not ckStRaccordo.Checked And Not ckStIrap1.Checked And Not ckStIrap2.Checked Then
                ' All seven print checkboxes unchecked means no report would be produced, so the
                ' method stops here before starting the log.
                oApp.MsgBoxInfo(oApp.Tr(Me, 127939826918437500, "Selezionare almeno un tipo di stampa"))
                Exit Sub
            End If

            ' Only an informational message: the monthly option does not stop the run, and the
            ' other selected reports still print.
            If ckMensilizzato.Checked Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130162898137736454, "Attnzione!" & vbCrLf &
                                 "Il Bilancio di tipo 'Mensilizzato' non sarà stampato su report." & vbCrLf &
                                 "Funzionalità permessa solo su griglia."))
            End If

            'Se è selezionato Esercizio Altro bisogna impostare O.K.
            If optEsAltro.Checked And edEsAltro.Text = "0" Then
                ' "0" in the exercise box is rejected only when the 'other' exercise option is
                ' chosen; the current and previous options ignore this box.
                oApp.MsgBoxErr(oApp.Tr(Me, 127940805792031250, "Se è selezionato come esercizio da analizzare 'Altro' occorre impostare il numero dell'esercizio nell'apposita casella"))
                Exit Sub
            End If

            ' The same check for the comparison exercise, applied even when comparison is not
            ' checked.
            If optConfAltro.Checked And edConfAltro.Text = "0" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127940806243125000, "Se è selezionato come esercizio da confrontare 'Altro' occorre impostare il numero dell'esercizio nell'apposita casella"))
                Exit Sub
            End If

            If ckStSezCont.Checked Or ckStBilancio.Checked Then
                ' Both combos are compared whenever either checkbox is on. For example, if only
                ' ckStSezCont is checked but cbStBilancio holds "1", bStBilancio still becomes
                ' True.
                If cbStSezCont.SelectedValue.ToString = "1" Or cbStBilancio.SelectedValue.ToString = "1" Then bStBilancio = True
            End If


            If ckConsolidato.Checked Then
                ' A consolidated group balance requires the summarised clients/suppliers option
                ' and forbids the client/supplier detail print; either violation stops before any
                ' processing.
                If Not optRiepSi.Checked Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127942377644861743, "Nei bilanci di gruppo è obbligatorio riepilogare clienti e fornitori"))
                    Exit Sub
                End If
                If ckStCliFor.Checked Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127942377965642993, "Nei bilanci di gruppo non è possibile stampare il dettaglio clienti/fornitori"))
                    Exit Sub
                End If

            End If

            'imposta le variabili dei file di report
            'a seconda del sistema operativo
            PreparaReport()

            'costruise le stringa DataOdierna
            If optDataOdierna.Checked = True Then strDataStampa = "Data: " & Date.Now.ToShortDateString
            ' When none of the three date options is checked, strDataStampa stays empty. A custom
            ' date is used exactly as typed, with no parsing.
            If optDataNo.Checked = True Then strDataStampa = ""
            If optDataCustom.Checked = True Then strDataStampa = "Data: " & edDataCustom.Text

            ' The wait cursor is set only after validation; Finally sets it back to Default.
            Cursor = Cursors.WaitCursor

            ' If the log cannot be started nothing is printed; Finally still calls LogStop.
            If Not oCleBilc.LogStart("BNCGBILC", "Stampa Bilancio") Then Exit Sub

            'stampa
            For nIndSub = 0 To strDitte.Count - 1
                ' A company that CanExecuteDitt rejects is skipped without a message, and the loop
                ' moves on to the next code.
                If Not CanExecuteDitt(strDitte(nIndSub).ToString, False) Then Continue For
                ' From the second company on, the loop waits 5000 ms and switches the menu's
                ' printer flags to reuse the last printer. Finally restores ReportSetprinter True
                ' and ReportUseLastPrinter False.
                If nIndSub > 0 Then
                    System.Threading.Thread.Sleep(5000)
                    'Setta online ad ogni ciclo la report setting per default
                    oMenu.ReportSetprinter = False
                    oMenu.ReportUseLastPrinter = True
                End If

                ' The company code is inserted between bars in the status text passed to Tr, and
                ' the label is repainted at once because the UI thread stays busy.
                lbStatus.Text = oApp.Tr(Me, 128744139136326000, "Elaborazione ditta |" & strDitte(nIndSub).ToString & "| in corso ...")
                lbStatus.Refresh()

                ' The period and comparison dates are re-read from the form for each company and
                ' later reused as the DATAINI, DATAFIN, DATA and PERIODOCONFRONTO formula values.
                strDatIni = edDatIni.Text
                strDatFin = edDatFin.Text

                strConfDtIni = Me.edConfDtIni.Text
                strConfDtFin = Me.edConfDtFin.Text

                ' Argument mapping for the option groups: exercise "0" for current, "-1" for
                ' previous, otherwise edEsAltro; register "N", "S" or "E"; summary 0 = summarised,
                ' 1 = none, 2 = clients, 3 for any other choice. IIf evaluates every branch, so
                ' edEsAltro.Text is read even when it is not used.
                If oCleBilc.Elabora(strDitte(nIndSub).ToString, ckConsolidato.Checked,
                                 NTSCInt(IIf(optEsCorr.Checked, "0", IIf(optEsPrec.Checked, "-1", edEsAltro.Text)).ToString),
                                 strDatIni,
                                 strDatFin,
                                 IIf(optRgNorm.Checked, "N", IIf(optRgInt.Checked, "S", "E")).ToString,
                                 NTSCInt(IIf(optRiepSi.Checked, 0, IIf(optRiepNo.Checked, 1, IIf(optRiepCli.Checked, 2, 3)))),
                                 ckConfronta.Checked,
                                 ckPercIncidenza.Checked,
                                 ckUltimoMese.Checked,
                                 ckEsponiSaldoIni.Checked,
                                 IIf(optConfPrec.Checked, "-1", edConfAltro.Text).ToString,
                                 strConfDtIni,
                                 strConfDtFin,
                                 ckRatei.Checked,
                                 ckRateiDatIni.Checked,
                                 ckAmmortamenti.Checked,
                                 optFiscali.Checked,
                                 cbTipoAmm.SelectedValue.ToString,
                                 edAmmPercAbb.Text,
                                 ckAmmAncheVenduti.Checked,
                                 ckAmmPlusMinus.Checked,
                                 ckAmmConsProvv.Checked,
                                 ckAmmValRes.Checked,
                                 ckStanziamenti.Checked,
                                 ckRiapriRB.Checked,
                                 optRBCliente.Checked,
                                 NTSCInt(edRBMastro.Text),
                                 ckVisProgram.Checked,
                                 ckArrotonda.Checked,
                                 NTSCInt(edContrSp.Text),
                                 NTSCInt(edContrCe.Text),
                                 NTSCInt(edContrCo.Text),
                                 NTSCInt(edContrCr.Text),
                                 ckConsPeriodoPrec.Checked,
                                 ckSaldiZero.Checked,
                                 ckSaldiZeroAnno.Checked,
                                 ckConsPdc.Checked,
                                 ckNoChius.Checked,
                                 edDtChiu.Text,
                                 ckMemBil.Checked,
                                 NTSCInt(edCodBil.Text),
                                 edDesBil.Text,
                                 ckStIrap1.Checked,
                                 nEscomp,
                                 dblLast, lIITBilanc, lIITSaldic, lIITTvarirap, bStBilancio,
                                 ckStSezCont.Checked,
                                 NTSCInt(cbStSezCont.SelectedValue),
                                 ckUsaPrincomp.Checked,
                                 ckConfrontaElabPrel.Checked) = False Then
                    ' When Elabora returns False this company gets no reports, but the loop
                    ' continues with the next company.
                    Continue For
                End If

                'Se è l'elaborazione dei Mastri e Classi cancella i dati dei sottoconti appena elaborati.
                If ckStBilancio.Checked And NTSCInt(cbStBilancio.SelectedValue) = 5 Then
                    'Cancella soltanto i dati dei sottoconti, momorizzati in TSALDIC (gestiti con una lIITSaldic diversa)
                    oCleBilc.CancellaSottoconti(lIITSaldic)
                End If


                ' l'elaborazione va sempre fatta anche se c'è la stampa solo su griglia
                ' altrimenti non si riesce poi a visualizzarla sulla griglia stessa

                'stampa Sezioni contrapposte
                If FileReportSez <> "" Then
                    ' Rows of TBILANC are limited to this company and to the instance lIITBilanc,
                    ' so each company's run prints only its own freshly computed data.
                    strSelection = "{TBILANC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TBILANC.instid} = " & lIITBilanc
                    ' Nothing from ReportPEInit ends the whole method, not just this report, so
                    ' the remaining companies are not printed.
                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", "Reports1", " ", 0, nDestin, FileReportSez, False, "Bilancio contabile a sezioni contrapposte", False)
                    If objReport Is Nothing Then Exit Sub
                    ' Columns run from 1 to the upper bound of dimension 2, so column 0 of the
                    ' array is never used as a report.
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        ' nEscomp is concatenated inside quotes, so the report receives it as
                        ' text, e.g. '0'.
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")

                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")

                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        'manda il report
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'stampa Bilancio
                If FileReportBil <> "" Then
                    ' The balance selection starts from the TSALDIC rows of this company and
                    ' instance lIITSaldic, and then the combo and summary options add exclusions
                    ' by SA_TIPO.
                    strSelection = "{TSALDIC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TSALDIC.instid} = " & lIITSaldic
                    ' Value 1 excludes G, M and X; 2 excludes G and X; 3 and 5 exclude only G; any
                    ' other value adds no SA_TIPO filter here.
                    Select Case NTSCInt(cbStBilancio.SelectedValue.ToString)
                        Case 1
                            strSelection = strSelection & " And Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X'])"
                        Case 2
                            strSelection = strSelection & " And Not ({TSALDIC.SA_TIPO} In ['G', 'X'])"
                        Case 3
                            strSelection = strSelection & " And Not ({TSALDIC.SA_TIPO} In ['G'])"
                        Case 5
                            strSelection = strSelection & " And Not ({TSALDIC.SA_TIPO} In ['G'])"

                    End Select

                    ' Example: company "01", lIITSaldic 123, combo 2 and summarised option give
                    ' "{TSALDIC.codditt} = '01' And {TSALDIC.instid} = 123 And Not
                    ' ({TSALDIC.SA_TIPO} In ['G', 'X']) And Not({TSALDIC.SA_TIPO} In ['C', 'F'])".
                    If optRiepSi.Checked Then
                        strSelection = strSelection & " And Not({TSALDIC.SA_TIPO} In ['C', 'F'])"
                    End If

                    If optRiepCli.Checked Then
                        strSelection = strSelection & " And Not({TSALDIC.SA_TIPO} In ['C'])"
                    End If

                    If optRiepForn.Checked Then
                        strSelection = strSelection & " And Not({TSALDIC.SA_TIPO} In ['F'])"
                    End If

                    ' The first checked option wins: comparison, then incidence percentage, then
                    ' opening balance, then last month, otherwise Reports2. With both comparison
                    ' and percentage checked, Reports4 is used.
                    If ckConfronta.Checked Then
                        strReportname = "Reports4"
                    ElseIf ckPercIncidenza.Checked Then
                        strReportname = "Reports10"
                    ElseIf ckEsponiSaldoIni.Checked Then
                        strReportname = "Reports11"
                    ElseIf ckUltimoMese.Checked Then
                        strReportname = "Reports9"
                    Else
                        strReportname = "Reports2"
                    End If

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", strReportname, " ", 0, nDestin, FileReportBil, False, "Bilancio contabile", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")

                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")
                        ' Aggiungo la data da passare come parametro in STQTOT dell'ultimo giorno del periodo preso in esame
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATA", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")

                        ' Each flag is sent as 'S' or 'N' so the layout can show or hide the
                        ' comparison and percentage columns.
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOPREC", "'" & IIf(ckConfronta.Checked, "S", "N").ToString & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERCENTUALEINCIDENZA", "'" & IIf(ckPercIncidenza.Checked, "S", "N").ToString & "'")

                        If ckConfronta.Checked = True Then
                            ' Without comparison the formula is set to an empty literal, so a
                            ' value left from an earlier company cannot carry over.
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "' Confrontato con il periodo dal " & strConfDtIni & " al " & strConfDtFin & "'")
                        Else
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "''")
                        End If
                        ' 'S' only for combo value 5, matching the step above that deleted the
                        ' subaccount rows before printing.
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "MASTRI_E_CLASSI", IIf(NTSCInt(cbStBilancio.SelectedValue) = 5, "'S'", "'N'").ToString)
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        'manda il report
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'stampa Dettaglio clienti fornitori
                If FileReportDet <> "" Then
                    ' The detail print always keeps only SA_TIPO C and F rows of this company and
                    ' instance.
                    strSelection = "{TSALDIC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TSALDIC.instid} = " & lIITSaldic &
                        " And {TSALDIC.SA_TIPO} In ['C', 'F']"

                    ' The opening parenthesis here and the closing one below must stay paired.
                    ' With zero balances hidden and the opening balance shown, the text becomes "
                    ' And ({TSALDIC.SA_SALDO} <> 0 OR {TSALDIC.SA_SALDIN} <> 0  ) ".
                    If Not ckSaldiZero.Checked Then
                        strSelection = strSelection & " And ({TSALDIC.SA_SALDO} <> 0"
                        If ckEsponiSaldoIni.Checked = True Then
                            strSelection = strSelection & " OR {TSALDIC.SA_SALDIN} <> 0 "
                        End If
                        strSelection = strSelection & " ) "
                    End If

                    ' Combo value "1" sorts by account code; any other value sorts by description.
                    If cbStCliFor.SelectedValue.ToString = "1" Then
                        strSaConto = "{TSALDIC.SA_CONTO}"
                    Else
                        strSaConto = "{TSALDIC.SA_DESCR}"
                    End If

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", "Reports3", " ", 0, nDestin, FileReportDet, False, "Dettaglio Clielnti/Fornitori", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        ' The sort field is set after the selection and before ReportPEVai, at
                        ' sort position 0 with the value 1.
                        nReportNumber = oMenu.PESetNthSortField(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), 0, strSaConto, 1)
                        'manda il report
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'stampa bilancio semplificato
                If FileReportSemp <> "" Then
                    strSelection = "{TSALDIC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TSALDIC.instid} = " & lIITSaldic

                    ' Summarised: rows of masters whose tb_tipomast is 'S' appear individually
                    ' except for types G, M and X, while every other master appears only through
                    ' its 'M' row.
                    If optRiepSi.Checked Then
                        strSelection = strSelection & _
                                " And (({Tabmast.tb_tipomast} = 'S' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                                "     ({Tabmast.tb_tipomast} <> 'S' And {TSALDIC.SA_TIPO} = 'M')) "
                    End If

                    ' No summary: G, M and X rows are excluded, and an anagra row with
                    ' an_contrsemp '3' is dropped unless that field is null.
                    If optRiepNo.Checked Then
                        strSelection = strSelection & " And Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X']) And (isnull({anagra.an_contrsemp}) Or {anagra.an_contrsemp} <> '3') "
                    End If

                    ' Client and supplier summaries use the same pattern as above, with 'C' or 'F'
                    ' as the master type that collapses to its 'M' row.
                    If optRiepCli.Checked Then
                        strSelection = strSelection & _
                             " And (({Tabmast.tb_tipomast} <> 'C' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                             "     ({Tabmast.tb_tipomast} = 'C' And {TSALDIC.SA_TIPO} = 'M')) "
                    End If

                    If optRiepForn.Checked Then
                        strSelection = strSelection & _
                             " And (({Tabmast.tb_tipomast} <> 'F' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                             "     ({Tabmast.tb_tipomast} = 'F' And {TSALDIC.SA_TIPO} = 'M')) "
                    End If

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", "Reports5", " ", 0, nDestin, FileReportSemp, False, "Bilancio contabile semplificate", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        ' Aggiungo la data da passare come parametro in STQTOT dell'ultimo giorno del periodo preso in esame
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATA", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")

                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOPREC", "'" & IIf(ckConfronta.Checked, "S", "N").ToString & "'")
                        ' Unlike the full balance, the simplified and analytic IRAP reports always
                        ' receive 'S' for the percentage flag, whatever ckPercIncidenza is.
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERCENTUALEINCIDENZA", "'S'")
                        If ckConfronta.Checked = True Then
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "' Confrontato con il periodo dal " & strConfDtIni & " al " & strConfDtFin & "'")
                        Else
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "''")
                        End If
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        'manda il report
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'stampa raccordo
                If FileReportIrpeg <> "" Then
                    ' Reconciliation keeps non-G/M/X rows with a non-zero sa_indiidd and sa_sezbil
                    ' equal to 2.
                    strSelection = "{TSALDIC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TSALDIC.instid} = " & lIITSaldic &
                        " And Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X']) And {TSALDIC.sa_indiidd} <> 0 And {TSALDIC.sa_sezbil} = 2 "

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", "Reports6", " ", 0, nDestin, FileReportIrpeg, False, "Raccordo Civilistico / Fiscale (IIRR)", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        ' Aggiungo la data da passare come parametro in STQTOT dell'ultimo giorno del periodo preso in esame
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATA", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")
                        ' UTILECIV is passed unquoted, as the numeric text that CDblSQL produces
                        ' from dblLast.
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "UTILECIV", CDblSQL(dblLast.ToString))
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'Irap 1
                If FileReportIrap1 <> "" Then
                    ' Rows with a null codditt or instid also satisfy this selection, so they are
                    ' printed alongside the rows matching this company and lIITTvarirap.
                    strSelection = "(isnull({TTVARIRAP.codditt}) Or {TTVARIRAP.codditt} = '" & strDitte(nIndSub) & "')  And (isnull({TTVARIRAP.instid}) Or {TTVARIRAP.instid} = " & lIITTvarirap & ") "

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub).ToString, Me, "BSCGBILC", "Reports7", " ", 0, nDestin, FileReportIrap1, False, "Prospetto IRAP", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        ' Aggiungo la data da passare come parametro in STQTOT dell'ultimo giorno del periodo preso in esame
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATA", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "UTILECIV", CDblSQL(dblLast.ToString))
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If

                'Irap 2
                If FileReportIrap2 <> "" Then
                    ' Uses the summarised-master pattern of the simplified balance, and
                    ' additionally keeps only rows with SA_SEZBIL 2.
                    strSelection = "{TSALDIC.codditt} = '" & strDitte(nIndSub) & "'" &
                        " And {TSALDIC.instid} = " & lIITSaldic &
                        " And (({Tabmast.tb_tipomast} = 'S' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                        "     ({Tabmast.tb_tipomast} <> 'S' And {TSALDIC.SA_TIPO} = 'M')) And " & _
                        " {TSALDIC.SA_SEZBIL} = 2 "

                    objReport = oMenu.ReportPEInit(strDitte(nIndSub), Me, "BSCGBILC", "Reports8", " ", 0, nDestin, FileReportIrap2, False, "Prospetto IRAP analitico", False)
                    If objReport Is Nothing Then Exit Sub
                    For nIndex = 1 To UBound(objReport, 2)
                        'imposta la stampa dei soli sottocconti
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATASTAMPA", "'" & strDataStampa & "'")
                        ' Aggiungo la data da passare come parametro in STQTOT dell'ultimo giorno del periodo preso in esame
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATA", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAINI", "'" & strDatIni & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "DATAFIN", "'" & strDatFin & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "ESCOMP", "'" & nEscomp & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOPREC", "'" & IIf(ckConfronta.Checked, "S", "N").ToString & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "BILGRUPPO", "'" & IIf(ckConsolidato.Checked, "**BILANCIO DI GRUPPO**", "").ToString & "'")
                        nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERCENTUALEINCIDENZA", "'S'")
                        If ckConfronta.Checked = True Then
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "' Confrontato con il periodo dal " & strConfDtIni & " al " & strConfDtFin & "'")
                        Else
                            nReportNumber = oMenu.PESetFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), "PERIODOCONFRONTO", "''")
                        End If
                        'imposta la selection
                        nReportNumber = oMenu.PESetSelectionFormula(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)), CrpeResolveFormula(Me, CType(objReport, Array).GetValue(2, nIndex), strSelection))
                        nReportNumber = oMenu.ReportPEVai(NTSCInt(CType(objReport, Array).GetValue(0, nIndex)))
                    Next
                End If
            Next


            ' The completion message appears only when more than one company was requested, even
            ' if some of them were skipped.
            If strDitte.Count > 1 Then oApp.MsgBoxInfo(oApp.Tr(Me, 127939835583750000, "Elaborazione completata"))

            ' The log is stopped before LogError is read. If errors were logged, the user can open
            ' the log file in Notepad.
            oCleBilc.LogStop()
            If oCleBilc.LogError = True Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127940796626250000, "Esistono dei messaggi nel file di log della Stampa Bilancio. Visualizzare il file?")) = DialogResult.Yes Then
                    Call NTSProcessStart("notepad", oCleBilc.LogFileName)
                End If
            End If


        Catch exc As Exception
            ' On an exception the log is stopped before GestError reports it. The Finally block
            ' calls LogStop again.
            oCleBilc.LogStop()
            Dim sErr As String = GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Cursor = Cursors.Default
            ' Runs on every exit path, clearing the temp tables even when an early validation
            ' return left them untouched.
            SvuotaTmpTable()
            ' Restores the printer flags that were changed for the second and later companies, so
            ' the next print starts with the default printer choice.
            oMenu.ReportSetprinter = True
            oMenu.ReportUseLastPrinter = False
            lbStatus.Text = ""
            oCleBilc.LogStop()
        End Try
    End Sub

End Class

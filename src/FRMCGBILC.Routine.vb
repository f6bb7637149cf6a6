' Drives a child form that prints accounting reports: it loads the current company's data, fills
' its option combos, keeps the comparison options in line with the chosen print types, picks the
' report files and stores the last choices as recent settings. LeggiDatiDitta asks the menu for a
' company, closes the form when none comes back, and shows the company-switch controls only when
' both returned flags are True. Remote entity events are routed by a ten-character prefix either
' to other child programs or to the preliminary-movements print. PreparaReport and MemorizzaRecent
' read the same print check boxes, so a new print type needs handling in both. Each method catches
' its own exceptions and passes them to CLN__STD.GestError.
Partial Public Class FRMCGBILC
    Inherits FRM__CHIL

#Region " Campi di Input "

#Region " Campi di Input: Variabili Globali "

    ''' <summary>
    ''' MemorizzaRecent stores its text as the recent "Economico" value.
    ''' </summary>
    Public WithEvents edContrCe As NTSTextBoxNum
    ''' <summary>
    ''' MemorizzaRecent stores its text as the recent "Patrimoniale" value.
    ''' </summary>
    Public WithEvents edContrSp As NTSTextBoxNum
    ''' <summary>
    ''' LeggiDatiDitta hides it unless the company selection returns both flags as True.
    ''' </summary>
    Public WithEvents tlbCambioDitta As NTSBarMenuItem
#End Region

#End Region

#Region " Eventi "

    ''' <summary>
    ''' Three exclusive states. With the balance sheet chosen, the options are enabled and their
    ''' values stay set. With the simplified form, only the comparison is enabled; the others are
    ''' disabled and unchecked. Otherwise, every comparison field is also reset to its default.
    ''' </summary>
    Public Overridable Sub GestisciFlagconfronti()
        Dim s As String
        Try
            If ckStBilancio.Checked = True Then
                GctlSetVisEnab(ckConfronta, False)
                GctlSetVisEnab(ckUltimoMese, False)
                GctlSetVisEnab(ckPercIncidenza, False)
                GctlSetVisEnab(ckEsponiSaldoIni, False)
            Else
                If ckStSemplif.Checked Then
                    GctlSetVisEnab(ckConfronta, False)
                    ' In this branch the three options are turned off by setting Enabled directly,
                    ' while ckConfronta goes through GctlSetVisEnab.
                    ckPercIncidenza.Enabled = False
                    ckUltimoMese.Enabled = False
                    ckEsponiSaldoIni.Enabled = False
                    ckPercIncidenza.Checked = False
                    ckUltimoMese.Checked = False
                    ckEsponiSaldoIni.Checked = False
                Else
                    ' Unlike the simplified branch, this one also empties both date fields,
                    ' selects optConfPrec and sets edConfAltro to "0", so a later return to
                    ' another state starts from these values. ckConfrontaElabPrel is disabled here
                    ' but its checked state is left as it is.
                    ckConfronta.Enabled = False
                    ckConfrontaElabPrel.Enabled = False
                    ckPercIncidenza.Enabled = False
                    ckUltimoMese.Enabled = False
                    ckEsponiSaldoIni.Enabled = False
                    edConfDtIni.Enabled = False
                    edConfDtFin.Enabled = False
                    optConfPrec.Enabled = False
                    optConfAltro.Enabled = False
                    edConfAltro.Enabled = False
                    ckConfronta.Checked = False
                    ckPercIncidenza.Checked = False
                    ckUltimoMese.Checked = False
                    ckEsponiSaldoIni.Checked = False
                    edConfDtIni.Text = ""
                    edConfDtFin.Text = ""
                    optConfPrec.Checked = True
                    edConfAltro.Text = "0"
                End If
            End If
        Catch Err As Exception
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns at once when IsMyThrowRemoteEvent is False, so even the base handler is skipped
    ''' then. Otherwise it dispatches on the first ten characters of TipoEvento and passes the rest
    ''' on as parameters.
    ''' </summary>
    Public Overrides Sub GestisciEventiEntity(ByVal sender As System.Object, ByRef e As NTSEventArgs)

        Dim s As String

        Try
            If IsMyThrowRemoteEvent() = False Then
                Exit Sub
            End If

            MyBase.GestisciEventiEntity(sender, e)

            ' The length is tested on the trimmed text, so a shorter string, or one padded with
            ' spaces up to ten, is skipped. Each prefix below is exactly ten characters long,
            ' colon included.
            If e.TipoEvento.Trim().Length < 10 Then
                Exit Sub
            End If
            s = e.TipoEvento.Substring(0, 10)

            If s = "CALCRATEI:" Then
                ' Example: "CALCRATEI:XYZ" opens this child with "XYZ" as its parameter string and
                ' passes e.Message along.
                Call oMenu.RunChild("BSCGGRAT", "CLSCGGRAT", oApp.Tr(Me, 128154848095441108, "Generazione Ratei e Risconti"), e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
            ElseIf s = "CALCAMMTI:" Then
                Call oMenu.RunChild("BSCECALC", "CLSCECALC", oApp.Tr(Me, 128154848119189132, "Calcolo ammortamenti"), e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
            ElseIf s = "CALCSTANZ:" Then
                Call oMenu.RunChild("BSVEPNSX", "CLSVEPNSX", oApp.Tr(Me, 128154848150749006, "Calcolo stanziamenti"), e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
            ElseIf s = "STPMOVPRE:" Then
                ' The remainder must hold at least two parts separated by ';'. "STPMOVPRE:A;B"
                ' passes "A" and "B". With no ';', index 1 throws, and the Catch sends the error
                ' to GestError.
                StampaMovimentiPreliminari(e.TipoEvento.Substring(10).Split(";")(0), e.TipoEvento.Substring(10).Split(";")(1))
            End If
            ' Reached for any prefix of ten characters, unmatched ones included, but not after the
            ' two early exits.
            Me.Cursor = Cursors.WaitCursor
        Catch Err As Exception
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub
    Public Overridable Sub LeggiDatiDitta(ByVal bFormLoad As Boolean)
        Dim bChangeDB As Boolean = False
        Dim bChangeDitta As Boolean = False
        Dim s As String
        Try
            ' bChangeDB and bChangeDitta start False. The consolidated controls are shown only when
            ' both are True after this call.
            DittaCorrente = oMenu.CambioDitta(oCallParams, DittaCorrente, "BNCGBILC", "", Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt, bChangeDB, bChangeDitta)
            ' An empty code from CambioDitta means no company was chosen, so the form closes
            ' before any company data is read.
            If DittaCorrente = "" Then
                Me.Close()
                Exit Sub
            End If
            ' The business object fills dttDitta for the returned company code.
            Call oCleBilc.LeggiDatiDitta(DittaCorrente, dttDitta)

            Me.Text = oMenu.SetCaptionDitt(DittaCorrente, Me.Text)
            optDittaCorrente.Checked = True

            ' Consolidated printing is forced off whenever company switching is not available, so
            ' ckConsolidato cannot stay checked from an earlier company.
            If bChangeDB = False Or bChangeDitta = False Then
                ckConsolidato.Checked = False
                tlbCambioDitta.Visible = False
                fmDitte.Visible = False
            Else
                GctlSetVisEnab(tlbCambioDitta, True)
                GctlSetVisEnab(fmDitte, True)
            End If

            ' Runs at the end of every call that gets a company, after the company-switch controls
            ' have been shown or hidden.
            Call GctlApplicaDefaultValue()

        Catch Err As Exception
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub

#End Region

#Region " Routine "

    ''' <summary>
    ''' Requests an instance ID from the menu for each temporary table the prints use. TSALDIC is
    ''' requested twelve times, once per field, so each lIITSaldic field holds the value of its own
    ''' call.
    ''' </summary>
    Public Overridable Sub LeggiInstidTmpTable()
        Try
            lIITBilanc = oMenu.GetTblInstId("TBILANC")
            lIITTvarirap = oMenu.GetTblInstId("TTVARIRAP")
            lIITSaldic = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic2 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic3 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic4 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic5 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic6 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic7 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic8 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic9 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic10 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic11 = oMenu.GetTblInstId("TSALDIC")
            lIITSaldic12 = oMenu.GetTblInstId("TSALDIC")
        Catch Err As Exception
            Dim s As String = CLN__STD.GestError(Err, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Resets all seven report file names first, so a print type left unchecked keeps an empty name
    ''' and only the checked ones get a file.
    ''' </summary>
    Public Overridable Sub PreparaReport()
        Dim s As String
        Try
            FileReportSez = ""
            FileReportBil = ""
            FileReportDet = ""
            FileReportSemp = ""
            FileReportIrpeg = ""
            FileReportIrap1 = ""
            FileReportIrap2 = ""
            If ckStSezCont.Checked Then
                FileReportSez = "BSCGBIL4.RPT"
            End If
            If ckStBilancio.Checked Then
                FileReportBil = "BSCGBIL1.RPT"
                If ckConfronta.Checked Or ckPercIncidenza.Checked Then
                    FileReportBil = "BSCGBIL1.RPT"
                End If
                'Esponi Iniziale
                If ckEsponiSaldoIni.Checked Then
                    ' Later tests override earlier ones. With both EsponiSaldoIni and UltimoMese
                    ' checked, FileReportBil ends as BSCGBIL3.RPT; with neither checked, it stays
                    ' BSCGBIL1.RPT.
                    FileReportBil = "BSCGBIL2.RPT"
                End If
                'Ultimo Mese
                If ckUltimoMese.Checked Then
                    FileReportBil = "BSCGBIL3.RPT"
                End If
            End If
            If ckStCliFor.Checked Then FileReportDet = "BSCGBILD.RPT"
            If ckStSemplif.Checked Then FileReportSemp = "BSCGBIL5.RPT"
            If ckStRaccordo.Checked Then FileReportIrpeg = "BSCGBIL6.RPT"
            If ckStIrap1.Checked Then FileReportIrap1 = "BSCGBIL7.RPT"
            If ckStIrap2.Checked Then FileReportIrap2 = "BSCGBIL8.RPT"
        Catch Err As Exception
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills five combos from in-memory tables that hold an integer "cod" and a text "val". Because
    ''' ValueMember is "cod", the selected value is the integer code, not the caption.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dttMastriClassi As DataTable
        Dim dttGruppiMastriClassi As DataTable
        Dim dttGruppiSottMastriClas As DataTable
        Dim dttOrdinaCliFor As DataTable
        Dim dttTipoAmm As DataTable
        Dim Err As Exception
        Dim s As String
        Try
            dttMastriClassi = New DataTable
            dttMastriClassi.Columns.Add("cod", GetType(Integer))
            dttMastriClassi.Columns.Add("val", GetType(String))
            dttMastriClassi.Rows.Add(1, "Solo sottoconti")
            dttMastriClassi.Rows.Add(2, "Sottoconti e mastri")
            dttMastriClassi.Rows.Add(3, "Sottoconti, mastri e classi")
            dttMastriClassi.Rows.Add(4, "Mastri e classi")
            cbStSezCont.DataSource = dttMastriClassi
            cbStSezCont.ValueMember = "cod"
            cbStSezCont.DisplayMember = "val"

            dttGruppiSottMastriClas = New DataTable
            dttGruppiSottMastriClas.Columns.Add("cod", GetType(Integer))
            dttGruppiSottMastriClas.Columns.Add("val", GetType(String))
            dttGruppiSottMastriClas.Rows.Add(1, "Solo sottoconti")
            dttGruppiSottMastriClas.Rows.Add(2, "Sottoconti e mastri")
            dttGruppiSottMastriClas.Rows.Add(3, "Sottoconti, mastri e classi")
            dttGruppiSottMastriClas.Rows.Add(4, "Sottoconti, mastri, classi e gruppi")
            dttGruppiSottMastriClas.Rows.Add(5, "Mastri e classi")
            cbStBilancio.DataSource = dttGruppiSottMastriClas
            cbStBilancio.ValueMember = "cod"
            cbStBilancio.DisplayMember = "val"

            ' Holds the same rows as the cbStBilancio list but is a separate DataTable, so the two
            ' combos do not share one binding position.
            dttGruppiMastriClassi = New DataTable
            dttGruppiMastriClassi.Columns.Add("cod", GetType(Integer))
            dttGruppiMastriClassi.Columns.Add("val", GetType(String))
            dttGruppiMastriClassi.Rows.Add(1, "Solo sottoconti")
            dttGruppiMastriClassi.Rows.Add(2, "Sottoconti e mastri")
            dttGruppiMastriClassi.Rows.Add(3, "Sottoconti, mastri e classi")
            dttGruppiMastriClassi.Rows.Add(4, "Sottoconti, mastri, classi e gruppi")
            dttGruppiMastriClassi.Rows.Add(5, "Mastri e classi")
            cbMensilizzato.DataSource = dttGruppiMastriClassi
            cbMensilizzato.ValueMember = "cod"
            cbMensilizzato.DisplayMember = "val"

            dttOrdinaCliFor = New DataTable
            dttOrdinaCliFor.Columns.Add("cod", GetType(Integer))
            dttOrdinaCliFor.Columns.Add("val", GetType(String))
            dttOrdinaCliFor.Rows.Add(1, "Ordine di codice")
            dttOrdinaCliFor.Rows.Add(2, "Ordine alfabetico")
            cbStCliFor.DataSource = dttOrdinaCliFor
            cbStCliFor.ValueMember = "cod"
            cbStCliFor.DisplayMember = "val"

            dttTipoAmm = New DataTable
            dttTipoAmm.Columns.Add("cod", GetType(Integer))
            dttTipoAmm.Columns.Add("val", GetType(String))
            ' Codes in this list start at 0, while the other lists start at 1.
            dttTipoAmm.Rows.Add(0, "Come da cespite")
            dttTipoAmm.Rows.Add(1, "Normale")
            dttTipoAmm.Rows.Add(2, "Anticipato")
            dttTipoAmm.Rows.Add(3, "Accelerato")
            dttTipoAmm.Rows.Add(4, "Ridotto")
            dttTipoAmm.Rows.Add(5, "Simulato")
            dttTipoAmm.Rows.Add(6, "A Mannaia")
            cbTipoAmm.DataSource = dttTipoAmm
            cbTipoAmm.ValueMember = "cod"
            cbTipoAmm.DisplayMember = "val"
        Catch Err
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the four account fields as text and each print check box as "1" or "0" under section
    ''' RECENT of BSCGBILC. Every key is written on each call, so an unchecked box overwrites an
    ''' earlier "1".
    ''' </summary>
    Public Overridable Sub MemorizzaRecent()
        Dim s As String
        Try
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Patrimoniale", edContrSp.Text)
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Economico", edContrCe.Text)
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Ordine", edContrCo.Text)
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Riepilogativi", edContrCr.Text)
            If ckStSezCont.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "0")
            If ckStBilancio.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "0")
            If ckStCliFor.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "0")
            If ckStSemplif.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSemp", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSemp", "0")
            If ckStRaccordo.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIIRR", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIIRR", "0")
            If ckStIrap1.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAP", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAP", "0")
            If ckStIrap2.Checked Then oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAPanalitico", "1") Else oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaIRAPanalitico", "0")
        Catch Err As Exception
            s = CLN__STD.GestError(Err, Me)
        End Try
    End Sub

#End Region

End Class

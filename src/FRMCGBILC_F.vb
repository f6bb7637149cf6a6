' A Windows Forms child window that gathers balance-print options, has the CLECGBILC entity
' (oCleBilc) fill working tables, and then either drives report jobs, opens the FRMCGBIGR grid
' form or writes a fixed-width text file from those tables. Init must run first because it creates
' the entity that every later step uses. The Load and ActivatedFirst events then fill the combos,
' restore the last checkbox choices and resolve DittaCorrente. Stampa and StampaGriglia both pass
' the same long option list to oCleBilc.Elabora. The three lIIT instance ids are shared with the
' entity, the grid form and every report selection formula, so all of them read the same rows.
Imports SytaVan.CLN__STD

Partial Class FRMCGBILC_F
    Inherits FRM__CHIL

#Region " Local variables "
    ''' <summary>
    ''' Fixed values that are only exposed through the read-only properties below and handed
    ''' unchanged to oMenu.CambioDitta in LeggiDatiDitta.
    ''' </summary>
    Private Moduli_P As Integer = 1
    Private ModuliExt_P As Integer = 1024
    Private ModuliSup_P As Integer = 0
    Private ModuliSupExt_P As Integer = 0
    Private ModuliPtn_P As Integer = 0
    Private ModuliPtnExt_P As Integer = 0

#End Region


    ''' <summary>
    ''' Created by reflection in Init and shared with FRMCGBIGR through InitEntity, so the grid form
    ''' reads through the same object that ran Elabora.
    ''' </summary>
    Public oCleBilc As CLECGBILC
    Public oCallParams As SytaVan.CLE__CLDP
    ''' <summary>
    ''' Filled by oCleBilc.LeggiDatiDitta in LeggiDatiDitta; nothing else in this form writes to it.
    ''' </summary>
    Public dttDitta As New DataTable
    ''' <summary>
    ''' Report file names for each print section; an empty string makes Stampa skip that section.
    ''' PreparaReport clears all seven and then sets them from the checkboxes.
    ''' </summary>
    Public FileReportSez As String = ""
    Public FileReportBil As String = ""
    Public FileReportDet As String = ""
    Public FileReportSemp As String = ""
    Public FileReportIrpeg As String = ""
    Public FileReportIrap1 As String = ""
    Public FileReportIrap2 As String = ""
    ''' <summary>
    ''' Instance ids for the TBILANC, TSALDIC and TTVARIRAP working tables, taken in Load and handed
    ''' back through ResetTblInstId on close and after each run. The same numbers are given to
    ''' Elabora and written into each selection formula's instid test, so a report only sees rows
    ''' from this form's run.
    ''' </summary>
    Public lIITBilanc As Integer = 0
    Public lIITSaldic As Integer = 0
    Public lIITTvarirap As Integer = 0


#Region " Default for property"
    ''' <summary>
    ''' Read-only views of the private fields above, read only by the CambioDitta call in
    ''' LeggiDatiDitta.
    ''' </summary>
    Public ReadOnly Property Moduli() As Integer
        Get
            Return Moduli_P
        End Get
    End Property
    Public ReadOnly Property ModuliExt() As Integer
        Get
            Return ModuliExt_P
        End Get
    End Property
    Public ReadOnly Property ModuliSup() As Integer
        Get
            Return ModuliSup_P
        End Get
    End Property
    Public ReadOnly Property ModuliSupExt() As Integer
        Get
            Return ModuliSupExt_P
        End Get
    End Property
    Public ReadOnly Property ModuliPtn() As Integer
        Get
            Return ModuliPtn_P
        End Get
    End Property
    Public ReadOnly Property ModuliPtnExt() As Integer
        Get
            Return ModuliPtnExt_P
        End Get
    End Property
#End Region

#Region "Metodi Base della Maschera"
    ''' <summary>
    ''' Wires the form to its menu and parameters, builds the designer controls, creates the entity
    ''' by reflection and returns the result of the entity's own Init; this must run before the form
    ''' is shown.
    ''' </summary>
    Public Function Init(ByRef Menu As SytaVan.CLE__MENU, _
                         ByRef Param As SytaVan.CLE__CLDP, _
                         Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As SytaVan.CLE__EVNT = Nothing) As Boolean

        Dim strModule As String
        Dim oNTSEntity As Object
        Dim EntityName As String
        Dim strTmp As String

        ' oApp comes from the menu, and the message and translation calls below depend on it, so
        ' these assignments must come first.
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta argument falls back to the application's current DittaCorrente;
        ' LeggiDatiDitta may still change it later through CambioDitta.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        '   #############################################################
        '   ### istanzio oggetti globali (NON "istanziabili" da ini   ###
        '   ###            DA NON SPOSTARE ...                      #####
        '   #############################################################
        Call InitializeComponent()
        'questo per il ridimensionamento della maschera 
        MinimumSize = Size

        ' ********************************************************************************************
        ' istanzio la Entity specifica tramite reflection
        ' ********************************************************************************************
        strModule = "BECGBILC"
        ' The module and entity names are looked up under the server and network directories;
        ' strTmp receives the error text when the lookup fails.
        EntityName = "BNCGBILC"
        strTmp = ""
        oNTSEntity = Nothing
        ' On failure the message joins the translated prefix with strTmp, and Init returns False
        ' without touching oCleBilc, which then stays Nothing.
        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, EntityName, strModule, oNTSEntity, strTmp) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 127936216928615572, "ERRORE in fase di creazione Entity:" & vbCrLf) & strTmp)
            Init = False
            Exit Function
        End If
        ' assegno al riferimento specifico l'oggetto appena creato
        oCleBilc = oNTSEntity
        ' Menu.Remoting decides for this entity name whether it runs remotely, and fills
        ' strRemoteServer and strRemotePort, which are passed on to the entity's Init.
        bRemoting = Menu.Remoting(EntityName, strRemoteServer, strRemotePort)
        ' The handler is attached before the entity's Init is called, so events the entity raises
        ' from then on reach GestisciEventiEntity.
        AddHandler oCleBilc.RemoteEvent, AddressOf GestisciEventiEntity

        ' NTSScript and the menu's shared oCleComm are passed through, so the form's script and
        ' the entity use the same objects.
        Return oCleBilc.Init(oApp, NTSScript, oMenu.oCleComm, , bRemoting, strRemoteServer, strRemotePort)

    End Function

    ' #################################################################################################################
    ' ### GESTIONE DEGLI EVENTI COMPLESSI
    ' ##################################################################################################################
    Public Overrides Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)

        ' Handles the entity's events: after the base handler runs, the first ten characters of
        ' TipoEvento pick an action and the rest is its payload. For example, "CALCAMMTI:ABC"
        ' opens the BSCECALC child with "ABC" as its argument and e.Message as further input.
        Dim strError As String

        Try

            ' Events that this form did not raise itself are dropped before the base class sees
            ' them.
            If Me.IsMyThrowRemoteEvent() = False Then
                Exit Sub
            End If

            Call MyBase.GestisciEventiEntity(sender, e)

            ' Any tag shorter than ten characters is ignored after the base handler has run; this
            ' check also keeps Substring(0, 10) below from throwing.
            If e.TipoEvento.Trim.Length < 10 Then
                Exit Sub
            End If

            ' Each tag includes its trailing colon, so the ten-character prefix matches it exactly
            ' and Substring(10) is the payload.
            Dim EvName As String = e.TipoEvento.Substring(0, 10)

            '-------------------------AVVIOCALC-------------------------
            If EvName = "CALCRATEI:" Then
                ' The three CALC tags differ only in which child module and class are opened and
                ' in the caption; each passes the payload and e.Message the same way.
                oMenu.RunChild("BSCGGRAT", _
                               "CLSCGGRAT", _
                               oApp.Tr(Me, 128154848095441108, "Generazione Ratei e Risconti"), _
                               e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
                '--------------------------------------------------------------
            ElseIf EvName = "CALCAMMTI:" Then
                '*-------------------------Calcolo Ammortamenti----------------*
                'faccio partire un figlio
                oMenu.RunChild("BSCECALC", _
                               "CLSCECALC", _
                               oApp.Tr(Me, 128154848119189132, "Calcolo ammortamenti"), _
                               e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
                '-------------------------------------------------------------*
            ElseIf EvName = "CALCSTANZ:" Then
                '*-------------------------Calcolo stanziamenti----------------*
                'faccio partire un figlio
                oMenu.RunChild("BSVEPNSX", _
                               "CLSVEPNSX", _
                               oApp.Tr(Me, 128154848150749006, "Calcolo stanziamenti"), _
                               e.TipoEvento.Substring(10), "", "", Nothing, e.Message, True, True)
                '-------------------------------------------------------------*
            ElseIf EvName = "STPMOVPRE:" Then
                ' The payload must contain at least one ';'. Without it, index 1 of Split is out
                ' of range and the exception goes to GestError in the Catch. The return value is
                ' not used.
                StampaMovimentiPreliminari(e.TipoEvento.Substring(10).Split(";"c)(0), e.TipoEvento.Substring(10).Split(";"c)(1))
            End If

            ' The cursor is set for every tag of ten or more characters, whether or not it matched
            ' one of the branches above.
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the three combos to small in-memory tables: ValueMember holds the integer "cod" and
    ''' DisplayMember the text. The codes matter elsewhere: 1 means sub-accounts only in both print
    ''' combos, and 5 means masters and classes in cbStBilancio.
    ''' </summary>
    Public Overridable Sub CaricaCombo()

        Try

            '--------------Stampa sez. contrapposte---------------------
            Dim tblCombo As New DataTable
            tblCombo.Columns.Add("cod", GetType(Integer))
            tblCombo.Columns.Add("val", GetType(String))

            ' Codes 1–4 here feed Elabora's last integer argument and the SOLO_SOTTOCONTI formula,
            ' where only code 1 yields 'S'.
            tblCombo.Rows.Add(1, "Solo sottoconti")
            tblCombo.Rows.Add(2, "Sottoconti e mastri")
            tblCombo.Rows.Add(3, "Sottoconti, mastri e classi")
            tblCombo.Rows.Add(4, "Mastri e classi")

            cbStSezCont.DataSource = tblCombo
            cbStSezCont.ValueMember = "cod"
            cbStSezCont.DisplayMember = "val"
            '-----------------------------------------------------------------

            '------------------Stampa Bilancio------------------------
            Dim tblCombo2 As New DataTable
            tblCombo2.Columns.Add("cod", GetType(Integer))
            tblCombo2.Columns.Add("val", GetType(String))

            ' Code 5 makes Stampa and StampaGriglia call CancellaSottoconti and is shown to the
            ' grid as type 3. Codes 1–3 choose which SA_TIPO values Stampa's Bilancio filter
            ' excludes, and code 4 adds no type filter.
            tblCombo2.Rows.Add(1, "Solo sottoconti")
            tblCombo2.Rows.Add(2, "Sottoconti e mastri")
            tblCombo2.Rows.Add(3, "Sottoconti, mastri e classi")
            tblCombo2.Rows.Add(4, "Sottoconti, mastri, classi e gruppi")
            tblCombo2.Rows.Add(5, "Mastri e classi")

            cbStBilancio.DataSource = tblCombo2
            cbStBilancio.ValueMember = "cod"
            cbStBilancio.DisplayMember = "val"
            '-----------------------------------------------------------------

            '------------------Stampa dettaglio clienti/fornitori------------------------
            Dim tblCombo3 As New DataTable
            tblCombo3.Columns.Add("cod", GetType(Integer))
            tblCombo3.Columns.Add("val", GetType(String))

            ' Code 1 sorts the customer/supplier detail by SA_CONTO; any other code sorts it by
            ' SA_DESCR.
            tblCombo3.Rows.Add(1, "Ordine di codice")
            tblCombo3.Rows.Add(2, "Ordine alfabetico")

            cbStCliFor.DataSource = tblCombo3
            cbStCliFor.ValueMember = "cod"
            cbStCliFor.DisplayMember = "val"
            '-----------------------------------------------------------------

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    'personalizzati per la maschera
    Public Overridable Sub InitControls()

        ' Everything in between runs inside InitControlsBeginEndInit(False/True). The final True
        ' call is outside the Try, so it runs even when setup throws.
        Call InitControlsBeginEndInit(Me, False)

        Try
            Try
                tlbZoom.GlyphPath = oApp.ChildImageDir & "\zoom.gif"
                tlbStrumenti.GlyphPath = oApp.ChildImageDir & "\options.gif"
                tlbStampa.GlyphPath = oApp.ChildImageDir & "\print.gif"
                tlbStampaVideo.GlyphPath = oApp.ChildImageDir & "\prnscreen.gif"
                tlbStampaGriglia.GlyphPath = oApp.ChildImageDir & "\prngrid.gif"
                tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
            Catch ex As Exception
            End Try

            ' ************************************************************************
            '   inizializza tooltip dei bottoni (se presenti)
            ' ************************************************************************
            tlbMain.NTSSetToolTip()

            '*-----------------inizio tooltippatura Controlli-----------------*
            optRiepForn.NTSSetParam(oMenu, oApp.Tr(Me, 128230022350628902, "Riepiloga: fornitori"), "S")
            optRiepCli.NTSSetParam(oMenu, oApp.Tr(Me, 128230022350785075, "Riepiloga: clienti"), "S")
            optRiepNo.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351097421, "Riepiloga: messuno"), "S")
            optRiepSi.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351253594, "Riepiloga: tutti"), "S")
            edDatFin.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351409767, "Data fine"), True)
            edDatIni.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351565940, "Data inizio"), True)
            ' The year field takes up to 4 digits in the range 0–9999, and "0" is the value Stampa
            ' treats as "not entered" when optEsAltro is chosen.
            edEsAltro.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351722113, "Esercizio da elaborare"), "0", 4, 0, 9999)
            optEsAltro.NTSSetParam(oMenu, oApp.Tr(Me, 128230022351878286, "Esercizio da elaborare: altro"), "S")
            optEsPrec.NTSSetParam(oMenu, oApp.Tr(Me, 128230022352034459, "Esercizio da elaborare: precedente"), "S")
            optEsCorr.NTSSetParam(oMenu, oApp.Tr(Me, 128230022352190632, "Esercizio da elaborare: corrente"), "S")
            ckStSezCont.NTSSetParam(oMenu, oApp.Tr(Me, 128230022352346805, "Stampa bilancio a sezioni contrapposte"), "S", "N")
            cbStBilancio.NTSSetParam(oApp.Tr(Me, 128230022352502978, "Stampa bilancio"))
            cbStSezCont.NTSSetParam(oApp.Tr(Me, 128230022352659151, "Stampa bilancio a sez. contrapposte"))
            cbStCliFor.NTSSetParam(oApp.Tr(Me, 128230022352815324, "Stampa dettaglio clienti/fornitori"))
            ckStCliFor.NTSSetParam(oMenu, oApp.Tr(Me, 128230022352971497, "Stampa dettaglio clienti/fornitori"), "S", "N")
            ckStBilancio.NTSSetParam(oMenu, oApp.Tr(Me, 128230022353127670, "Stampa bilancio"), "S", "N")
            ckNoChius.NTSSetParam(oMenu, oApp.Tr(Me, 128230022358437552, "Non considerare le registrazioni di chiusura"), "S", "N")
            ckConsPeriodoPrec.NTSSetParam(oMenu, oApp.Tr(Me, 128230022359218417, "Considera periodo precedente"), "S", "N")
            ckAncheIntegrative.NTSSetParam(oMenu, oApp.Tr(Me, 130136132317188522, "Considera anche registrazioni 'Integrative'"), "S", "N")
            '*-----------------------------------------------------------------*

            'gestione custom della script di controllo dati
            Call NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Call InitControlsBeginEndInit(Me, True)
    End Sub
    ''' <summary>
    ''' Combos must be filled before InitControls and before any SelectedValue is set, because the
    ''' defaults below pick rows by code.
    ''' </summary>
    Public Overridable Sub FRMCGBILC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Call CaricaCombo()
            Call InitControls()

            ' Everything starts disabled and the combos are set to code 2. The checkbox restore
            ' below then raises CheckedChanged, which enables each combo whose box comes back
            ' checked.
            edEsAltro.Enabled = False
            ckNoChius.Checked = False
            cbStSezCont.Enabled = False
            cbStBilancio.Enabled = False
            cbStCliFor.Enabled = False

            ' These SelectedValue assignments raise the combo change handlers. Since neither code
            ' is "1", the riepiloga frame is enabled through GctlSetVisEnab.
            cbStSezCont.SelectedValue = "2"
            cbStBilancio.SelectedValue = "2"
            optRiepSi.Checked = True

            lbStatus.Text = ""

            ' Each flag is stored as "1" or "0" by MemorizzaRecent, and any stored value other
            ' than "0" restores the box as checked.
            ckStSezCont.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "0", " ", "0") = "0", False, True)
            ckStBilancio.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "0", " ", "0") = "0", False, True)
            ckStCliFor.Checked = IIf(oMenu.GetSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "0", " ", "0") = "0", False, True)

            ' The instance ids are taken here once per form and given back in FormClosing. Stampa
            ' and StampaGriglia also reset them after each run while keeping the same numbers.
            lIITBilanc = oMenu.GetTblInstId("TBILANC", False)
            lIITSaldic = oMenu.GetTblInstId("TSALDIC", False)
            lIITTvarirap = oMenu.GetTblInstId("TTVARIRAP", False)

            ' Runs last so the rules can override the enabled states set above.
            GctlSetRoules()

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' The company is resolved on first activation rather than on Load, so CambioDitta can close
    ''' the window when no company is chosen.
    ''' </summary>
    Public Overridable Sub FRMCGBILC_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst

        Dim strError As String

        Try

            LeggiDatiDitta(True)

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Hands back the three working-table instance ids reserved in Load; any exception is logged
    ''' and the close goes ahead.
    ''' </summary>
    Public Overridable Sub FRMCGBILC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            oMenu.ResetTblInstId("TBILANC", False, lIITBilanc)
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic)
            oMenu.ResetTblInstId("TTVARIRAP", False, lIITTvarirap)
        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

#Region " Routine di preparazione e messa in linea dei Report"

    ''' <summary>
    ''' Turns the three print checkboxes into report file names; Stampa runs each section whose name
    ''' is not empty.
    ''' </summary>
    Public Overridable Sub PreparaReport()
        Dim strError As String
        Try
            ' The other four names are cleared as well, so a section never carries a file name
            ' over from a previous run.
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
            End If

            If ckStCliFor.Checked Then
                FileReportDet = "BSCGBILD.RPT"
            End If

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " Routine Generali della Maschera"
    ''' <summary>
    ''' Runs one print pass: it validates the options and saves them, lets Elabora fill the working
    ''' tables, then configures and starts each selected report. nDestin is passed straight to
    ''' ReportPEInit; tlbStampa passes 1 and tlbStampaVideo passes 0. Any Exit Sub inside the Try
    ''' still goes through Finally, which resets the instance ids, restores the printer flags and
    ''' clears the status label.
    ''' </summary>
    Public Overridable Sub Stampa(ByVal nDestin As Integer)

        Dim strError As String
        Dim nRetCode As Integer = 0
        Dim strClause As String = ""
        Dim strDataStampa As String = ""
        Dim nEscomp As Integer = 0
        Dim nProgSt As Integer = 0
        Dim dSaldoAUTILECIV As Decimal = 0
        Dim strWhere As String = ""
        Dim strDatIni As String = ""
        Dim strDatFin As String = ""
        Dim strDescEsPrec As String = ""
        Dim dtCalcoloEsPrec As String = ""
        Dim blnIntegra As Boolean = False

        Try

            '   ***** VALIDA *****
            Call ValidaLastControl()
            ' The checkbox choices are saved before the checks below, so a run refused for having
            ' no print type still remembers them.
            Call MemorizzaRecent()

            ' All three boxes must not be off at once; for example, only the CliFor detail checked
            ' is enough to continue.
            If Not ckStSezCont.Checked And Not ckStBilancio.Checked And Not ckStCliFor.Checked Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 127939826918437500, "Selezionare almeno un tipo di stampa"))
                Exit Sub
            End If

            ' With "Altro" chosen, the year must be something other than the "0" that
            ' optEsAltro_CheckedChanged writes when the option is left.
            If optEsAltro.Checked = True And edEsAltro.Text = "0" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127940805792031250, "Se è selezionato come esercizio da analizzare 'Altro' occorre impostare il numero dell'esercizio nell'apposita casella"))
                Exit Sub
            End If

            ' blnIntegra is set when either print combo is at code 1. It tests both combos once
            ' either box is ticked, which works because unchecking a box resets its combo to code
            ' 2.
            If ckStSezCont.Checked = True Or ckStBilancio.Checked = True Then
                If cbStSezCont.SelectedValue.ToString = "1" Or cbStBilancio.SelectedValue.ToString = "1" Then
                    blnIntegra = True
                End If
            End If

            '---------------------------------------------------------------------------------- 
            '   ** Preparo Report **
            Call PreparaReport()

            Me.Cursor = Cursors.WaitCursor

            ' When the log cannot be started nothing is processed, but Finally still runs its
            ' resets.
            If Not oCleBilc.LogStart("BNCGBILC", "Stampa Bilancio") Then
                Exit Sub
            End If

            ' The whole elaboration and all reports depend on this company check; the completion
            ' message further down is shown either way.
            If CanExecuteDitt(DittaCorrente, False) Then

                If nProgSt > 0 Then
                    System.Threading.Thread.Sleep(5000)
                    oMenu.ReportSetprinter = False
                    oMenu.ReportUseLastPrinter = True
                End If
                lbStatus.Text = oApp.Tr(Me, 128744139136326000, "Elaborazione ditta |" & DittaCorrente & "| in corso ...")
                lbStatus.Refresh()

                '   ** Selection Formula Iniziale
                strDatIni = edDatIni.Text
                strDatFin = edDatFin.Text
                strDescEsPrec = ""
                dtCalcoloEsPrec = ""

                ' The first integer picks the year: "0" for current, "-1" for previous, otherwise
                ' the year typed. For example, optEsPrec gives -1. The riepiloga integer is 0 for
                ' all, 1 for none, 2 for customers and 3 for suppliers. nEscomp and
                ' dSaldoAUTILECIV start at 0, and whatever they hold after this call is what the
                ' report formulas receive.
                If oCleBilc.Elabora(DittaCorrente, _
                                    False, _
                                    NTSCInt(IIf(optEsCorr.Checked, "0", IIf(optEsPrec.Checked, "-1", edEsAltro.Text)).ToString), _
                                    strDatIni, _
                                    strDatFin, _
                                    IIf(ckAncheIntegrative.Checked, "E", "N").ToString, _
                                    NTSCInt(IIf(optRiepSi.Checked, 0, IIf(optRiepNo.Checked, 1, IIf(optRiepCli.Checked, 2, 3)))), _
                                    False, False, False, False, _
                                    "0", strDescEsPrec, dtCalcoloEsPrec, _
                                    False, False, False, False, _
                                    "", "", _
                                    False, False, False, False, False, False, False, 0, False, False, 0, 0, 0, 0, _
                                    ckConsPeriodoPrec.Checked, _
                                    False, False, False, ckNoChius.Checked, "", False, 0, "", False, _
                                    nEscomp, dSaldoAUTILECIV, lIITBilanc, lIITSaldic, lIITTvarirap, blnIntegra, _
                                    ckStSezCont.Checked, NTSCInt(cbStSezCont.SelectedValue), False) Then

                    ' For masters and classes (code 5) the entity removes sub-account rows under
                    ' lIITSaldic before any report reads TSALDIC.
                    If ckStBilancio.Checked = True And NTSCInt(cbStBilancio.SelectedValue) = 5 Then
                        oCleBilc.CancellaSottoconti(lIITSaldic)
                    End If

                    ' ------------ Stampa Bilancio a sezioni contrapposte --------------
                    If FileReportSez <> "" Then
                        ' Every selection starts from the company code and the instance id, so
                        ' rows from other runs or companies in the same working table are
                        ' excluded.
                        strWhere = "{TBILANC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TBILANC.instid} = " & lIITBilanc

                        Dim Formule As Object
                        ' ReportPEInit returns a two-dimensional array or Nothing. On Nothing the
                        ' whole method exits, so later sections are skipped and only Finally runs.
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports1", " ", 0, nDestin, FileReportSez, False, "Bilancio contabile a sezioni contrapposte", False)
                        If Formule Is Nothing Then Exit Sub
                        ' Each second-dimension index from 1 upward is one report job. Element (0,
                        ' I) is the job number given to every PE call, and element (2, I) is the
                        ' report's stored selection, which CrpeResolveFormula merges with
                        ' strWhere.
                        For I As Integer = 1 To UBound(Formule, 2)
                            ' Text formulas are sent as quoted literals, e.g. nEscomp = 7 becomes
                            ' "'7'" and code 1 becomes "'S'".
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))
                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If

                    ' ------------ Stampa Bilancio --------------
                    If FileReportBil <> "" Then
                        ' The type filter builds on the base clause. For example, company "AB",
                        ' lIITSaldic = 7, code 2 and optRiepCli give "{TSALDIC.codditt} = 'AB' And
                        ' {TSALDIC.instid} = 7 And Not ({TSALDIC.SA_TIPO} In ['G', 'X']) And
                        ' Not({TSALDIC.SA_TIPO} In ['C'])".
                        strWhere = "{TSALDIC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TSALDIC.instid} = " & lIITSaldic

                        ' Code 4 matches no case, so no SA_TIPO exclusion is added for it.
                        Select Case NTSCInt(cbStBilancio.SelectedValue.ToString)
                            Case 1
                                strWhere = strWhere & " And Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X'])"
                            Case 2
                                strWhere = strWhere & " And Not ({TSALDIC.SA_TIPO} In ['G', 'X'])"
                            Case 3, 5
                                strWhere = strWhere & " And Not ({TSALDIC.SA_TIPO} In ['G'])"
                        End Select

                        ' At most one riepiloga option is checked, so at most one of these three
                        ' clauses is added. optRiepNo adds none, which leaves both 'C' and 'F'
                        ' rows in.
                        If optRiepSi.Checked = True Then
                            strWhere = strWhere & " And Not({TSALDIC.SA_TIPO} In ['C', 'F'])"
                        End If

                        If optRiepCli.Checked = True Then
                            strWhere = strWhere & " And Not({TSALDIC.SA_TIPO} In ['C'])"
                        End If

                        If optRiepForn.Checked = True Then
                            strWhere = strWhere & " And Not({TSALDIC.SA_TIPO} In ['F'])"
                        End If

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports2", " ", 0, nDestin, FileReportBil, False, "Bilancio contabile", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATA", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOPREC", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERCENTUALEINCIDENZA", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "MASTRI_E_CLASSI", IIf(NTSCInt(cbStBilancio.SelectedValue) = 5, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOCONFRONTO", "''")

                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))
                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If

                    ' ------------ Stampa Dettaglio --------------
                    If FileReportDet <> "" Then
                        ' The detail keeps only 'C' and 'F' rows of this run, whatever riepiloga
                        ' option is chosen.
                        strWhere = "{TSALDIC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TSALDIC.instid} = " & lIITSaldic & " And " & _
                                       "{TSALDIC.SA_TIPO} In ['C', 'F']"

                        '"Solo movimenti con saldo (dare o avere) diversi da 0
                        strWhere = strWhere & " And {TSALDIC.SA_SALDO} <> 0"

                        ' Code "1" sorts by account code, any other value by description. The sort
                        ' is applied as sort field 0.
                        If cbStCliFor.SelectedValue.ToString = "1" Then
                            strClause = "{TSALDIC.SA_CONTO}"
                        Else
                            strClause = "{TSALDIC.SA_DESCR}"
                        End If

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports3", " ", 0, nDestin, FileReportDet, False, "Dettaglio Clielnti/Fornitori", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))
                            nRetCode = oMenu.PESetNthSortField(NTSCInt(Formule.GetValue(0, I)), 0, strClause, 1)
                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If


                    ' ------------ Stampa Semplificata Bilancio --------------
                    'ADESSO SI CHIAMA STAMPA SEMPLIFICATA
                    If FileReportSemp <> "" Then
                        ' Here the riepiloga option picks between two alternatives that join
                        ' TSALDIC to Tabmast.tb_tipomast. For example, with optRiepCli a row
                        ' passes if its master type is not 'C' and its SA_TIPO is none of G, M or
                        ' X, or if its master type is 'C' and its SA_TIPO is 'M'.
                        strWhere = "{TSALDIC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TSALDIC.instid} = " & lIITSaldic

                        ' optRiepNo instead excludes G, M and X rows and those whose
                        ' anagra.an_contrsemp is '3', treating a null as passing.
                        If optRiepSi.Checked = True Then
                            strWhere = strWhere & " And (({Tabmast.tb_tipomast} = 'S' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                                                   "     ({Tabmast.tb_tipomast} <> 'S' And {TSALDIC.SA_TIPO} = 'M')) "
                        End If

                        If optRiepNo.Checked = True Then
                            strWhere = strWhere & " And Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X']) And (isnull({anagra.an_contrsemp}) Or {anagra.an_contrsemp} <> '3') "
                        End If

                        If optRiepCli.Checked = True Then
                            strWhere = strWhere & " And (({Tabmast.tb_tipomast} <> 'C' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                                                   "     ({Tabmast.tb_tipomast} = 'C' And {TSALDIC.SA_TIPO} = 'M')) "
                        End If

                        If optRiepForn.Checked = True Then
                            strWhere = strWhere & " And (({Tabmast.tb_tipomast} <> 'F' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                                                   "     ({Tabmast.tb_tipomast} = 'F' And {TSALDIC.SA_TIPO} = 'M')) "
                        End If

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports5", " ", 0, nDestin, FileReportSemp, False, "Bilancio contabile semplificate", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATA", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOPREC", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERCENTUALEINCIDENZA", "'S'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOCONFRONTO", "''")

                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))

                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If

                    ' ------------ Stampa IRPEG - Raccordo Civilistico --------------
                    '   Questo report viene usato per la stampa della pagina 3 che mostra 
                    '   il raccordo tra conti civilistici e fiscali (abitualmente per i bilanci in forma abbreviata)
                    If FileReportIrpeg <> "" Then
                        ' Only rows with a non-zero sa_indiidd in sa_sezbil 2 are kept, with G, M
                        ' and X rows excluded. UTILECIV receives the saldo returned by Elabora,
                        ' formatted through CDblSQL.
                        strWhere = "{TSALDIC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TSALDIC.instid} = " & lIITSaldic & " And " & _
                                   "Not ({TSALDIC.SA_TIPO} In ['G', 'M', 'X']) And " & _
                                   "{TSALDIC.sa_indiidd} <> 0 And " & _
                                   "{TSALDIC.sa_sezbil} = 2 "

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports6", " ", 0, nDestin, FileReportIrpeg, False, "Raccordo Civilistico / Fiscale (IIRR)", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATA", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "UTILECIV", CDblSQL(dSaldoAUTILECIV.ToString))

                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))

                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If

                    ' ------------ Stampa IRAP - Prospetto 1----------------------
                    '   Anzichè usare la tabella TSALDIC viene usata la tabella di appoggio TTVARIRAP in cui
                    '   sono salvati i dati
                    If FileReportIrap1 <> "" Then

                        ' The isnull tests also let rows whose codditt or instid is null through,
                        ' so the match is not limited to this company's instance.
                        strWhere = "(isnull({TTVARIRAP.codditt}) Or {TTVARIRAP.codditt} = '" & DittaCorrente & "') " & _
                                    " And (isnull({TTVARIRAP.instid}) Or {TTVARIRAP.instid} = " & lIITTvarirap & ") "

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports7", " ", 0, nDestin, FileReportIrap1, False, "Prospetto IRAP", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATA", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "UTILECIV", CDblSQL(dSaldoAUTILECIV.ToString))

                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))

                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If


                    ' ------------ Stampa IRAP - Prospetto 2--------------
                    If FileReportIrap2 <> "" Then
                        ' Uses the same Tabmast alternative as the optRiepSi case of the
                        ' simplified print, fixed here regardless of the option, and restricts
                        ' rows to SA_SEZBIL 2.
                        strWhere = "{TSALDIC.codditt} = '" & DittaCorrente & "' And " & _
                                   "{TSALDIC.instid} = " & lIITSaldic & " And " & _
                                   "(({Tabmast.tb_tipomast} = 'S' And {TSALDIC.SA_TIPO} <> 'G' AND {TSALDIC.SA_TIPO} <> 'M' And {TSALDIC.SA_TIPO} <> 'X') OR " & _
                                   "     ({Tabmast.tb_tipomast} <> 'S' And {TSALDIC.SA_TIPO} = 'M'))" & " And " & _
                                   " {TSALDIC.SA_SEZBIL} = 2 "

                        Dim Formule As Object
                        Formule = oMenu.ReportPEInit(DittaCorrente, Me, "BSCGBILC", "Reports8", " ", 0, nDestin, FileReportIrap2, False, "Prospetto IRAP analitico", False)
                        If Formule Is Nothing Then Exit Sub
                        For I As Integer = 1 To UBound(Formule, 2)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "SOLO_SOTTOCONTI", IIf(CInt(cbStSezCont.SelectedValue.ToString) = 1, "'S'", "'N'").ToString)
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATASTAMPA", "'" & strDataStampa & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATA", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAINI", "'" & strDatIni & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "DATAFIN", "'" & strDatFin & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "ESCOMP", "'" & nEscomp & "'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOPREC", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "BILGRUPPO", "''")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERCENTUALEINCIDENZA", "'S'")
                            nRetCode = oMenu.PESetFormula(NTSCInt(Formule.GetValue(0, I)), "PERIODOCONFRONTO", "''")

                            nRetCode = oMenu.PESetSelectionFormula(NTSCInt(Formule.GetValue(0, I)), CrpeResolveFormula(Me, Formule.GetValue(2, I), strWhere))

                            nRetCode = oMenu.ReportPEVai(NTSCInt(Formule.GetValue(0, I)))
                        Next
                    End If

                End If

            End If

            ' The message appears on every path that reaches here, including when the company
            ' check or Elabora returned False.
            oApp.MsgBoxInfo(oApp.Tr(Me, 127939835583750000, "Elaborazione completata"))

            oCleBilc.LogStop()
            If oCleBilc.LogError Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127940796626250000, "Esistono dei messaggi nel file di log della Stampa Bilancio. Visualizzare il file?")) = Windows.Forms.DialogResult.Yes Then
                    NTSProcessStart("notepad", oCleBilc.LogFileName)
                End If
            End If


        Catch ex As Exception
            oCleBilc.LogStop()
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The two printer flags go back to True and False after every run, so a later print
            ' from this form starts from those settings.
            Me.Cursor = Cursors.Default
            oMenu.ResetTblInstId("TBILANC", False, lIITBilanc)
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic)
            oMenu.ResetTblInstId("TTVARIRAP", False, lIITTvarirap)
            oMenu.ReportSetprinter = True
            oMenu.ReportUseLastPrinter = False
            lbStatus.Text = ""
            oCleBilc.LogStop()
        End Try

    End Sub

#End Region

#Region " Gestione delle toolbars e delle menu-toolbars"
    ''' <summary>
    ''' Opens the standard zoom for the control that has focus, with any exception logged.
    ''' </summary>
    Public Overridable Sub tlbZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick
        Dim strError As String
        Try
            NTSCallStandardZoom()
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        ' The help of the active control, as F1 shows it.
        Guida()
    End Sub
    ''' <summary>
    ''' Closing triggers FormClosing, which hands back the instance ids.
    ''' </summary>
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints with destination 1; the video button differs only by passing 0.
    ''' </summary>
    Public Overridable Sub tlbStampa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampa.ItemClick
        Dim strError As String
        Try
            Call Stampa(1)
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbStampaVideo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaVideo.ItemClick
        Dim strError As String
        Try
            Call Stampa(0)
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Both grid buttons open the FRMCGBIGR grid, and bUnica tells it whether to use a single grid.
    ''' </summary>
    Public Overridable Sub tlbStampaGriglia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaGriglia.ItemClick
        Dim strError As String
        Try
            Call StampaGriglia(False)
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub tlbStampaGrigliaUnica_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaGrigliaUnica.ItemClick
        Dim strError As String
        Try
            Call StampaGriglia(True)
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the single-grid flag plus the file flag, so StampaGriglia writes the fixed-width text
    ''' file instead of opening the grid form.
    ''' </summary>
    Public Overridable Sub tlbEsportFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsportFile.ItemClick
        Dim strError As String
        Try
            Call StampaGriglia(True, True)
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the printer setup; the choice is left to the menu object's printing settings.
    ''' </summary>
    Public Overridable Sub tlbImpostaStampante_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbImpostaStampante.ItemClick
        'apro dialog di windows per la scelta della stampante
        oMenu.ReportImposta(Me)
    End Sub
#End Region

#Region " Gestione delle textbox"

    ''' <summary>
    ''' Leaving "Altro" disables the year field and puts back "0", which Stampa rejects only while
    ''' "Altro" is chosen. Choosing it enables the field through GctlSetVisEnab.
    ''' </summary>
    Public Overridable Sub optEsAltro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEsAltro.CheckedChanged
        Dim strError As String
        Try
            If optEsAltro.Checked = True Then
                GctlSetVisEnab(edEsAltro, False)
            Else
                edEsAltro.Enabled = False
                edEsAltro.Text = "0"
            End If
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The three print checkboxes follow one pattern. Checking a box enables its combo through
    ''' GctlSetVisEnab; unchecking it disables the combo and resets it to its default.
    ''' </summary>
    Public Overridable Sub ckStSezCont_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStSezCont.CheckedChanged
        Dim strError As String
        Try
            If ckStSezCont.Checked = True Then
                GctlSetVisEnab(cbStSezCont, False)
            Else
                ' Resetting to code 2 raises cbStSezCont_SelectedIndexChanged, which can re-enable
                ' the riepiloga frame unless cbStBilancio is at code 1.
                cbStSezCont.Enabled = False
                cbStSezCont.SelectedValue = "2"
            End If

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckStBilancio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStBilancio.CheckedChanged
        Dim strError As String
        Try
            If ckStBilancio.Checked = True Then
                GctlSetVisEnab(cbStBilancio, False)
            Else
                cbStBilancio.Enabled = False
                cbStBilancio.SelectedValue = "2"
            End If

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other two, this combo is reset by index, and row 0 is code 1, ordering by code.
    ''' </summary>
    Public Overridable Sub ckStCliFor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStCliFor.CheckedChanged
        Dim strError As String
        Try
            If ckStCliFor.Checked = True Then
                GctlSetVisEnab(cbStCliFor, False)
            Else
                cbStCliFor.Enabled = False
                cbStCliFor.SelectedIndex = 0
            End If

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " Gestione dei pulsanti"
    ''' <summary>
    ''' Writes each print checkbox as "1" or "0" under BSCGBILC/RECENT, the same keys that Load
    ''' reads back.
    ''' </summary>
    Public Overridable Sub MemorizzaRecent()
        Dim strError As String
        Try
            'STAMPA SEZ. CONTRAPPOSTE
            If ckStSezCont.Checked Then
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "1", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaSezCont", "0", " ", "NS.", "...", "...")
            End If

            'STAMPA BILANCIO
            If ckStBilancio.Checked Then
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "1", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "0", " ", "NS.", "...", "...")
            End If

            'DETTAGLIO CLIENTI FORNITORI
            If ckStCliFor.Checked Then
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "1", " ", "NS.", "...", "...")
            Else
                oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "0", " ", "NS.", "...", "...")
            End If

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " Gestione delle combo"
    ''' <summary>
    ''' Code 1 forces "no summary" and locks the frame. Any other code re-enables the frame only if
    ''' cbStBilancio is not also at 1, so the frame stays locked while either combo asks for
    ''' sub-accounts only.
    ''' </summary>
    Public Overridable Sub cbStSezCont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStSezCont.SelectedIndexChanged
        Dim strError As String
        Try
            ' SelectedValue is read through ToString, so the integer code 1 compares equal to "1".
            If cbStSezCont.SelectedValue.ToString = "1" Then
                optRiepNo.Checked = True
                fmRiepiloga.Enabled = False
            Else
                If cbStBilancio.SelectedValue.ToString <> "1" Then
                    GctlSetVisEnab(fmRiepiloga, False)
                End If
            End If
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' This handler mirrors the one above with the two combos swapped, so either combo at code 1
    ''' keeps fmRiepiloga disabled.
    ''' </summary>
    Public Overridable Sub cbStBilancio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStBilancio.SelectedIndexChanged
        Dim strError As String
        Try
            If cbStBilancio.SelectedValue.ToString = "1" Then
                optRiepNo.Checked = True
                fmRiepiloga.Enabled = False
            Else
                If cbStSezCont.SelectedValue.ToString <> "1" Then
                    GctlSetVisEnab(fmRiepiloga, False)
                End If
            End If
        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

#Region " Controlli di LEGO "


    ''' <summary>
    ''' Lets the menu confirm or change DittaCorrente using this form's module values, then has the
    ''' entity load the company data into dttDitta, updates the caption and applies control
    ''' defaults. The bChangeDB and bChangeDitta flags are filled by CambioDitta but not read here.
    ''' </summary>
    Public Overridable Sub LeggiDatiDitta(ByVal bFormLoad As Boolean)
        Dim bChangeDB As Boolean = False
        Dim bChangeDitta As Boolean = False
        Dim strError As String

        Try

            ' Non uso più la User Control ma la routine generale oMenu.CambioDitta
            DittaCorrente = oMenu.CambioDitta(oCallParams, DittaCorrente, "BNCGBILC", "", Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt, bChangeDB, bChangeDitta)

            ' An empty result closes the window before oCleBilc or the caption is used.
            If DittaCorrente = "" Then
                Me.Close()
                Exit Sub
            End If

            'ricavo la data contabile della ditta
            oCleBilc.LeggiDatiDitta(DittaCorrente, dttDitta)
            Me.Text = oMenu.SetCaptionDitt(DittaCorrente, Me.Text)
            'Giro per caricare il default dei controlli nel caso fosse "__/__/____" 
            Call GctlApplicaDefaultValue(False)


        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " StampaGriglia "
    ''' <summary>
    ''' Delegates to the two-argument overload with bSufile False, so it always shows the grid form
    ''' and never writes the file.
    ''' </summary>
    Public Overridable Sub StampaGriglia(ByVal bUnica As Boolean)

        Dim strError As String
        Try

            StampaGriglia(bUnica, False)

        Catch ex As Exception
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Runs Elabora with the same options as Stampa, then either writes a fixed-width text file
    ''' from TSALDIC (bSufile) or hands the working tables to FRMCGBIGR as a modal dialog. A
    ''' registered custom function can replace the whole method.
    ''' </summary>
    Public Overridable Sub StampaGriglia(ByVal bUnica As Boolean, ByVal bSufile As Boolean)

        Dim strError As String
        Dim nEscomp As Integer = 0
        Dim dSaldoAUTILECIV As Decimal = 0
        Dim blnIntegra As Boolean = False

        Dim strDatIni As String = ""
        Dim strDatFin As String = ""
        Dim strClause As String = ""
        Dim strCodVoce As String = ""
        Dim frmGriglia As FRMCGBIGR = Nothing

        Dim dtsDati As New DataSet
        '---------------
        Dim stWriter As System.IO.StreamWriter
        Dim strStringa As String = ""
        Dim strFilename As String = ""
        '---------------
        Dim row As DataRow
        '---------------


        Try

            Dim oRet As Object = Nothing
            Dim PARAM() As Object = {bUnica, bSufile}
            ' The original arguments are packed so CheckInvokeCustomFunction can pass them on. A
            ' True result means the custom code has handled the call and the standard flow is
            ' skipped.
            Dim ParamOrig As New ArrayList(PARAM)

            'effettuo eventuale funzione custom
            If CheckInvokeCustomFunction(CustomClass, Me, System.Reflection.MethodBase.GetCurrentMethod, ParamOrig, oRet) Then
                Exit Sub
            End If

            Call ValidaLastControl()

            ' The log starts before the option checks, and every exit after this point reaches
            ' Finally, which stops it again.
            If Not oCleBilc.LogStart("BNCGBILC", "Stampa Bilancio") Then
                Exit Sub
            End If

            ' Both grid and file output need "Stampa bilancio" ticked, because they read TSALDIC
            ' as shaped by cbStBilancio.
            If Not ckStBilancio.Checked Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127939865126875000, "Questa funzione è utilizzabile solo se è selezionato 'Stampa bilancio'"))
                Exit Sub
            End If

            ' Same rule as in Stampa: either combo at code 1 turns on blnIntegra.
            If ckStSezCont.Checked = True Or ckStBilancio.Checked = True Then
                If cbStSezCont.SelectedValue.ToString = "1" Or cbStBilancio.SelectedValue.ToString = "1" Then
                    blnIntegra = True
                End If
            End If

            ' The file needs sub-accounts only (code 1) and no customer/supplier summary, so the
            ' rows written are individual accounts.
            If bSufile Then
                If cbStBilancio.SelectedValue.ToString <> "1" Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129333469250332031, "Questa funzione può essere utilizzata solo con stampa bilancio con dettaglio 'Sottoconti'"))
                    Exit Sub
                End If
                If optRiepNo.Checked = False Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129333468543701172, "Questa funzione può essere utilizzata solo se non si raggruppano clienti e fornitori"))
                    Exit Sub
                End If
            End If

            ' Saving the checkbox flags happens here, after the checks, unlike Stampa, which saves
            ' them before validating.
            Me.Cursor = Cursors.WaitCursor
            Call MemorizzaRecent()

            strDatIni = edDatIni.Text
            strDatFin = edDatFin.Text
            strClause = ""
            strCodVoce = ""

            lbStatus.Text = oApp.Tr(Me, 128293058243578651, "Elaborazione ditta |" & DittaCorrente & "| in corso ...")
            lbStatus.Refresh()
            Me.Refresh()

            ' The arguments match Stampa's except at the three marked positions, where strClause
            ' and strCodVoce go in place of "0", strDescEsPrec and dtCalcoloEsPrec. A False result
            ' restores the cursor and leaves, and Finally stops the log.
            If Not oCleBilc.Elabora(DittaCorrente, _
                                    False, _
                                    NTSCInt(IIf(optEsCorr.Checked, "0", IIf(optEsPrec.Checked, "-1", edEsAltro.Text)).ToString), _
                                    strDatIni, _
                                    strDatFin, _
                                    IIf(ckAncheIntegrative.Checked, "E", "N").ToString, _
                                    NTSCInt(IIf(optRiepSi.Checked, 0, IIf(optRiepNo.Checked, 1, IIf(optRiepCli.Checked, 2, 3)))), _
                                    False, False, False, False, "", strClause, strCodVoce, _
                                    False, False, False, False, "", "", _
                                    False, False, False, False, False, False, False, 0, False, False, 0, 0, 0, 0, _
                                    ckConsPeriodoPrec.Checked, _
                                    False, False, False, ckNoChius.Checked, "", False, 0, "", False, _
                                    nEscomp, dSaldoAUTILECIV, lIITBilanc, lIITSaldic, lIITTvarirap, blnIntegra, ckStSezCont.Checked, NTSCInt(cbStSezCont.SelectedValue), False) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'Se l'utente ha richiesto la stampa bilancio per mastri e classi svuoto la tabella TSALDIC
            If ckStBilancio.Checked = True And NTSCInt(cbStBilancio.SelectedValue) = 5 Then
                oCleBilc.CancellaSottoconti(lIITSaldic)
            End If

            ' The log is closed and offered for viewing before any output, because the grid dialog
            ' that follows is modal.
            oCleBilc.LogStop()
            If oCleBilc.LogError Then
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130198236556177592, "Esistono dei messaggi nel file di log della Stampa Bilancio. Visualizzare il file?")) = Windows.Forms.DialogResult.Yes Then
                    NTSProcessStart("notepad", oCleBilc.LogFileName)
                End If
            End If

            ' In file mode, a failed ApriStampaGriglia exits with no message; Finally then clears
            ' dtsDati and stops the log.
            If bSufile Then
                If Not oCleBilc.ApriStampaGriglia(DittaCorrente, lIITSaldic, NTSCInt(cbStBilancio.SelectedValue), False, enFileDati.ALL, dtsDati) Then
                    Exit Sub
                End If
                ' Rows are sorted by sa_conto through DataTable.Select, so the file lists accounts
                ' in ascending account order.
                For Each row In dtsDati.Tables("TSALDIC").Select("", "sa_conto")
                    ' Each line is 92 characters before CRLF: 1 for xx_tipo, 9 for the zero-padded
                    ' sa_conto (e.g. 1234 becomes "000001234"), 50 for the padded or truncated
                    ' sa_descr, and 16 for each amount. Both amount formats give 16 characters: 13
                    ' digits plus 2 decimals for positives, and a '-' with 12 digits for
                    ' negatives. The decimal separator follows the current culture.
                    strStringa = strStringa & NTSCStr(row("xx_tipo")).PadRight(1).Substring(0, 1) _
                                            & NTSCInt(row("sa_conto")).ToString("000000000") _
                                            & NTSCStr(row("sa_descr")).PadRight(50).Substring(0, 50) _
                                            & NTSCDec(row("satotdare")).ToString("0000000000000.00;-000000000000.00") _
                                            & NTSCDec(row("satotavere")).ToString("0000000000000.00;-000000000000.00") _
                                            & vbCrLf
                Next
                ' Slashes in the dates become underscores because '/' is not allowed in a file
                ' name (Elabora has filled empty dates with the exercise's).
                strFilename = System.IO.Path.Combine(oApp.AscDir, "bscgbilc_" & DittaCorrente & "_dal_" & strDatIni.Replace("/", "_") & "_al_" & strDatFin.Replace("/", "_") & ".txt")
                ' False opens the file for overwrite, so a second export over the same dates
                ' replaces the earlier file; the whole text is built in memory first.
                stWriter = New System.IO.StreamWriter(strFilename, False)
                stWriter.Write(strStringa)
                stWriter.Flush()
                stWriter.Close()
                oApp.MsgBoxInfo(oApp.Tr(Me, 129333484764472656, "File |" & strFilename & "| creato regolarmente"))
            Else
                'Carico il form di selezione
                frmGriglia = CType(NTSNewFormModal("FRMCGBIGR"), FRMCGBIGR)
                ' No call parameters are passed to the grid's Init; it gets the company directly,
                ' and InitEntity gives it the entity that has just run Elabora.
                frmGriglia.Init(oMenu, Nothing, DittaCorrente, Nothing)
                frmGriglia.InitEntity(oCleBilc)
                frmGriglia.lIITSaldic = lIITSaldic

                ' The grid has no type for code 5, so masters and classes is shown as type 3
                ' (sub-accounts, masters and classes), whose rows CancellaSottoconti has already
                ' thinned. For example, code 5 gives 3 and code 4 stays 4.
                frmGriglia.nTipoStampa = NTSCInt(IIf(NTSCInt(cbStBilancio.SelectedValue) = 5, 3, NTSCInt(cbStBilancio.SelectedValue)))
                frmGriglia.bStampaSaldizero = False
                frmGriglia.nRiepiloga = NTSCInt(IIf(optRiepSi.Checked = True, 0, IIf(optRiepNo.Checked = True, 1, IIf(optRiepCli.Checked = True, 2, 3))))
                frmGriglia.nEscomp = nEscomp
                frmGriglia.strPnint = "E"
                frmGriglia.strDatIni = strDatIni
                frmGriglia.strDatFin = strDatFin
                frmGriglia.bUnicaGriglia = bUnica
                ' ShowDialog blocks until the grid is closed, so the instance-id resets below
                ' happen only after the grid has finished reading the working tables.
                frmGriglia.ShowDialog()
            End If
            ' These resets are in the Try body, so they run after a completed grid or file run but
            ' not on the early exits above.
            oMenu.ResetTblInstId("TBILANC", False, lIITBilanc)
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic)
            oMenu.ResetTblInstId("TTVARIRAP", False, lIITTvarirap)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            oCleBilc.LogStop()
            Me.Cursor = Cursors.Default
            strError = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The grid form is disposed on every path, including when an exception was raised
            ' while opening it.
            If Not frmGriglia Is Nothing Then
                frmGriglia.Dispose()
            End If
            frmGriglia = Nothing
            lbStatus.Text = ""
            dtsDati.Clear()
            oCleBilc.LogStop()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Handles the STPMOVPRE: event with the two ';'-separated parts of its payload; it returns
    ''' True and its result is not read by the caller.
    ''' </summary>
    Public Overridable Function StampaMovimentiPreliminari(ByVal strDitta As String, ByVal strDtFielab As String) As Boolean

        Try

            Return True

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

End Class

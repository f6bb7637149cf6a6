Imports SytaVan.CLN__STD

Partial Public Class FRMCGBILC
    Inherits FRM__CHIL

    ''' <summary>
    ''' WithEvents lets the handlers in this class bind to these controls through Handles clauses.
    ''' </summary>
    Public WithEvents NtsLabel2 As SytaVan.NTSLabel
    Public WithEvents lbVuoto As SytaVan.NTSLabel
    Public WithEvents edDatFin As SytaVan.NTSTextBoxData
    Public WithEvents edDatIni As SytaVan.NTSTextBoxData
    Public WithEvents NtsPanel4 As SytaVan.NTSPanel
    ''' <summary>
    ''' Year field for optEsAltro. It is enabled only while optEsAltro is checked; otherwise it is
    ''' disabled and reset to "0".
    ''' </summary>
    Public WithEvents edEsAltro As SytaVan.NTSTextBoxNum
    Public WithEvents optEsAltro As SytaVan.NTSRadioButton
    Public WithEvents optEsPrec As SytaVan.NTSRadioButton
    Public WithEvents optEsCorr As SytaVan.NTSRadioButton
    Public WithEvents lbEsercizio As SytaVan.NTSLabel
    Public WithEvents ckUsaPrincomp As SytaVan.NTSCheckBox
    Public WithEvents tlbRicreaPrincomp As SytaVan.NTSBarMenuItem
    Public WithEvents tlbEsportFile As SytaVan.NTSBarMenuItem
    ''' <summary>
    ''' ckMensilizzato sets its SelectedValue to "2" on every toggle. A value of "1" forces
    ''' optRiepNo and locks fmRiepiloga.
    ''' </summary>
    Public WithEvents cbMensilizzato As SytaVan.NTSComboBox
    Public WithEvents ckMensilizzato As SytaVan.NTSCheckBox
    ''' <summary>
    ''' Usable only in monthly mode: clearing ckMensilizzato unchecks it and disables it.
    ''' </summary>
    Public WithEvents ckSaldoMensile As SytaVan.NTSCheckBox
    ''' <summary>
    ''' Enabled only while ckConfronta is checked. Clearing ckConfronta disables it but leaves its
    ''' checked state as it was.
    ''' </summary>
    Public WithEvents ckConfrontaElabPrel As SytaVan.NTSCheckBox
    Public WithEvents tlbNoModal As SytaVan.NTSBarMenuItem

    ''' <summary>
    ''' Moduli and the five properties below only expose their _P backing fields read-only; none of
    ''' them computes a value.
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

    ''' <summary>
    ''' Returns True only when the entity is both created and initialised; callers should not show
    ''' the form otherwise.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        ' Holds the entity built by NTSIstanziaDll as a plain Object until it is stored in
        ' oCleBilc.
        Dim oEntityPointer As Object
        Dim ErrMsg As String

        ' oMenu must be set before oApp, which is read from oMenu.App. Both, and oCallParams, stay
        ' on the form for InitControls and the event handlers.
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta means the application's current company is used.
        If Ditta <> "" Then
            Me.DittaCorrente = Ditta
        Else
            Me.DittaCorrente = oApp.Ditta
        End If

        Me.GctlTipoDoc = ""

        ' The controls are created only after the company and document type are set.
        Call InitializeComponent()

        '=== Imposta la dimensione minima della maschera ===
        Me.MinimumSize = Me.Size

        '=== Istanzia l'Entity predisposta per questa form ===
        ErrMsg = ""
        ' Both values are cleared before being passed to NTSIstanziaDll, so nothing from a
        ' previous run is reported or stored.
        oEntityPointer = Nothing
        ' If the entity cannot be created, the error is shown and Init returns False, leaving
        ' oCleBilc unset.
        If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNCGBILC", "BECGBILC", oEntityPointer, ErrMsg, False, "", "") Then
            ' The translated heading ends with a line break, so the entity's ErrMsg appears on its
            ' own line below it.
            oApp.MsgBoxErr(oApp.Tr(Me, 127936216928615572, "ERRORE in fase di creazione Entity:" & ControlChars.CrLf) & ErrMsg)
            Return False  'Exit Function
        End If
        ' A late-bound assignment from Object. From here on, oCleBilc is the entity the handlers
        ' call, for example LeggiDatiDitta and SalvaGriglia.
        oCleBilc = oEntityPointer


        ' The server and port used here are the ones passed to oCleBilc.Init below, so this call
        ' must stay before it.
        Me.bRemoting = Menu.Remoting("BNCGBILC", strRemoteServer, strRemotePort)
        ' The handler is attached before oCleBilc.Init, so any RemoteEvent raised during Init
        ' already reaches GestisciEventiEntity.
        AddHandler oCleBilc.RemoteEvent, AddressOf GestisciEventiEntity

        ' A failed entity Init returns False with no message from this form.
        If Not oCleBilc.Init(oApp, NTSScript, oMenu.oCleComm, , Me.bRemoting, Me.strRemoteServer, Me.strRemotePort) Then
            Return False  'Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sets up the controls created by InitializeComponent in three steps: toolbar images and
    ''' tooltips, then NTSSetParam for each field grouped by tab (Principale, Ripartizioni, Altro),
    ''' then the script hook. The whole setup sits between InitControlsBeginEndInit(Me, False) and
    ''' InitControlsBeginEndInit(Me, True), and it reads oMenu and oApp, so Init must run first.
    ''' </summary>
    Public Overridable Sub InitControls()

        Call InitControlsBeginEndInit(Me, False)

        Try
            ' Image loading has its own Try with an empty Catch, so a failing glyph path leaves
            ' that button without an image instead of skipping the parameter setup below.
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

            tlbMain.NTSSetToolTip()

            'Principale
            optDittaCorrente.NTSSetParam(oMenu, "Ditta: corrente", "S")
            ' The optSelDitta handler enables cmdSeleziona, and the optDittaCorrente handler
            ' reloads dttDitta through oCleBilc, so the entity must exist before these options
            ' change.
            optSelDitta.NTSSetParam(oMenu, "Ditta: selezione multipla", "S")
            ' Check boxes are given both "S" and "N", while option buttons are given only "S".
            ckConsolidato.NTSSetParam(oMenu, "Bilancio consolidato del gruppo", "S", "N")
            optEsCorr.NTSSetParam(oMenu, "Esercizio da elaborare: corrente", "S")
            optEsPrec.NTSSetParam(oMenu, "Esercizio da elaborare: precedente", "S")
            optEsAltro.NTSSetParam(oMenu, "Esercizio da elaborare: altro", "S")
            ' Default "0", at most four digits, range 0 to 9999. edConfAltro, edRBMastro and
            ' edCodBil use the same layout, and each is reset to "0" by its handler.
            edEsAltro.NTSSetParam(oMenu, "Esercizio da elaborare", "0", 4, 0, 9999)
            edDatIni.NTSSetParam(oMenu, "Data inizio", True)
            edDatFin.NTSSetParam(oMenu, "Data fine", True)
            ckStSezCont.NTSSetParam(oMenu, "Stampa bilancio a sezioni contrapposte", "S", "N")
            ckStBilancio.NTSSetParam(oMenu, "Stampa bilancio", "S", "N")
            ckStCliFor.NTSSetParam(oMenu, "Stampa dettaglio clienti/fornitori", "S", "N")
            ckMensilizzato.NTSSetParam(oMenu, "Bilancio mensilizzato", "S", "N")
            ckSaldoMensile.NTSSetParam(oMenu, "Saldo mensile per i conti economici", "S", "N")
            ckStSemplif.NTSSetParam(oMenu, "Prospetto fiscale semplificate (IIRR)", "S", "N")
            ckStRaccordo.NTSSetParam(oMenu, "Raccordo civilistico/fiscale (IIRR)", "S", "N")
            ckStIrap1.NTSSetParam(oMenu, "Prospetto sintetico IRAP", "S", "N")
            ckStIrap2.NTSSetParam(oMenu, "Prospetto analitico IRAP", "S", "N")
            ' Combo boxes get only a caption, with no oMenu and no values.
            cbStSezCont.NTSSetParam("Stampa bilancio a sez. contrapposte")
            cbStBilancio.NTSSetParam("Stampa bilancio")
            cbStCliFor.NTSSetParam("Stampa dettaglio clienti/fornitori")
            cbMensilizzato.NTSSetParam("Bilancio mensilizzato")
            optRiepSi.NTSSetParam(oMenu, "Riepiloga: tutti", "S")
            optRiepNo.NTSSetParam(oMenu, "Riepiloga: nessuno", "S")
            optRiepCli.NTSSetParam(oMenu, "Riepiloga: clienti", "S")
            optRiepForn.NTSSetParam(oMenu, "Riepiloga: fornitori", "S")
            optRgNorm.NTSSetParam(oMenu, "Registrazioni: normali", "S")
            optRgInt.NTSSetParam(oMenu, "Registrazioni: integrative", "S")
            optRgTutte.NTSSetParam(oMenu, "Registrazioni: entrambe", "S")
            ckConfronta.NTSSetParam(oMenu, "Confronta con", "S", "N")
            optConfPrec.NTSSetParam(oMenu, "Confronta con: esercizio precedente", "S")
            optConfAltro.NTSSetParam(oMenu, "Confronta con: altro esercizio", "S")
            edConfAltro.NTSSetParam(oMenu, "Esercizio di confronto", "0", 4, 0, 9999)
            edConfDtIni.NTSSetParam(oMenu, "Data inizio confronto", True)
            edConfDtFin.NTSSetParam(oMenu, "Data fine confronto", True)
            ckConfrontaElabPrel.NTSSetParam(oMenu, "Esegui anche elaborazioni preliminari", "S", "N")
            ckPercIncidenza.NTSSetParam(oMenu, "Percentuali di incidenza costi/ricavi", "S", "N")
            ckUltimoMese.NTSSetParam(oMenu, "Evidenzia ultimo mese", "S", "N")
            ckEsponiSaldoIni.NTSSetParam(oMenu, "Esponi saldo iniziale", "S", "N")

            'Ripartizioni
            ckRatei.NTSSetParam(oMenu, "Calcola ratei e risconti", "S", "N")
            ' ckRateiDatIni depends on ckRatei: clearing ckRatei both disables and unchecks it.
            ckRateiDatIni.NTSSetParam(oMenu, "Esegui il calcolo anche alla data di inizio elaborazione", "S", "N")
            ckStanziamenti.NTSSetParam(oMenu, "Calcola stanziamenti", "S", "N")
            ckAmmortamenti.NTSSetParam(oMenu, "Calcola ammortamenti", "S", "N")
            optCivilistici.NTSSetParam(oMenu, "Ammortamenti civilistici", "S")
            optFiscali.NTSSetParam(oMenu, "Ammortamenti fiscali", "S")
            cbTipoAmm.NTSSetParam("Tipo ammortamento")
            ' Three digits, from 0 to 100. "0" is also what ckAmmortamenti restores when
            ' depreciation is turned off.
            edAmmPercAbb.NTSSetParam(oMenu, "Percentuale di abbattimento", "0", 3, 0, 100)
            ckAmmAncheVenduti.NTSSetParam(oMenu, "Calcola quote anche per i beni venduti o eliminati dal ciclo", "S", "N")
            ckAmmPlusMinus.NTSSetParam(oMenu, "Calcola plusvalenze / minusvalenze", "S", "N")
            ckAmmConsProvv.NTSSetParam(oMenu, "Considera anche movimenti provvisori", "S", "N")
            ckAmmValRes.NTSSetParam(oMenu, "Calcola sul valore residuo per i cespiti all'ultima quota", "S", "N")
            ckRiapriRB.NTSSetParam(oMenu, "Riapri il cliente per le RB emesse e non scadute", "S", "N")
            optRBCliente.NTSSetParam(oMenu, "Riapri il conto del cliente", "S")
            optRBMastro.NTSSetParam(oMenu, "Apri il cliente associato al mastro", "S")
            edRBMastro.NTSSetParam(oMenu, "Mastro dei clienti RB", "0", 4, 0, 9999)
            ckVisProgram.NTSSetParam(oMenu, "Visualizza le finestre dei programmi delle elaborazioni preliminari", "S", "N")
            ckStpMovInt.NTSSetParam(oMenu, "Stampa movimenti generati da elaborazioni preliminari", "S", "N")

            'Altro
            ckSaldiZero.NTSSetParam(oMenu, "Stampa conti con saldo pari a zero", "S", "N")
            ckSaldiZeroAnno.NTSSetParam(oMenu, "Solo conti movimentati nell'anno", "S", "N")
            ckConsPeriodoPrec.NTSSetParam(oMenu, "Considera periodo precedente", "S", "N")
            ckConsPdc.NTSSetParam(oMenu, "Considera parametri piano dei conti", "S", "N")
            ckNoChius.NTSSetParam(oMenu, "Non considerare le registrazioni di chiusura", "S", "N")
            ckChiusura.NTSSetParam(oMenu, "Data chiusura", "S", "N")
            ' edDtChiu is usable only while ckChiusura is checked, and ckChiusura only while
            ' ckNoChius is checked. Clearing either chain blanks the date.
            edDtChiu.NTSSetParam(oMenu, "Data chiusura", True)
            ckUsaPrincomp.NTSSetParam(oMenu, "Utilizza costi/ricavi già ripartiti per mese", "S", "N")
            ckArrotonda.NTSSetParam(oMenu, "Arrotonda gli importi all'unità di euro", "S", "N")
            ' Nine digits, from 0 to 999999999. These four fields are enabled only while
            ' ckArrotonda is checked.
            edContrSp.NTSSetParam(oMenu, "Contropartita Stato patrimoniale", "0", 9, 0, 999999999)
            edContrCe.NTSSetParam(oMenu, "Contropartita Conto economico", "0", 9, 0, 999999999)
            edContrCo.NTSSetParam(oMenu, "Contropartita Conti d'ordine", "0", 9, 0, 999999999)
            edContrCr.NTSSetParam(oMenu, "Contropartita Conti riepilogativi", "0", 9, 0, 999999999)
            ckMemBil.NTSSetParam(oMenu, "Memorizza dati bilancio per successiva modifica", "S", "N")
            edCodBil.NTSSetParam(oMenu, "Codice bilancio", "0", 4, 0, 9999)
            optDataOdierna.NTSSetParam(oMenu, "Data di stampa: odierna", "S")
            optDataNo.NTSSetParam(oMenu, "Data di stampa: nessuna", "S")
            optDataCustom.NTSSetParam(oMenu, "Data di stampa: impostata", "S")
            edDataCustom.NTSSetParam(oMenu, "Data di stampa", True)

            ' The script hook runs after every NTSSetParam call, so a script sees the controls
            ' fully configured.
            Call NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            ' The error is reported through GestError and not rethrown, so any NTSSetParam calls
            ' after the failing one are skipped.
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        ' This call sits outside the Try, so the closing InitControlsBeginEndInit runs even after
        ' an error has been handled above.
        Call InitControlsBeginEndInit(Me, True)
    End Sub

End Class

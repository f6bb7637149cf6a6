Partial Class FRMCGBILC
    Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGBILC))
        Me.NtsBarManager1 = New NTSBarManager
        Me.tlbMain = New NTSBar
        Me.tlbZoom = New NTSBarButtonItem
        Me.tlbStrumenti = New NTSBarSubItem
        Me.tlbCambioDitta = New NTSBarMenuItem
        Me.tlbDatiDitta = New NTSBarMenuItem
        Me.tlbStampaGrigliaUnica = New NTSBarMenuItem
        Me.tlbEsportFile = New NTSBarMenuItem
        Me.tlbCancRow = New NTSBarMenuItem
        Me.tlbRicreaPrincomp = New NTSBarMenuItem
        Me.tlbNoModal = New NTSBarMenuItem
        Me.tlbImpostaStampante = New NTSBarButtonItem
        Me.tlbStampa = New NTSBarButtonItem
        Me.tlbStampaVideo = New NTSBarButtonItem
        Me.tlbStampaGriglia = New NTSBarButtonItem
        Me.tlbGuida = New NTSBarButtonItem
        Me.tlbEsci = New NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.tsBilc = New NTSTabControl
        Me.tabUno = New NTSTabPage
        Me.pnTab1 = New NTSPanel
        Me.lbStatus = New NTSLabel
        Me.fmConfronti = New NTSGroupBox
        Me.ckConfrontaElabPrel = New NTSCheckBox
        Me.ckEsponiSaldoIni = New NTSCheckBox
        Me.ckUltimoMese = New NTSCheckBox
        Me.ckPercIncidenza = New NTSCheckBox
        Me.NtsLabel3 = New NTSLabel
        Me.edConfDtIni = New NTSTextBoxData
        Me.edConfDtFin = New NTSTextBoxData
        Me.edConfAltro = New NTSTextBoxNum
        Me.optConfAltro = New NTSRadioButton
        Me.optConfPrec = New NTSRadioButton
        Me.ckConfronta = New NTSCheckBox
        Me.fmTipoReg = New NTSGroupBox
        Me.NtsLabel9 = New NTSLabel
        Me.optRgTutte = New NTSRadioButton
        Me.optRgInt = New NTSRadioButton
        Me.optRgNorm = New NTSRadioButton
        Me.fmRiepiloga = New NTSGroupBox
        Me.optRiepForn = New NTSRadioButton
        Me.optRiepCli = New NTSRadioButton
        Me.optRiepNo = New NTSRadioButton
        Me.optRiepSi = New NTSRadioButton
        Me.fmPeriodo = New NTSGroupBox
        Me.NtsLabel2 = New NTSLabel
        Me.lbVuoto = New NTSLabel
        Me.edDatFin = New NTSTextBoxData
        Me.edDatIni = New NTSTextBoxData
        Me.lbRegistraz1 = New NTSLabel
        Me.lbRegistrazioni = New NTSLabel
        Me.NtsPanel4 = New NTSPanel
        Me.edEsAltro = New NTSTextBoxNum
        Me.optEsAltro = New NTSRadioButton
        Me.optEsPrec = New NTSRadioButton
        Me.optEsCorr = New NTSRadioButton
        Me.lbEsercizio = New NTSLabel
        Me.fmTipoStampa = New NTSGroupBox
        Me.NtsPanel3 = New NTSPanel
        Me.cbMensilizzato = New NTSComboBox
        Me.ckMensilizzato = New NTSCheckBox
        Me.ckStSezCont = New NTSCheckBox
        Me.cbStSezCont = New NTSComboBox
        Me.cbStCliFor = New NTSComboBox
        Me.cbStBilancio = New NTSComboBox
        Me.ckStCliFor = New NTSCheckBox
        Me.ckStBilancio = New NTSCheckBox
        Me.NtsPanel2 = New NTSPanel
        Me.ckSaldoMensile = New NTSCheckBox
        Me.ckStSemplif = New NTSCheckBox
        Me.ckStRaccordo = New NTSCheckBox
        Me.ckStIrap1 = New NTSCheckBox
        Me.ckStIrap2 = New NTSCheckBox
        Me.fmDitte = New NTSGroupBox
        Me.ckConsolidato = New NTSCheckBox
        Me.cmdSeleziona = New NTSButton
        Me.optSelDitta = New NTSRadioButton
        Me.optDittaCorrente = New NTSRadioButton
        Me.tabDue = New NTSTabPage
        Me.pnTab2 = New NTSPanel
        Me.lbOperazioniPrel = New NTSLabel
        Me.grPrel = New NTSGrid
        Me.grvPrel = New NTSGridView
        Me.pn_contodare = New NTSGridColumn
        Me.xx_contodare = New NTSGridColumn
        Me.pn_contoavere = New NTSGridColumn
        Me.xx_contoavere = New NTSGridColumn
        Me.pn_importo = New NTSGridColumn
        Me.pn_note = New NTSGridColumn
        Me.ckStpMovInt = New NTSCheckBox
        Me.fmRiaperturaRB = New NTSGroupBox
        Me.lbRBMastro = New NTSLabel
        Me.edRBMastro = New NTSTextBoxNum
        Me.optRBMastro = New NTSRadioButton
        Me.optRBCliente = New NTSRadioButton
        Me.ckRiapriRB = New NTSCheckBox
        Me.ckVisProgram = New NTSCheckBox
        Me.fmRatei = New NTSGroupBox
        Me.ckRateiDatIni = New NTSCheckBox
        Me.ckRatei = New NTSCheckBox
        Me.ckStanziamenti = New NTSCheckBox
        Me.fmAmmortamenti = New NTSGroupBox
        Me.pnAmm2 = New NTSPanel
        Me.ckAmmValRes = New NTSCheckBox
        Me.ckAmmConsProvv = New NTSCheckBox
        Me.ckAmmPlusMinus = New NTSCheckBox
        Me.ckAmmAncheVenduti = New NTSCheckBox
        Me.pnAmm1 = New NTSPanel
        Me.lbTipoamm = New NTSLabel
        Me.edAmmPercAbb = New NTSTextBoxNum
        Me.lbDati = New NTSLabel
        Me.lbAmmPercAbb = New NTSLabel
        Me.optCivilistici = New NTSRadioButton
        Me.optFiscali = New NTSRadioButton
        Me.cbTipoAmm = New NTSComboBox
        Me.ckAmmortamenti = New NTSCheckBox
        Me.tabTre = New NTSTabPage
        Me.pnTab3 = New NTSPanel
        Me.fmDate = New NTSGroupBox
        Me.edDataCustom = New NTSTextBoxData
        Me.optDataCustom = New NTSRadioButton
        Me.optDataNo = New NTSRadioButton
        Me.optDataOdierna = New NTSRadioButton
        Me.fmMemBil = New NTSGroupBox
        Me.edDesBil = New NTSTextBoxStr
        Me.edCodBil = New NTSTextBoxNum
        Me.NtsLabel8 = New NTSLabel
        Me.ckMemBil = New NTSCheckBox
        Me.fmAltro = New NTSGroupBox
        Me.ckUsaPrincomp = New NTSCheckBox
        Me.ckSaldiZeroAnno = New NTSCheckBox
        Me.edDtChiu = New NTSTextBoxData
        Me.ckChiusura = New NTSCheckBox
        Me.ckNoChius = New NTSCheckBox
        Me.ckConsPdc = New NTSCheckBox
        Me.ckSaldiZero = New NTSCheckBox
        Me.ckConsPeriodoPrec = New NTSCheckBox
        Me.fmArrotonda = New NTSGroupBox
        Me.lbContrCr = New NTSLabel
        Me.lbContrCo = New NTSLabel
        Me.lbContrCe = New NTSLabel
        Me.lbContrSp = New NTSLabel
        Me.edContrCr = New NTSTextBoxNum
        Me.edContrCo = New NTSTextBoxNum
        Me.edContrCe = New NTSTextBoxNum
        Me.edContrSp = New NTSTextBoxNum
        Me.NtsLabel7 = New NTSLabel
        Me.NtsLabel6 = New NTSLabel
        Me.NtsLabel5 = New NTSLabel
        Me.NtsLabel4 = New NTSLabel
        Me.ckArrotonda = New NTSCheckBox
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsBilc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBilc.SuspendLayout()
        Me.tabUno.SuspendLayout()
        CType(Me.pnTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTab1.SuspendLayout()
        CType(Me.fmConfronti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmConfronti.SuspendLayout()
        CType(Me.ckConfrontaElabPrel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEsponiSaldoIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckUltimoMese.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckPercIncidenza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConfDtIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConfDtFin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConfAltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optConfAltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optConfPrec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckConfronta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmTipoReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTipoReg.SuspendLayout()
        CType(Me.optRgTutte.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRgInt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRgNorm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmRiepiloga, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRiepiloga.SuspendLayout()
        CType(Me.optRiepForn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRiepCli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRiepNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRiepSi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmPeriodo.SuspendLayout()
        CType(Me.edDatFin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel4.SuspendLayout()
        CType(Me.edEsAltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEsAltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEsPrec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEsCorr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmTipoStampa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTipoStampa.SuspendLayout()
        CType(Me.NtsPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel3.SuspendLayout()
        CType(Me.cbMensilizzato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMensilizzato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStSezCont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStSezCont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStCliFor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStBilancio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStCliFor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStBilancio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel2.SuspendLayout()
        CType(Me.ckSaldoMensile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStSemplif.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStRaccordo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStIrap1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStIrap2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmDitte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDitte.SuspendLayout()
        CType(Me.ckConsolidato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSelDitta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDittaCorrente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDue.SuspendLayout()
        CType(Me.pnTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTab2.SuspendLayout()
        CType(Me.grPrel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPrel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStpMovInt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmRiaperturaRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRiaperturaRB.SuspendLayout()
        CType(Me.edRBMastro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRBMastro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRBCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckRiapriRB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckVisProgram.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmRatei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRatei.SuspendLayout()
        CType(Me.ckRateiDatIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckRatei.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStanziamenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAmmortamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAmmortamenti.SuspendLayout()
        CType(Me.pnAmm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAmm2.SuspendLayout()
        CType(Me.ckAmmValRes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAmmConsProvv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAmmPlusMinus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAmmAncheVenduti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnAmm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAmm1.SuspendLayout()
        CType(Me.edAmmPercAbb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCivilistici.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optFiscali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTipoAmm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAmmortamenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTre.SuspendLayout()
        CType(Me.pnTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTab3.SuspendLayout()
        CType(Me.fmDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDate.SuspendLayout()
        CType(Me.edDataCustom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDataCustom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDataNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDataOdierna.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmMemBil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmMemBil.SuspendLayout()
        CType(Me.edDesBil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCodBil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMemBil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAltro.SuspendLayout()
        CType(Me.ckUsaPrincomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSaldiZeroAnno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDtChiu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckChiusura.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckNoChius.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckConsPdc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSaldiZero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckConsPeriodoPrec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmArrotonda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmArrotonda.SuspendLayout()
        CType(Me.edContrCr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edContrCo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edContrCe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edContrSp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckArrotonda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Image = CType(resources.GetObject("frmPopup.Appearance.Image"), System.Drawing.Image)
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbZoom, Me.tlbStampa, Me.tlbStampaVideo, Me.tlbGuida, Me.tlbEsci, Me.tlbStrumenti, Me.tlbImpostaStampante, Me.tlbStampaGriglia, Me.tlbCambioDitta, Me.tlbDatiDitta, Me.tlbStampaGrigliaUnica, Me.tlbCancRow, Me.tlbRicreaPrincomp, Me.tlbEsportFile, Me.tlbNoModal})
        Me.NtsBarManager1.MaxItemId = 34
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampa, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaVideo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaGriglia), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbZoom
        '
        Me.tlbZoom.Caption = "Zoom"
        Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
        Me.tlbZoom.Id = 4
        Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tlbZoom.Name = "tlbZoom"
        Me.tlbZoom.Visible = True
        '
        'tlbStrumenti
        '
        Me.tlbStrumenti.Caption = "Strumenti"
        Me.tlbStrumenti.Glyph = CType(resources.GetObject("tlbStrumenti.Glyph"), System.Drawing.Image)
        Me.tlbStrumenti.Id = 22
        Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCambioDitta, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDatiDitta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaGrigliaUnica, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsportFile), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancRow, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRicreaPrincomp), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNoModal, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbImpostaStampante, True)})
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.tlbStrumenti.Visible = True
        '
        'tlbCambioDitta
        '
        Me.tlbCambioDitta.Caption = "Cambio ditta"
        Me.tlbCambioDitta.Id = 27
        Me.tlbCambioDitta.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.tlbCambioDitta.Name = "tlbCambioDitta"
        Me.tlbCambioDitta.NTSIsCheckBox = False
        Me.tlbCambioDitta.Visible = True
        '
        'tlbDatiDitta
        '
        Me.tlbDatiDitta.Caption = "Dati sint. ditta"
        Me.tlbDatiDitta.Id = 28
        Me.tlbDatiDitta.Name = "tlbDatiDitta"
        Me.tlbDatiDitta.NTSIsCheckBox = False
        Me.tlbDatiDitta.Visible = True
        '
        'tlbStampaGrigliaUnica
        '
        Me.tlbStampaGrigliaUnica.Caption = "Stampa su Griglia Unica"
        Me.tlbStampaGrigliaUnica.Id = 29
        Me.tlbStampaGrigliaUnica.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys))
        Me.tlbStampaGrigliaUnica.Name = "tlbStampaGrigliaUnica"
        Me.tlbStampaGrigliaUnica.NTSIsCheckBox = False
        Me.tlbStampaGrigliaUnica.Visible = True
        '
        'tlbEsportFile
        '
        Me.tlbEsportFile.Caption = "Esporta su file"
        Me.tlbEsportFile.Id = 32
        Me.tlbEsportFile.Name = "tlbEsportFile"
        Me.tlbEsportFile.NTSIsCheckBox = False
        Me.tlbEsportFile.Visible = True
        '
        'tlbCancRow
        '
        Me.tlbCancRow.Caption = "Cancella riga op. preliminari"
        Me.tlbCancRow.Id = 30
        Me.tlbCancRow.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.tlbCancRow.Name = "tlbCancRow"
        Me.tlbCancRow.NTSIsCheckBox = False
        Me.tlbCancRow.Visible = True
        '
        'tlbRicreaPrincomp
        '
        Me.tlbRicreaPrincomp.Caption = "Ricrea costi/ricavi divisi per mese su ditta corrente"
        Me.tlbRicreaPrincomp.Id = 31
        Me.tlbRicreaPrincomp.Name = "tlbRicreaPrincomp"
        Me.tlbRicreaPrincomp.NTSIsCheckBox = False
        Me.tlbRicreaPrincomp.Visible = True
        '
        'tlbNoModal
        '
        Me.tlbNoModal.Caption = "Apri griglia in modalità NON modale"
        Me.tlbNoModal.Id = 33
        Me.tlbNoModal.Name = "tlbNoModal"
        Me.tlbNoModal.NTSIsCheckBox = True
        Me.tlbNoModal.Visible = True
        '
        'tlbImpostaStampante
        '
        Me.tlbImpostaStampante.Caption = "Imposta stampante"
        Me.tlbImpostaStampante.Id = 25
        Me.tlbImpostaStampante.Name = "tlbImpostaStampante"
        Me.tlbImpostaStampante.Visible = True
        '
        'tlbStampa
        '
        Me.tlbStampa.Caption = "Stampa"
        Me.tlbStampa.Glyph = CType(resources.GetObject("tlbStampa.Glyph"), System.Drawing.Image)
        Me.tlbStampa.Id = 16
        Me.tlbStampa.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.tlbStampa.Name = "tlbStampa"
        Me.tlbStampa.Visible = True
        '
        'tlbStampaVideo
        '
        Me.tlbStampaVideo.Caption = "Stampa video"
        Me.tlbStampaVideo.Glyph = CType(resources.GetObject("tlbStampaVideo.Glyph"), System.Drawing.Image)
        Me.tlbStampaVideo.Id = 17
        Me.tlbStampaVideo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.tlbStampaVideo.Name = "tlbStampaVideo"
        Me.tlbStampaVideo.Visible = True
        '
        'tlbStampaGriglia
        '
        Me.tlbStampaGriglia.Caption = "Stampa su griglia"
        Me.tlbStampaGriglia.Glyph = CType(resources.GetObject("tlbStampaGriglia.Glyph"), System.Drawing.Image)
        Me.tlbStampaGriglia.Id = 26
        Me.tlbStampaGriglia.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.tlbStampaGriglia.Name = "tlbStampaGriglia"
        Me.tlbStampaGriglia.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.Id = 18
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.Id = 19
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'tsBilc
        '
        Me.tsBilc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsBilc.Location = New System.Drawing.Point(0, 30)
        Me.tsBilc.Name = "tsBilc"
        Me.tsBilc.SelectedTabPage = Me.tabUno
        Me.tsBilc.Size = New System.Drawing.Size(702, 432)
        Me.tsBilc.TabIndex = 4
        Me.tsBilc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabUno, Me.tabDue, Me.tabTre})
        Me.tsBilc.Text = "NtsTabControl1"
        '
        'tabUno
        '
        Me.tabUno.AllowDrop = True
        Me.tabUno.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.tabUno.Appearance.Header.Options.UseFont = True
        Me.tabUno.Controls.Add(Me.pnTab1)
        Me.tabUno.Enable = True
        Me.tabUno.Name = "tabUno"
        Me.tabUno.Size = New System.Drawing.Size(693, 402)
        Me.tabUno.Text = "&1- Principale"
        '
        'pnTab1
        '
        Me.pnTab1.AllowDrop = True
        Me.pnTab1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTab1.Appearance.Options.UseBackColor = True
        Me.pnTab1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTab1.Controls.Add(Me.lbStatus)
        Me.pnTab1.Controls.Add(Me.fmConfronti)
        Me.pnTab1.Controls.Add(Me.fmTipoReg)
        Me.pnTab1.Controls.Add(Me.fmRiepiloga)
        Me.pnTab1.Controls.Add(Me.fmPeriodo)
        Me.pnTab1.Controls.Add(Me.fmTipoStampa)
        Me.pnTab1.Controls.Add(Me.fmDitte)
        Me.pnTab1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTab1.Location = New System.Drawing.Point(0, 0)
        Me.pnTab1.Name = "pnTab1"
        Me.pnTab1.NTSActiveTrasparency = True
        Me.pnTab1.Size = New System.Drawing.Size(693, 402)
        Me.pnTab1.TabIndex = 0
        Me.pnTab1.Text = "NtsPanel2"
        '
        'lbStatus
        '
        Me.lbStatus.AutoSize = True
        Me.lbStatus.BackColor = System.Drawing.Color.Transparent
        Me.lbStatus.Location = New System.Drawing.Point(9, 385)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.NTSDbField = ""
        Me.lbStatus.Size = New System.Drawing.Size(46, 13)
        Me.lbStatus.TabIndex = 9
        Me.lbStatus.Text = "lbStatus"
        Me.lbStatus.Tooltip = ""
        Me.lbStatus.UseMnemonic = False
        '
        'fmConfronti
        '
        Me.fmConfronti.AllowDrop = True
        Me.fmConfronti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmConfronti.Appearance.Options.UseBackColor = True
        Me.fmConfronti.Controls.Add(Me.ckConfrontaElabPrel)
        Me.fmConfronti.Controls.Add(Me.ckEsponiSaldoIni)
        Me.fmConfronti.Controls.Add(Me.ckUltimoMese)
        Me.fmConfronti.Controls.Add(Me.ckPercIncidenza)
        Me.fmConfronti.Controls.Add(Me.NtsLabel3)
        Me.fmConfronti.Controls.Add(Me.edConfDtIni)
        Me.fmConfronti.Controls.Add(Me.edConfDtFin)
        Me.fmConfronti.Controls.Add(Me.edConfAltro)
        Me.fmConfronti.Controls.Add(Me.optConfAltro)
        Me.fmConfronti.Controls.Add(Me.optConfPrec)
        Me.fmConfronti.Controls.Add(Me.ckConfronta)
        Me.fmConfronti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmConfronti.Location = New System.Drawing.Point(7, 232)
        Me.fmConfronti.Name = "fmConfronti"
        Me.fmConfronti.Size = New System.Drawing.Size(470, 148)
        Me.fmConfronti.TabIndex = 8
        Me.fmConfronti.Text = "Confronti"
        '
        'ckConfrontaElabPrel
        '
        Me.ckConfrontaElabPrel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConfrontaElabPrel.Location = New System.Drawing.Point(235, 67)
        Me.ckConfrontaElabPrel.Name = "ckConfrontaElabPrel"
        Me.ckConfrontaElabPrel.NTSCheckValue = "S"
        Me.ckConfrontaElabPrel.NTSUnCheckValue = "N"
        Me.ckConfrontaElabPrel.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConfrontaElabPrel.Properties.Appearance.Options.UseBackColor = True
        Me.ckConfrontaElabPrel.Properties.AutoHeight = False
        Me.ckConfrontaElabPrel.Properties.Caption = "Esegui anche elaborazioni preliminari"
        Me.ckConfrontaElabPrel.Size = New System.Drawing.Size(223, 19)
        Me.ckConfrontaElabPrel.TabIndex = 22
        '
        'ckEsponiSaldoIni
        '
        Me.ckEsponiSaldoIni.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEsponiSaldoIni.Location = New System.Drawing.Point(6, 120)
        Me.ckEsponiSaldoIni.Name = "ckEsponiSaldoIni"
        Me.ckEsponiSaldoIni.NTSCheckValue = "S"
        Me.ckEsponiSaldoIni.NTSUnCheckValue = "N"
        Me.ckEsponiSaldoIni.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEsponiSaldoIni.Properties.Appearance.Options.UseBackColor = True
        Me.ckEsponiSaldoIni.Properties.AutoHeight = False
        Me.ckEsponiSaldoIni.Properties.Caption = "Esponi saldo iniziale"
        Me.ckEsponiSaldoIni.Size = New System.Drawing.Size(204, 19)
        Me.ckEsponiSaldoIni.TabIndex = 21
        '
        'ckUltimoMese
        '
        Me.ckUltimoMese.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckUltimoMese.Location = New System.Drawing.Point(6, 101)
        Me.ckUltimoMese.Name = "ckUltimoMese"
        Me.ckUltimoMese.NTSCheckValue = "S"
        Me.ckUltimoMese.NTSUnCheckValue = "N"
        Me.ckUltimoMese.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckUltimoMese.Properties.Appearance.Options.UseBackColor = True
        Me.ckUltimoMese.Properties.AutoHeight = False
        Me.ckUltimoMese.Properties.Caption = "Evidenzia ultimo mese"
        Me.ckUltimoMese.Size = New System.Drawing.Size(204, 19)
        Me.ckUltimoMese.TabIndex = 20
        '
        'ckPercIncidenza
        '
        Me.ckPercIncidenza.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPercIncidenza.Location = New System.Drawing.Point(6, 82)
        Me.ckPercIncidenza.Name = "ckPercIncidenza"
        Me.ckPercIncidenza.NTSCheckValue = "S"
        Me.ckPercIncidenza.NTSUnCheckValue = "N"
        Me.ckPercIncidenza.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckPercIncidenza.Properties.Appearance.Options.UseBackColor = True
        Me.ckPercIncidenza.Properties.AutoHeight = False
        Me.ckPercIncidenza.Properties.Caption = "Percentuali di incidenza costi/ricavi"
        Me.ckPercIncidenza.Size = New System.Drawing.Size(204, 19)
        Me.ckPercIncidenza.TabIndex = 19
        '
        'NtsLabel3
        '
        Me.NtsLabel3.AutoSize = True
        Me.NtsLabel3.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel3.Location = New System.Drawing.Point(22, 47)
        Me.NtsLabel3.Name = "NtsLabel3"
        Me.NtsLabel3.NTSDbField = ""
        Me.NtsLabel3.Size = New System.Drawing.Size(207, 13)
        Me.NtsLabel3.TabIndex = 18
        Me.NtsLabel3.Text = "Da data /A data (Vuoto ->data ini/fin es.)"
        Me.NtsLabel3.Tooltip = ""
        Me.NtsLabel3.UseMnemonic = False
        '
        'edConfDtIni
        '
        Me.edConfDtIni.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConfDtIni.Location = New System.Drawing.Point(235, 44)
        Me.edConfDtIni.Name = "edConfDtIni"
        Me.edConfDtIni.NTSDbField = ""
        Me.edConfDtIni.NTSForzaVisZoom = False
        Me.edConfDtIni.NTSOldValue = ""
        Me.edConfDtIni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edConfDtIni.Properties.Appearance.Options.UseBackColor = True
        Me.edConfDtIni.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edConfDtIni.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edConfDtIni.Properties.AutoHeight = False
        Me.edConfDtIni.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConfDtIni.Properties.MaxLength = 65536
        Me.edConfDtIni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConfDtIni.Size = New System.Drawing.Size(99, 20)
        Me.edConfDtIni.TabIndex = 17
        '
        'edConfDtFin
        '
        Me.edConfDtFin.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConfDtFin.Location = New System.Drawing.Point(354, 44)
        Me.edConfDtFin.Name = "edConfDtFin"
        Me.edConfDtFin.NTSDbField = ""
        Me.edConfDtFin.NTSForzaVisZoom = False
        Me.edConfDtFin.NTSOldValue = ""
        Me.edConfDtFin.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edConfDtFin.Properties.Appearance.Options.UseBackColor = True
        Me.edConfDtFin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edConfDtFin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edConfDtFin.Properties.AutoHeight = False
        Me.edConfDtFin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConfDtFin.Properties.MaxLength = 65536
        Me.edConfDtFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConfDtFin.Size = New System.Drawing.Size(104, 20)
        Me.edConfDtFin.TabIndex = 16
        '
        'edConfAltro
        '
        Me.edConfAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConfAltro.EditValue = "0"
        Me.edConfAltro.Location = New System.Drawing.Point(411, 23)
        Me.edConfAltro.Name = "edConfAltro"
        Me.edConfAltro.NTSDbField = ""
        Me.edConfAltro.NTSFormat = "0"
        Me.edConfAltro.NTSForzaVisZoom = False
        Me.edConfAltro.NTSOldValue = ""
        Me.edConfAltro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edConfAltro.Properties.Appearance.Options.UseBackColor = True
        Me.edConfAltro.Properties.Appearance.Options.UseTextOptions = True
        Me.edConfAltro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edConfAltro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edConfAltro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edConfAltro.Properties.AutoHeight = False
        Me.edConfAltro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConfAltro.Properties.MaxLength = 65536
        Me.edConfAltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConfAltro.Size = New System.Drawing.Size(47, 20)
        Me.edConfAltro.TabIndex = 15
        '
        'optConfAltro
        '
        Me.optConfAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfAltro.Location = New System.Drawing.Point(354, 23)
        Me.optConfAltro.Name = "optConfAltro"
        Me.optConfAltro.NTSCheckValue = "S"
        Me.optConfAltro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optConfAltro.Properties.Appearance.Options.UseBackColor = True
        Me.optConfAltro.Properties.AutoHeight = False
        Me.optConfAltro.Properties.Caption = "Altro"
        Me.optConfAltro.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optConfAltro.Size = New System.Drawing.Size(53, 19)
        Me.optConfAltro.TabIndex = 14
        '
        'optConfPrec
        '
        Me.optConfPrec.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfPrec.EditValue = True
        Me.optConfPrec.Location = New System.Drawing.Point(233, 23)
        Me.optConfPrec.Name = "optConfPrec"
        Me.optConfPrec.NTSCheckValue = "S"
        Me.optConfPrec.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optConfPrec.Properties.Appearance.Options.UseBackColor = True
        Me.optConfPrec.Properties.AutoHeight = False
        Me.optConfPrec.Properties.Caption = "Precedente"
        Me.optConfPrec.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optConfPrec.Size = New System.Drawing.Size(85, 19)
        Me.optConfPrec.TabIndex = 13
        '
        'ckConfronta
        '
        Me.ckConfronta.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConfronta.Location = New System.Drawing.Point(5, 23)
        Me.ckConfronta.Name = "ckConfronta"
        Me.ckConfronta.NTSCheckValue = "S"
        Me.ckConfronta.NTSUnCheckValue = "N"
        Me.ckConfronta.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConfronta.Properties.Appearance.Options.UseBackColor = True
        Me.ckConfronta.Properties.AutoHeight = False
        Me.ckConfronta.Properties.Caption = "Confronta con"
        Me.ckConfronta.Size = New System.Drawing.Size(143, 19)
        Me.ckConfronta.TabIndex = 12
        '
        'fmTipoReg
        '
        Me.fmTipoReg.AllowDrop = True
        Me.fmTipoReg.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTipoReg.Appearance.Options.UseBackColor = True
        Me.fmTipoReg.Controls.Add(Me.NtsLabel9)
        Me.fmTipoReg.Controls.Add(Me.optRgTutte)
        Me.fmTipoReg.Controls.Add(Me.optRgInt)
        Me.fmTipoReg.Controls.Add(Me.optRgNorm)
        Me.fmTipoReg.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTipoReg.Location = New System.Drawing.Point(563, 129)
        Me.fmTipoReg.Name = "fmTipoReg"
        Me.fmTipoReg.Size = New System.Drawing.Size(127, 97)
        Me.fmTipoReg.TabIndex = 7
        Me.fmTipoReg.Text = "Considera registrazioni"
        '
        'NtsLabel9
        '
        Me.NtsLabel9.AutoSize = True
        Me.NtsLabel9.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel9.Location = New System.Drawing.Point(35, 76)
        Me.NtsLabel9.Name = "NtsLabel9"
        Me.NtsLabel9.NTSDbField = ""
        Me.NtsLabel9.Size = New System.Drawing.Size(87, 13)
        Me.NtsLabel9.TabIndex = 3
        Me.NtsLabel9.Text = "(abilita elab prel)"
        Me.NtsLabel9.Tooltip = ""
        Me.NtsLabel9.UseMnemonic = False
        '
        'optRgTutte
        '
        Me.optRgTutte.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRgTutte.Location = New System.Drawing.Point(11, 61)
        Me.optRgTutte.Name = "optRgTutte"
        Me.optRgTutte.NTSCheckValue = "S"
        Me.optRgTutte.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRgTutte.Properties.Appearance.Options.UseBackColor = True
        Me.optRgTutte.Properties.AutoHeight = False
        Me.optRgTutte.Properties.Caption = "Entrambe"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
#End Region

End Class

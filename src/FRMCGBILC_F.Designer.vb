Partial Class FRMCGBILC_F

#Region " Controlli Grafici di DataEntry"
    Public WithEvents fmPeriodo As SytaVan.NTSGroupBox
    Public WithEvents fmTipoStampa As SytaVan.NTSGroupBox
    Public WithEvents cbStCliFor As SytaVan.NTSComboBox
    Public WithEvents ckStCliFor As SytaVan.NTSCheckBox
    Public WithEvents ckStBilancio As SytaVan.NTSCheckBox
    Public WithEvents ckStSezCont As SytaVan.NTSCheckBox
    Public WithEvents cbStBilancio As SytaVan.NTSComboBox
    Public WithEvents cbStSezCont As SytaVan.NTSComboBox
    Public WithEvents fmRiepiloga As SytaVan.NTSGroupBox
    Public WithEvents optRiepForn As SytaVan.NTSRadioButton
    Public WithEvents optRiepCli As SytaVan.NTSRadioButton
    Public WithEvents optRiepNo As SytaVan.NTSRadioButton
    Public WithEvents optRiepSi As SytaVan.NTSRadioButton
    Public WithEvents NtsPanel3 As SytaVan.NTSPanel
    Public WithEvents lbRegistraz1 As SytaVan.NTSLabel
    Public WithEvents lbRegistrazioni As SytaVan.NTSLabel
    Public WithEvents fmAltro As SytaVan.NTSGroupBox
    Public WithEvents ckNoChius As SytaVan.NTSCheckBox
    Public WithEvents ckConsPeriodoPrec As SytaVan.NTSCheckBox
#End Region
#Region " Menu standard "
    Public WithEvents tlbStampaGrigliaUnica As SytaVan.NTSBarMenuItem
    Public WithEvents lbStatus As SytaVan.NTSLabel
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbZoom As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampa As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampaVideo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStrumenti As SytaVan.NTSBarSubItem
    Public WithEvents tlbImpostaStampante As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampaGriglia As SytaVan.NTSBarButtonItem
#End Region
#Region " New Controls "
    Public WithEvents NtsLabel2 As SytaVan.NTSLabel
    Public WithEvents lbVuoto As SytaVan.NTSLabel
    Public WithEvents edDatFin As SytaVan.NTSTextBoxData
    Public WithEvents edDatIni As SytaVan.NTSTextBoxData
    Public WithEvents NtsPanel4 As SytaVan.NTSPanel
    Public WithEvents edEsAltro As SytaVan.NTSTextBoxNum
    Public WithEvents optEsAltro As SytaVan.NTSRadioButton
    Public WithEvents optEsPrec As SytaVan.NTSRadioButton
    Public WithEvents optEsCorr As SytaVan.NTSRadioButton
    Public WithEvents lbEsercizio As SytaVan.NTSLabel
    Public WithEvents tlbEsportFile As SytaVan.NTSBarMenuItem
    Public WithEvents tlbCambioDitta As SytaVan.NTSBarMenuItem
    Public WithEvents ckAncheIntegrative As SytaVan.NTSCheckBox
#End Region

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows FORM Designer generated code "
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGBILC_F))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbZoom = New SytaVan.NTSBarButtonItem
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem
        Me.tlbStampaGrigliaUnica = New SytaVan.NTSBarMenuItem
        Me.tlbEsportFile = New SytaVan.NTSBarMenuItem
        Me.tlbImpostaStampante = New SytaVan.NTSBarButtonItem
        Me.tlbStampa = New SytaVan.NTSBarButtonItem
        Me.tlbStampaVideo = New SytaVan.NTSBarButtonItem
        Me.tlbStampaGriglia = New SytaVan.NTSBarButtonItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.lbStatus = New SytaVan.NTSLabel
        Me.fmRiepiloga = New SytaVan.NTSGroupBox
        Me.optRiepForn = New SytaVan.NTSRadioButton
        Me.optRiepCli = New SytaVan.NTSRadioButton
        Me.optRiepNo = New SytaVan.NTSRadioButton
        Me.optRiepSi = New SytaVan.NTSRadioButton
        Me.fmPeriodo = New SytaVan.NTSGroupBox
        Me.NtsLabel2 = New SytaVan.NTSLabel
        Me.lbVuoto = New SytaVan.NTSLabel
        Me.edDatFin = New SytaVan.NTSTextBoxData
        Me.edDatIni = New SytaVan.NTSTextBoxData
        Me.lbRegistraz1 = New SytaVan.NTSLabel
        Me.lbRegistrazioni = New SytaVan.NTSLabel
        Me.NtsPanel4 = New SytaVan.NTSPanel
        Me.edEsAltro = New SytaVan.NTSTextBoxNum
        Me.optEsAltro = New SytaVan.NTSRadioButton
        Me.optEsPrec = New SytaVan.NTSRadioButton
        Me.optEsCorr = New SytaVan.NTSRadioButton
        Me.lbEsercizio = New SytaVan.NTSLabel
        Me.fmTipoStampa = New SytaVan.NTSGroupBox
        Me.NtsPanel3 = New SytaVan.NTSPanel
        Me.ckStSezCont = New SytaVan.NTSCheckBox
        Me.cbStSezCont = New SytaVan.NTSComboBox
        Me.cbStCliFor = New SytaVan.NTSComboBox
        Me.cbStBilancio = New SytaVan.NTSComboBox
        Me.ckStCliFor = New SytaVan.NTSCheckBox
        Me.ckStBilancio = New SytaVan.NTSCheckBox
        Me.fmAltro = New SytaVan.NTSGroupBox
        Me.ckNoChius = New SytaVan.NTSCheckBox
        Me.ckConsPeriodoPrec = New SytaVan.NTSCheckBox
        Me.ckAncheIntegrative = New SytaVan.NTSCheckBox
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.ckStSezCont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStSezCont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStCliFor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStBilancio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStCliFor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStBilancio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAltro.SuspendLayout()
        CType(Me.ckNoChius.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckConsPeriodoPrec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAncheIntegrative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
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
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbZoom, Me.tlbStampa, Me.tlbStampaVideo, Me.tlbGuida, Me.tlbEsci, Me.tlbStrumenti, Me.tlbImpostaStampante, Me.tlbStampaGriglia, Me.tlbStampaGrigliaUnica, Me.tlbEsportFile})
        Me.NtsBarManager1.MaxItemId = 33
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
        Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaGrigliaUnica, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsportFile), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbImpostaStampante, True)})
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.tlbStrumenti.Visible = True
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
        'lbStatus
        '
        Me.lbStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbStatus.AutoSize = True
        Me.lbStatus.BackColor = System.Drawing.Color.Transparent
        Me.lbStatus.Location = New System.Drawing.Point(8, 361)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.NTSDbField = ""
        Me.lbStatus.Size = New System.Drawing.Size(46, 13)
        Me.lbStatus.TabIndex = 9
        Me.lbStatus.Text = "lbStatus"
        Me.lbStatus.Tooltip = ""
        Me.lbStatus.UseMnemonic = False
        '
        'fmRiepiloga
        '
        Me.fmRiepiloga.AllowDrop = True
        Me.fmRiepiloga.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRiepiloga.Appearance.Options.UseBackColor = True
        Me.fmRiepiloga.Controls.Add(Me.optRiepForn)
        Me.fmRiepiloga.Controls.Add(Me.optRiepCli)
        Me.fmRiepiloga.Controls.Add(Me.optRiepNo)
        Me.fmRiepiloga.Controls.Add(Me.optRiepSi)
        Me.fmRiepiloga.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRiepiloga.Location = New System.Drawing.Point(388, 36)
        Me.fmRiepiloga.Name = "fmRiepiloga"
        Me.fmRiepiloga.Size = New System.Drawing.Size(158, 106)
        Me.fmRiepiloga.TabIndex = 6
        Me.fmRiepiloga.Text = "Riepiloga Clienti/Fornitori"
        '
        'optRiepForn
        '
        Me.optRiepForn.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiepForn.Location = New System.Drawing.Point(11, 80)
        Me.optRiepForn.Name = "optRiepForn"
        Me.optRiepForn.NTSCheckValue = "S"
        Me.optRiepForn.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRiepForn.Properties.Appearance.Options.UseBackColor = True
        Me.optRiepForn.Properties.Caption = "Solo Fornitori"
        Me.optRiepForn.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRiepForn.Size = New System.Drawing.Size(104, 19)
        Me.optRiepForn.TabIndex = 3
        '
        'optRiepCli
        '
        Me.optRiepCli.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiepCli.Location = New System.Drawing.Point(11, 61)
        Me.optRiepCli.Name = "optRiepCli"
        Me.optRiepCli.NTSCheckValue = "S"
        Me.optRiepCli.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRiepCli.Properties.Appearance.Options.UseBackColor = True
        Me.optRiepCli.Properties.Caption = "Solo Clienti"
        Me.optRiepCli.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRiepCli.Size = New System.Drawing.Size(88, 19)
        Me.optRiepCli.TabIndex = 2
        '
        'optRiepNo
        '
        Me.optRiepNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiepNo.Location = New System.Drawing.Point(11, 42)
        Me.optRiepNo.Name = "optRiepNo"
        Me.optRiepNo.NTSCheckValue = "S"
        Me.optRiepNo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRiepNo.Properties.Appearance.Options.UseBackColor = True
        Me.optRiepNo.Properties.Caption = "No"
        Me.optRiepNo.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRiepNo.Size = New System.Drawing.Size(104, 19)
        Me.optRiepNo.TabIndex = 1
        '
        'optRiepSi
        '
        Me.optRiepSi.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiepSi.EditValue = True
        Me.optRiepSi.Location = New System.Drawing.Point(11, 24)
        Me.optRiepSi.Name = "optRiepSi"
        Me.optRiepSi.NTSCheckValue = "S"
        Me.optRiepSi.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRiepSi.Properties.Appearance.Options.UseBackColor = True
        Me.optRiepSi.Properties.Caption = "Si"
        Me.optRiepSi.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRiepSi.Size = New System.Drawing.Size(104, 19)
        Me.optRiepSi.TabIndex = 0
        '
        'fmPeriodo
        '
        Me.fmPeriodo.AllowDrop = True
        Me.fmPeriodo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmPeriodo.Appearance.Options.UseBackColor = True
        Me.fmPeriodo.Controls.Add(Me.NtsLabel2)
        Me.fmPeriodo.Controls.Add(Me.lbVuoto)
        Me.fmPeriodo.Controls.Add(Me.edDatFin)
        Me.fmPeriodo.Controls.Add(Me.edDatIni)
        Me.fmPeriodo.Controls.Add(Me.lbRegistraz1)
        Me.fmPeriodo.Controls.Add(Me.lbRegistrazioni)
        Me.fmPeriodo.Controls.Add(Me.NtsPanel4)
        Me.fmPeriodo.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmPeriodo.Location = New System.Drawing.Point(6, 148)
        Me.fmPeriodo.Name = "fmPeriodo"
        Me.fmPeriodo.Size = New System.Drawing.Size(540, 97)
        Me.fmPeriodo.TabIndex = 4
        Me.fmPeriodo.Text = "Periodo da analizzare"
        '
        'NtsLabel2
        '
        Me.NtsLabel2.AutoSize = True
        Me.NtsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel2.Location = New System.Drawing.Point(403, 56)
        Me.NtsLabel2.Name = "NtsLabel2"
        Me.NtsLabel2.NTSDbField = ""
        Me.NtsLabel2.Size = New System.Drawing.Size(125, 13)
        Me.NtsLabel2.TabIndex = 7
        Me.NtsLabel2.Text = "(vuoto -> Fine Esercizio)"
        Me.NtsLabel2.Tooltip = ""
        Me.NtsLabel2.UseMnemonic = False
        '
        'lbVuoto
        '
        Me.lbVuoto.AutoSize = True
        Me.lbVuoto.BackColor = System.Drawing.Color.Transparent
        Me.lbVuoto.Location = New System.Drawing.Point(403, 30)
        Me.lbVuoto.Name = "lbVuoto"
        Me.lbVuoto.NTSDbField = ""
        Me.lbVuoto.Size = New System.Drawing.Size(130, 13)
        Me.lbVuoto.TabIndex = 6
        Me.lbVuoto.Text = "(vuoto -> Inizio Esercizio)"
        Me.lbVuoto.Tooltip = ""
        Me.lbVuoto.UseMnemonic = False
        '
        'edDatFin
        '
        Me.edDatFin.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatFin.Location = New System.Drawing.Point(302, 53)
        Me.edDatFin.Name = "edDatFin"
        Me.edDatFin.NTSDbField = ""
        Me.edDatFin.NTSForzaVisZoom = False
        Me.edDatFin.NTSOldValue = ""
        Me.edDatFin.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatFin.Properties.Appearance.Options.UseBackColor = True
        Me.edDatFin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatFin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatFin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDatFin.Properties.MaxLength = 65536
        Me.edDatFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatFin.Size = New System.Drawing.Size(95, 20)
        Me.edDatFin.TabIndex = 5
        '
        'edDatIni
        '
        Me.edDatIni.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatIni.Location = New System.Drawing.Point(302, 27)
        Me.edDatIni.Name = "edDatIni"
        Me.edDatIni.NTSDbField = ""
        Me.edDatIni.NTSForzaVisZoom = False
        Me.edDatIni.NTSOldValue = ""
        Me.edDatIni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatIni.Properties.Appearance.Options.UseBackColor = True
        Me.edDatIni.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatIni.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatIni.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDatIni.Properties.MaxLength = 65536
        Me.edDatIni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatIni.Size = New System.Drawing.Size(95, 20)
        Me.edDatIni.TabIndex = 4
        '
        'lbRegistraz1
        '
        Me.lbRegistraz1.AutoSize = True
        Me.lbRegistraz1.BackColor = System.Drawing.Color.Transparent
        Me.lbRegistraz1.Location = New System.Drawing.Point(278, 56)
        Me.lbRegistraz1.Name = "lbRegistraz1"
        Me.lbRegistraz1.NTSDbField = ""
        Me.lbRegistraz1.Size = New System.Drawing.Size(16, 13)
        Me.lbRegistraz1.TabIndex = 3
        Me.lbRegistraz1.Text = "Al"
        Me.lbRegistraz1.Tooltip = ""
        Me.lbRegistraz1.UseMnemonic = False
        '
        'lbRegistrazioni
        '
        Me.lbRegistrazioni.AutoSize = True
        Me.lbRegistrazioni.BackColor = System.Drawing.Color.Transparent
        Me.lbRegistrazioni.Location = New System.Drawing.Point(209, 30)
        Me.lbRegistrazioni.Name = "lbRegistrazioni"
        Me.lbRegistrazioni.NTSDbField = ""
        Me.lbRegistrazioni.Size = New System.Drawing.Size(85, 13)
        Me.lbRegistrazioni.TabIndex = 2
        Me.lbRegistrazioni.Text = "Registrazioni dal"
        Me.lbRegistrazioni.Tooltip = ""
        Me.lbRegistrazioni.UseMnemonic = False
        '
        'NtsPanel4
        '
        Me.NtsPanel4.AllowDrop = True
        Me.NtsPanel4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel4.Appearance.Options.UseBackColor = True
        Me.NtsPanel4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel4.Controls.Add(Me.edEsAltro)
        Me.NtsPanel4.Controls.Add(Me.optEsAltro)
        Me.NtsPanel4.Controls.Add(Me.optEsPrec)
        Me.NtsPanel4.Controls.Add(Me.optEsCorr)
        Me.NtsPanel4.Controls.Add(Me.lbEsercizio)
        Me.NtsPanel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel4.Location = New System.Drawing.Point(2, 20)
        Me.NtsPanel4.Name = "NtsPanel4"
        Me.NtsPanel4.NTSActiveTrasparency = True
        Me.NtsPanel4.Size = New System.Drawing.Size(197, 72)
        Me.NtsPanel4.TabIndex = 1
        Me.NtsPanel4.Text = "NtsPanel4"
        '
        'edEsAltro
        '
        Me.edEsAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEsAltro.EditValue = "0"
        Me.edEsAltro.Location = New System.Drawing.Point(139, 45)
        Me.edEsAltro.Name = "edEsAltro"
        Me.edEsAltro.NTSDbField = ""
        Me.edEsAltro.NTSFormat = "0"
        Me.edEsAltro.NTSForzaVisZoom = False
        Me.edEsAltro.NTSOldValue = ""
        Me.edEsAltro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEsAltro.Properties.Appearance.Options.UseBackColor = True
        Me.edEsAltro.Properties.Appearance.Options.UseTextOptions = True
        Me.edEsAltro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEsAltro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEsAltro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEsAltro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEsAltro.Properties.MaxLength = 65536
        Me.edEsAltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEsAltro.Size = New System.Drawing.Size(54, 20)
        Me.edEsAltro.TabIndex = 4
        '
        'optEsAltro
        '
        Me.optEsAltro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optEsAltro.Location = New System.Drawing.Point(57, 46)
        Me.optEsAltro.Name = "optEsAltro"
        Me.optEsAltro.NTSCheckValue = "S"
        Me.optEsAltro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsAltro.Properties.Appearance.Options.UseBackColor = True
        Me.optEsAltro.Properties.Caption = "Altro"
        Me.optEsAltro.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optEsAltro.Size = New System.Drawing.Size(53, 19)
        Me.optEsAltro.TabIndex = 3
        '
        'optEsPrec
        '
        Me.optEsPrec.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEsPrec.Location = New System.Drawing.Point(57, 27)
        Me.optEsPrec.Name = "optEsPrec"
        Me.optEsPrec.NTSCheckValue = "S"
        Me.optEsPrec.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsPrec.Properties.Appearance.Options.UseBackColor = True
        Me.optEsPrec.Properties.Caption = "Precedente"
        Me.optEsPrec.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optEsPrec.Size = New System.Drawing.Size(85, 19)
        Me.optEsPrec.TabIndex = 2
        '
        'optEsCorr
        '
        Me.optEsCorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEsCorr.EditValue = True
        Me.optEsCorr.Location = New System.Drawing.Point(57, 8)
        Me.optEsCorr.Name = "optEsCorr"
        Me.optEsCorr.NTSCheckValue = "S"
        Me.optEsCorr.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsCorr.Properties.Appearance.Options.UseBackColor = True
        Me.optEsCorr.Properties.Caption = "Corrente"
        Me.optEsCorr.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optEsCorr.Size = New System.Drawing.Size(71, 19)
        Me.optEsCorr.TabIndex = 1
        '
        'lbEsercizio
        '
        Me.lbEsercizio.AutoSize = True
        Me.lbEsercizio.BackColor = System.Drawing.Color.Transparent
        Me.lbEsercizio.Location = New System.Drawing.Point(3, 9)
        Me.lbEsercizio.Name = "lbEsercizio"
        Me.lbEsercizio.NTSDbField = ""
        Me.lbEsercizio.Size = New System.Drawing.Size(48, 13)
        Me.lbEsercizio.TabIndex = 0
        Me.lbEsercizio.Text = "Esercizio"
        Me.lbEsercizio.Tooltip = ""
        Me.lbEsercizio.UseMnemonic = False
        '
        'fmTipoStampa
        '
        Me.fmTipoStampa.AllowDrop = True
        Me.fmTipoStampa.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTipoStampa.Appearance.Options.UseBackColor = True
        Me.fmTipoStampa.Controls.Add(Me.NtsPanel3)
        Me.fmTipoStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTipoStampa.Location = New System.Drawing.Point(6, 36)
        Me.fmTipoStampa.Name = "fmTipoStampa"
        Me.fmTipoStampa.Size = New System.Drawing.Size(376, 106)
        Me.fmTipoStampa.TabIndex = 5
        Me.fmTipoStampa.Text = "Tipo di stampa"
        '
        'NtsPanel3
        '
        Me.NtsPanel3.AllowDrop = True
        Me.NtsPanel3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel3.Appearance.Options.UseBackColor = True
        Me.NtsPanel3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel3.Controls.Add(Me.ckStSezCont)
        Me.NtsPanel3.Controls.Add(Me.cbStSezCont)
        Me.NtsPanel3.Controls.Add(Me.cbStCliFor)
        Me.NtsPanel3.Controls.Add(Me.cbStBilancio)
        Me.NtsPanel3.Controls.Add(Me.ckStCliFor)
        Me.NtsPanel3.Controls.Add(Me.ckStBilancio)
        Me.NtsPanel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel3.Location = New System.Drawing.Point(5, 19)
        Me.NtsPanel3.Name = "NtsPanel3"
        Me.NtsPanel3.NTSActiveTrasparency = True
        Me.NtsPanel3.Size = New System.Drawing.Size(357, 82)
        Me.NtsPanel3.TabIndex = 13
        Me.NtsPanel3.Text = "NtsPanel3"
        '
        'ckStSezCont
        '
        Me.ckStSezCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStSezCont.Location = New System.Drawing.Point(3, 3)
        Me.ckStSezCont.Name = "ckStSezCont"
        Me.ckStSezCont.NTSCheckValue = "S"
        Me.ckStSezCont.NTSUnCheckValue = "N"
        Me.ckStSezCont.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStSezCont.Properties.Appearance.Options.UseBackColor = True
        Me.ckStSezCont.Properties.Caption = "Sezioni contrapposte"
        Me.ckStSezCont.Size = New System.Drawing.Size(129, 19)
        Me.ckStSezCont.TabIndex = 9
        '
        'cbStSezCont
        '
        Me.cbStSezCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbStSezCont.DataSource = Nothing
        Me.cbStSezCont.DisplayMember = ""
        Me.cbStSezCont.Location = New System.Drawing.Point(184, 4)
        Me.cbStSezCont.Name = "cbStSezCont"
        Me.cbStSezCont.NTSDbField = ""
        Me.cbStSezCont.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStSezCont.Properties.Appearance.Options.UseBackColor = True
        Me.cbStSezCont.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbStSezCont.Properties.DropDownRows = 30
        Me.cbStSezCont.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbStSezCont.SelectedValue = ""
        Me.cbStSezCont.Size = New System.Drawing.Size(170, 20)
        Me.cbStSezCont.TabIndex = 6
        Me.cbStSezCont.ValueMember = ""
        '
        'cbStCliFor
        '
        Me.cbStCliFor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbStCliFor.DataSource = Nothing
        Me.cbStCliFor.DisplayMember = ""
        Me.cbStCliFor.Location = New System.Drawing.Point(184, 58)
        Me.cbStCliFor.MinimumSize = New System.Drawing.Size(170, 21)
        Me.cbStCliFor.Name = "cbStCliFor"
        Me.cbStCliFor.NTSDbField = ""
        Me.cbStCliFor.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStCliFor.Properties.Appearance.Options.UseBackColor = True
        Me.cbStCliFor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbStCliFor.Properties.DropDownRows = 30
        Me.cbStCliFor.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbStCliFor.SelectedValue = ""
        Me.cbStCliFor.Size = New System.Drawing.Size(170, 21)
        Me.cbStCliFor.TabIndex = 8
        Me.cbStCliFor.ValueMember = ""
        '
        'cbStBilancio
        '
        Me.cbStBilancio.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbStBilancio.DataSource = Nothing
        Me.cbStBilancio.DisplayMember = ""
        Me.cbStBilancio.Location = New System.Drawing.Point(184, 31)
        Me.cbStBilancio.Name = "cbStBilancio"
        Me.cbStBilancio.NTSDbField = ""
        Me.cbStBilancio.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStBilancio.Properties.Appearance.Options.UseBackColor = True
        Me.cbStBilancio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbStBilancio.Properties.DropDownRows = 30
        Me.cbStBilancio.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbStBilancio.SelectedValue = ""
        Me.cbStBilancio.Size = New System.Drawing.Size(170, 20)
        Me.cbStBilancio.TabIndex = 7
        Me.cbStBilancio.ValueMember = ""
        '
        'ckStCliFor
        '
        Me.ckStCliFor.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStCliFor.Location = New System.Drawing.Point(3, 57)
        Me.ckStCliFor.Name = "ckStCliFor"
        Me.ckStCliFor.NTSCheckValue = "S"
        Me.ckStCliFor.NTSUnCheckValue = "N"
        Me.ckStCliFor.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStCliFor.Properties.Appearance.Options.UseBackColor = True
        Me.ckStCliFor.Properties.Caption = "Dettaglio clienti/fornitori"
        Me.ckStCliFor.Size = New System.Drawing.Size(143, 19)
        Me.ckStCliFor.TabIndex = 11
        '
        'ckStBilancio
        '
        Me.ckStBilancio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStBilancio.Location = New System.Drawing.Point(3, 30)
        Me.ckStBilancio.Name = "ckStBilancio"
        Me.ckStBilancio.NTSCheckValue = "S"
        Me.ckStBilancio.NTSUnCheckValue = "N"
        Me.ckStBilancio.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStBilancio.Properties.Appearance.Options.UseBackColor = True
        Me.ckStBilancio.Properties.Caption = "Bilancio"
        Me.ckStBilancio.Size = New System.Drawing.Size(129, 19)
        Me.ckStBilancio.TabIndex = 10
        '
        'fmAltro
        '
        Me.fmAltro.AllowDrop = True
        Me.fmAltro.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAltro.Appearance.Options.UseBackColor = True
        Me.fmAltro.Controls.Add(Me.ckAncheIntegrative)
        Me.fmAltro.Controls.Add(Me.ckNoChius)
        Me.fmAltro.Controls.Add(Me.ckConsPeriodoPrec)
        Me.fmAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAltro.Location = New System.Drawing.Point(6, 251)
        Me.fmAltro.Name = "fmAltro"
        Me.fmAltro.Size = New System.Drawing.Size(540, 87)
        Me.fmAltro.TabIndex = 1
        Me.fmAltro.Text = "Altre opzioni"
        '
        'ckNoChius
        '
        Me.ckNoChius.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoChius.Location = New System.Drawing.Point(8, 42)
        Me.ckNoChius.Name = "ckNoChius"
        Me.ckNoChius.NTSCheckValue = "S"
        Me.ckNoChius.NTSUnCheckValue = "N"
        Me.ckNoChius.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckNoChius.Properties.Appearance.Options.UseBackColor = True
        Me.ckNoChius.Properties.Caption = "Non considerare le registrazioni di chiusura"
        Me.ckNoChius.Size = New System.Drawing.Size(235, 19)
        Me.ckNoChius.TabIndex = 5
        '
        'ckConsPeriodoPrec
        '
        Me.ckConsPeriodoPrec.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConsPeriodoPrec.Location = New System.Drawing.Point(8, 22)
        Me.ckConsPeriodoPrec.Name = "ckConsPeriodoPrec"
        Me.ckConsPeriodoPrec.NTSCheckValue = "S"
        Me.ckConsPeriodoPrec.NTSUnCheckValue = "N"
        Me.ckConsPeriodoPrec.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConsPeriodoPrec.Properties.Appearance.Options.UseBackColor = True
        Me.ckConsPeriodoPrec.Properties.Caption = "Considera anche periodo precedente (per ditte in doppio esercizio)"
        Me.ckConsPeriodoPrec.Size = New System.Drawing.Size(354, 19)
        Me.ckConsPeriodoPrec.TabIndex = 2
        '
        'ckAncheIntegrative
        '
        Me.ckAncheIntegrative.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAncheIntegrative.Location = New System.Drawing.Point(8, 62)
        Me.ckAncheIntegrative.Name = "ckAncheIntegrative"
        Me.ckAncheIntegrative.NTSCheckValue = "S"
        Me.ckAncheIntegrative.NTSUnCheckValue = "N"
        Me.ckAncheIntegrative.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAncheIntegrative.Properties.Appearance.Options.UseBackColor = True
        Me.ckAncheIntegrative.Properties.Caption = "Considera anche registrazioni 'Integrative'"
        Me.ckAncheIntegrative.Size = New System.Drawing.Size(227, 19)
        Me.ckAncheIntegrative.TabIndex = 6
        '
        'FRMCGBILC_F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.ClientSize = New System.Drawing.Size(553, 383)
        Me.Controls.Add(Me.lbStatus)
        Me.Controls.Add(Me.fmAltro)
        Me.Controls.Add(Me.fmTipoStampa)
        Me.Controls.Add(Me.fmRiepiloga)
        Me.Controls.Add(Me.fmPeriodo)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRMCGBILC_F"
        Me.Text = "STAMPA BILANCIO CONTABILE"
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRiepiloga, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRiepiloga.ResumeLayout(False)
        Me.fmRiepiloga.PerformLayout()
        CType(Me.optRiepForn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRiepCli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRiepNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRiepSi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmPeriodo.ResumeLayout(False)
        Me.fmPeriodo.PerformLayout()
        CType(Me.edDatFin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel4.ResumeLayout(False)
        Me.NtsPanel4.PerformLayout()
        CType(Me.edEsAltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEsAltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEsPrec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEsCorr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmTipoStampa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmTipoStampa.ResumeLayout(False)
        CType(Me.NtsPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel3.ResumeLayout(False)
        Me.NtsPanel3.PerformLayout()
        CType(Me.ckStSezCont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStSezCont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStCliFor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStBilancio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStCliFor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStBilancio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmAltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAltro.ResumeLayout(False)
        Me.fmAltro.PerformLayout()
        CType(Me.ckNoChius.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckConsPeriodoPrec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAncheIntegrative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class

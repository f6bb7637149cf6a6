Partial Class FRMCGBIGR
    Inherits SytaVan.FRM__CHIL
    Public WithEvents tlbStampaVideo As SytaVan.NTSBarButtonItem
    Public WithEvents sasaldo1 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo2 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo3 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo4 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo6 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo8 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo10 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo12 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo5 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo7 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo9 As SytaVan.NTSGridColumn
    Public WithEvents sasaldo11 As SytaVan.NTSGridColumn

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents SA_DESSEZ As SytaVan.NTSGridColumn
    Public WithEvents SA_DESGRU As SytaVan.NTSGridColumn
    Public WithEvents lbSezione As SytaVan.NTSLabel
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents lbSaldo As SytaVan.NTSLabel
    Public WithEvents xxCodice As SytaVan.NTSGridColumn

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Public WithEvents tlbPrimo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbPrecedente As SytaVan.NTSBarButtonItem
    Public WithEvents tlbSuccessivo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbUltimo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbApri As SytaVan.NTSBarButtonItem
    Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem

    Public WithEvents grBigr As SytaVan.NTSGrid
    Public WithEvents grvBigr As SytaVan.NTSGridView
    Public WithEvents SA_CONTO As SytaVan.NTSGridColumn
    Public WithEvents SA_DESCR As SytaVan.NTSGridColumn
    Public WithEvents SA_SALDO As SytaVan.NTSGridColumn
    Public WithEvents SATOTDARE As SytaVan.NTSGridColumn
    Public WithEvents SATOTAVERE As SytaVan.NTSGridColumn
    Public Overridable Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGBIGR))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbPrimo = New SytaVan.NTSBarButtonItem
        Me.tlbPrecedente = New SytaVan.NTSBarButtonItem
        Me.tlbSuccessivo = New SytaVan.NTSBarButtonItem
        Me.tlbUltimo = New SytaVan.NTSBarButtonItem
        Me.tlbApri = New SytaVan.NTSBarButtonItem
        Me.tlbStampaVideo = New SytaVan.NTSBarButtonItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.grBigr = New SytaVan.NTSGrid
        Me.grvBigr = New SytaVan.NTSGridView
        Me.sasaldo1 = New SytaVan.NTSGridColumn
        Me.SA_CONTO = New SytaVan.NTSGridColumn
        Me.SA_DESCR = New SytaVan.NTSGridColumn
        Me.SA_SALDO = New SytaVan.NTSGridColumn
        Me.SATOTDARE = New SytaVan.NTSGridColumn
        Me.SATOTAVERE = New SytaVan.NTSGridColumn
        Me.SA_DESSEZ = New SytaVan.NTSGridColumn
        Me.SA_DESGRU = New SytaVan.NTSGridColumn
        Me.xxCodice = New SytaVan.NTSGridColumn
        Me.sasaldo2 = New SytaVan.NTSGridColumn
        Me.sasaldo3 = New SytaVan.NTSGridColumn
        Me.sasaldo4 = New SytaVan.NTSGridColumn
        Me.sasaldo5 = New SytaVan.NTSGridColumn
        Me.sasaldo6 = New SytaVan.NTSGridColumn
        Me.sasaldo7 = New SytaVan.NTSGridColumn
        Me.sasaldo8 = New SytaVan.NTSGridColumn
        Me.sasaldo9 = New SytaVan.NTSGridColumn
        Me.sasaldo10 = New SytaVan.NTSGridColumn
        Me.sasaldo11 = New SytaVan.NTSGridColumn
        Me.sasaldo12 = New SytaVan.NTSGridColumn
        Me.lbSezione = New SytaVan.NTSLabel
        Me.pnTop = New SytaVan.NTSPanel
        Me.lbSaldo = New SytaVan.NTSLabel
        Me.pnGrid = New SytaVan.NTSPanel
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grBigr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvBigr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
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
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbGuida, Me.tlbEsci, Me.tlbPrimo, Me.tlbPrecedente, Me.tlbSuccessivo, Me.tlbUltimo, Me.tlbApri, Me.tlbStampaVideo})
        Me.NtsBarManager1.MaxItemId = 23
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPrimo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPrecedente), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSuccessivo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbUltimo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaVideo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbPrimo
        '
        Me.tlbPrimo.Caption = "Primo"
        Me.tlbPrimo.Glyph = CType(resources.GetObject("tlbPrimo.Glyph"), System.Drawing.Image)
        Me.tlbPrimo.Id = 5
        Me.tlbPrimo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.tlbPrimo.Name = "tlbPrimo"
        Me.tlbPrimo.Visible = True
        '
        'tlbPrecedente
        '
        Me.tlbPrecedente.Caption = "Precedente"
        Me.tlbPrecedente.Glyph = CType(resources.GetObject("tlbPrecedente.Glyph"), System.Drawing.Image)
        Me.tlbPrecedente.Id = 6
        Me.tlbPrecedente.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys))
        Me.tlbPrecedente.Name = "tlbPrecedente"
        Me.tlbPrecedente.Visible = True
        '
        'tlbSuccessivo
        '
        Me.tlbSuccessivo.Caption = "Successivo"
        Me.tlbSuccessivo.Glyph = CType(resources.GetObject("tlbSuccessivo.Glyph"), System.Drawing.Image)
        Me.tlbSuccessivo.Id = 7
        Me.tlbSuccessivo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.tlbSuccessivo.Name = "tlbSuccessivo"
        Me.tlbSuccessivo.Visible = True
        '
        'tlbUltimo
        '
        Me.tlbUltimo.Caption = "Ultimo"
        Me.tlbUltimo.Glyph = CType(resources.GetObject("tlbUltimo.Glyph"), System.Drawing.Image)
        Me.tlbUltimo.Id = 20
        Me.tlbUltimo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys))
        Me.tlbUltimo.Name = "tlbUltimo"
        Me.tlbUltimo.Visible = True
        '
        'tlbApri
        '
        Me.tlbApri.Caption = "Apri"
        Me.tlbApri.Glyph = CType(resources.GetObject("tlbApri.Glyph"), System.Drawing.Image)
        Me.tlbApri.Id = 21
        Me.tlbApri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.tlbApri.Name = "tlbApri"
        Me.tlbApri.Visible = True
        '
        'tlbStampaVideo
        '
        Me.tlbStampaVideo.Caption = "Stampa anteprima a video"
        Me.tlbStampaVideo.Glyph = CType(resources.GetObject("tlbStampaVideo.Glyph"), System.Drawing.Image)
        Me.tlbStampaVideo.Id = 22
        Me.tlbStampaVideo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.tlbStampaVideo.Name = "tlbStampaVideo"
        Me.tlbStampaVideo.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.Id = 11
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.Id = 12
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'grBigr
        '
        Me.grBigr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grBigr.EmbeddedNavigator.Name = ""
        Me.grBigr.Location = New System.Drawing.Point(0, 0)
        Me.grBigr.MainView = Me.grvBigr
        Me.grBigr.Name = "grBigr"
        Me.grBigr.Size = New System.Drawing.Size(648, 383)
        Me.grBigr.TabIndex = 5
        Me.grBigr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvBigr})
        '
        'grvBigr
        '
        Me.grvBigr.ActiveFilterEnabled = False
        Me.sasaldo1.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo1.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo1.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo1.Caption = "Saldo 1"
        Me.sasaldo1.Enabled = True
        Me.sasaldo1.FieldName = "sasaldo1"
        Me.sasaldo1.Name = "sasaldo1"
        Me.sasaldo1.NTSRepositoryComboBox = Nothing
        Me.sasaldo1.NTSRepositoryItemCheck = Nothing
        Me.sasaldo1.NTSRepositoryItemMemo = Nothing
        Me.sasaldo1.NTSRepositoryItemText = Nothing
        Me.sasaldo1.Visible = True
        Me.sasaldo1.VisibleIndex = 4
        Me.grvBigr.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SA_CONTO, Me.SA_DESCR, Me.SA_SALDO, Me.SATOTDARE, Me.SATOTAVERE, Me.SA_DESSEZ, Me.SA_DESGRU, Me.xxCodice, Me.sasaldo1, Me.sasaldo2, Me.sasaldo3, Me.sasaldo4, Me.sasaldo5, Me.sasaldo6, Me.sasaldo7, Me.sasaldo8, Me.sasaldo9, Me.sasaldo10, Me.sasaldo11, Me.sasaldo12})
        Me.grvBigr.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvBigr.Enabled = True
        Me.grvBigr.GridControl = Me.grBigr
        Me.grvBigr.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvBigr.MinRowHeight = 14
        Me.grvBigr.Name = "grvBigr"
        Me.grvBigr.NTSAllowDelete = True
        Me.grvBigr.NTSAllowInsert = True
        Me.grvBigr.NTSAllowUpdate = True
        Me.grvBigr.NTSMenuContext = Nothing
        Me.grvBigr.OptionsCustomization.AllowRowSizing = True
        Me.grvBigr.OptionsFilter.AllowFilterEditor = False
        Me.grvBigr.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvBigr.OptionsNavigation.UseTabKey = False
        Me.grvBigr.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvBigr.OptionsView.ColumnAutoWidth = False
        Me.grvBigr.OptionsView.EnableAppearanceEvenRow = True
        Me.grvBigr.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvBigr.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvBigr.OptionsView.ShowGroupPanel = False
        Me.grvBigr.RowHeight = 16
        '
        'SA_CONTO
        '
        Me.SA_CONTO.AppearanceCell.Options.UseBackColor = True
        Me.SA_CONTO.AppearanceCell.Options.UseTextOptions = True
        Me.SA_CONTO.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SA_CONTO.Caption = "Codice"
        Me.SA_CONTO.Enabled = True
        Me.SA_CONTO.FieldName = "SA_CONTO"
        Me.SA_CONTO.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SA_CONTO.Name = "SA_CONTO"
        Me.SA_CONTO.NTSRepositoryComboBox = Nothing
        Me.SA_CONTO.NTSRepositoryItemCheck = Nothing
        Me.SA_CONTO.NTSRepositoryItemMemo = Nothing
        Me.SA_CONTO.NTSRepositoryItemText = Nothing
        Me.SA_CONTO.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SA_CONTO.OptionsFilter.AllowFilter = False
        Me.SA_CONTO.Width = 70
        '
        'SA_DESCR
        '
        Me.SA_DESCR.AppearanceCell.Options.UseBackColor = True
        Me.SA_DESCR.AppearanceCell.Options.UseTextOptions = True
        Me.SA_DESCR.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SA_DESCR.Caption = "Descrizione"
        Me.SA_DESCR.Enabled = True
        Me.SA_DESCR.FieldName = "SA_DESCR"
        Me.SA_DESCR.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SA_DESCR.Name = "SA_DESCR"
        Me.SA_DESCR.NTSRepositoryComboBox = Nothing
        Me.SA_DESCR.NTSRepositoryItemCheck = Nothing
        Me.SA_DESCR.NTSRepositoryItemMemo = Nothing
        Me.SA_DESCR.NTSRepositoryItemText = Nothing
        Me.SA_DESCR.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SA_DESCR.OptionsFilter.AllowFilter = False
        Me.SA_DESCR.Visible = True
        Me.SA_DESCR.VisibleIndex = 1
        Me.SA_DESCR.Width = 70
        '
        'SA_SALDO
        '
        Me.SA_SALDO.AppearanceCell.Options.UseBackColor = True
        Me.SA_SALDO.AppearanceCell.Options.UseTextOptions = True
        Me.SA_SALDO.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SA_SALDO.Caption = "Saldo"
        Me.SA_SALDO.Enabled = True
        Me.SA_SALDO.FieldName = "SA_SALDO"
        Me.SA_SALDO.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SA_SALDO.Name = "SA_SALDO"
        Me.SA_SALDO.NTSRepositoryComboBox = Nothing
        Me.SA_SALDO.NTSRepositoryItemCheck = Nothing
        Me.SA_SALDO.NTSRepositoryItemMemo = Nothing
        Me.SA_SALDO.NTSRepositoryItemText = Nothing
        Me.SA_SALDO.OptionsColumn.AllowEdit = False
        Me.SA_SALDO.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SA_SALDO.OptionsFilter.AllowFilter = False
        Me.SA_SALDO.Width = 70
        '
        'SATOTDARE
        '
        Me.SATOTDARE.AppearanceCell.Options.UseBackColor = True
        Me.SATOTDARE.AppearanceCell.Options.UseTextOptions = True
        Me.SATOTDARE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SATOTDARE.Caption = "Saldo dare"
        Me.SATOTDARE.Enabled = True
        Me.SATOTDARE.FieldName = "SATOTDARE"
        Me.SATOTDARE.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SATOTDARE.Name = "SATOTDARE"
        Me.SATOTDARE.NTSRepositoryComboBox = Nothing
        Me.SATOTDARE.NTSRepositoryItemCheck = Nothing
        Me.SATOTDARE.NTSRepositoryItemMemo = Nothing
        Me.SATOTDARE.NTSRepositoryItemText = Nothing
        Me.SATOTDARE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SATOTDARE.OptionsFilter.AllowFilter = False
        Me.SATOTDARE.Visible = True
        Me.SATOTDARE.VisibleIndex = 2
        Me.SATOTDARE.Width = 70
        '
        'SATOTAVERE
        '
        Me.SATOTAVERE.AppearanceCell.Options.UseBackColor = True
        Me.SATOTAVERE.AppearanceCell.Options.UseTextOptions = True
        Me.SATOTAVERE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SATOTAVERE.Caption = "Saldo avere"
        Me.SATOTAVERE.Enabled = True
        Me.SATOTAVERE.FieldName = "SATOTAVERE"
        Me.SATOTAVERE.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SATOTAVERE.Name = "SATOTAVERE"
        Me.SATOTAVERE.NTSRepositoryComboBox = Nothing
        Me.SATOTAVERE.NTSRepositoryItemCheck = Nothing
        Me.SATOTAVERE.NTSRepositoryItemMemo = Nothing
        Me.SATOTAVERE.NTSRepositoryItemText = Nothing
        Me.SATOTAVERE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SATOTAVERE.OptionsFilter.AllowFilter = False
        Me.SATOTAVERE.Visible = True
        Me.SATOTAVERE.VisibleIndex = 3
        Me.SATOTAVERE.Width = 70
        '
        'SA_DESSEZ
        '
        Me.SA_DESSEZ.AppearanceCell.Options.UseBackColor = True
        Me.SA_DESSEZ.AppearanceCell.Options.UseTextOptions = True
        Me.SA_DESSEZ.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SA_DESSEZ.Caption = "Descr. sezione"
        Me.SA_DESSEZ.Enabled = True
        Me.SA_DESSEZ.FieldName = "SA_DESSEZ"
        Me.SA_DESSEZ.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SA_DESSEZ.Name = "SA_DESSEZ"
        Me.SA_DESSEZ.NTSRepositoryComboBox = Nothing
        Me.SA_DESSEZ.NTSRepositoryItemCheck = Nothing
        Me.SA_DESSEZ.NTSRepositoryItemMemo = Nothing
        Me.SA_DESSEZ.NTSRepositoryItemText = Nothing
        Me.SA_DESSEZ.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SA_DESSEZ.OptionsFilter.AllowFilter = False
        '
        'SA_DESGRU
        '
        Me.SA_DESGRU.AppearanceCell.Options.UseBackColor = True
        Me.SA_DESGRU.AppearanceCell.Options.UseTextOptions = True
        Me.SA_DESGRU.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SA_DESGRU.Caption = "Descr. gruppo"
        Me.SA_DESGRU.Enabled = True
        Me.SA_DESGRU.FieldName = "SA_DESGRU"
        Me.SA_DESGRU.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.SA_DESGRU.Name = "SA_DESGRU"
        Me.SA_DESGRU.NTSRepositoryComboBox = Nothing
        Me.SA_DESGRU.NTSRepositoryItemCheck = Nothing
        Me.SA_DESGRU.NTSRepositoryItemMemo = Nothing
        Me.SA_DESGRU.NTSRepositoryItemText = Nothing
        Me.SA_DESGRU.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.SA_DESGRU.OptionsFilter.AllowFilter = False
        '
        'xxCodice
        '
        Me.xxCodice.AppearanceCell.Options.UseBackColor = True
        Me.xxCodice.AppearanceCell.Options.UseTextOptions = True
        Me.xxCodice.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxCodice.Caption = "Codice"
        Me.xxCodice.Enabled = True
        Me.xxCodice.FieldName = "xxCodice"
        Me.xxCodice.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxCodice.Name = "xxCodice"
        Me.xxCodice.NTSRepositoryComboBox = Nothing
        Me.xxCodice.NTSRepositoryItemCheck = Nothing
        Me.xxCodice.NTSRepositoryItemMemo = Nothing
        Me.xxCodice.NTSRepositoryItemText = Nothing
        Me.xxCodice.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxCodice.OptionsFilter.AllowFilter = False
        Me.xxCodice.Visible = True
        Me.xxCodice.VisibleIndex = 0
        '
        'sasaldo2
        '
        Me.sasaldo2.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo2.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo2.Caption = "Saldo 2"
        Me.sasaldo2.Enabled = True
        Me.sasaldo2.FieldName = "sasaldo2"
        Me.sasaldo2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo2.Name = "sasaldo2"
        Me.sasaldo2.NTSRepositoryComboBox = Nothing
        Me.sasaldo2.NTSRepositoryItemCheck = Nothing
        Me.sasaldo2.NTSRepositoryItemMemo = Nothing
        Me.sasaldo2.NTSRepositoryItemText = Nothing
        Me.sasaldo2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo2.OptionsFilter.AllowFilter = False
        Me.sasaldo2.Tag = "1"
        Me.sasaldo2.Visible = True
        Me.sasaldo2.VisibleIndex = 5
        '
        'sasaldo3
        '
        Me.sasaldo3.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo3.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo3.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo3.Caption = "Saldo 3"
        Me.sasaldo3.Enabled = True
        Me.sasaldo3.FieldName = "sasaldo3"
        Me.sasaldo3.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo3.Name = "sasaldo3"
        Me.sasaldo3.NTSRepositoryComboBox = Nothing
        Me.sasaldo3.NTSRepositoryItemCheck = Nothing
        Me.sasaldo3.NTSRepositoryItemMemo = Nothing
        Me.sasaldo3.NTSRepositoryItemText = Nothing
        Me.sasaldo3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo3.OptionsFilter.AllowFilter = False
        Me.sasaldo3.Tag = "1"
        Me.sasaldo3.Visible = True
        Me.sasaldo3.VisibleIndex = 6
        '
        'sasaldo4
        '
        Me.sasaldo4.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo4.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo4.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo4.Caption = "Saldo 4"
        Me.sasaldo4.Enabled = True
        Me.sasaldo4.FieldName = "sasaldo4"
        Me.sasaldo4.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo4.Name = "sasaldo4"
        Me.sasaldo4.NTSRepositoryComboBox = Nothing
        Me.sasaldo4.NTSRepositoryItemCheck = Nothing
        Me.sasaldo4.NTSRepositoryItemMemo = Nothing
        Me.sasaldo4.NTSRepositoryItemText = Nothing
        Me.sasaldo4.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo4.OptionsFilter.AllowFilter = False
        Me.sasaldo4.Tag = "1"
        Me.sasaldo4.Visible = True
        Me.sasaldo4.VisibleIndex = 7
        '
        'sasaldo5
        '
        Me.sasaldo5.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo5.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo5.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo5.Caption = "Saldo 5"
        Me.sasaldo5.Enabled = True
        Me.sasaldo5.FieldName = "sasaldo5"
        Me.sasaldo5.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo5.Name = "sasaldo5"
        Me.sasaldo5.NTSRepositoryComboBox = Nothing
        Me.sasaldo5.NTSRepositoryItemCheck = Nothing
        Me.sasaldo5.NTSRepositoryItemMemo = Nothing
        Me.sasaldo5.NTSRepositoryItemText = Nothing
        Me.sasaldo5.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo5.OptionsFilter.AllowFilter = False
        Me.sasaldo5.Tag = "1"
        Me.sasaldo5.Visible = True
        Me.sasaldo5.VisibleIndex = 8
        '
        'sasaldo6
        '
        Me.sasaldo6.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo6.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo6.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo6.Caption = "Saldo 6"
        Me.sasaldo6.Enabled = True
        Me.sasaldo6.FieldName = "sasaldo6"
        Me.sasaldo6.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo6.Name = "sasaldo6"
        Me.sasaldo6.NTSRepositoryComboBox = Nothing
        Me.sasaldo6.NTSRepositoryItemCheck = Nothing
        Me.sasaldo6.NTSRepositoryItemMemo = Nothing
        Me.sasaldo6.NTSRepositoryItemText = Nothing
        Me.sasaldo6.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo6.OptionsFilter.AllowFilter = False
        Me.sasaldo6.Tag = "1"
        Me.sasaldo6.Visible = True
        Me.sasaldo6.VisibleIndex = 9
        '
        'sasaldo7
        '
        Me.sasaldo7.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo7.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo7.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo7.Caption = "Saldo 7"
        Me.sasaldo7.Enabled = True
        Me.sasaldo7.FieldName = "sasaldo7"
        Me.sasaldo7.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo7.Name = "sasaldo7"
        Me.sasaldo7.NTSRepositoryComboBox = Nothing
        Me.sasaldo7.NTSRepositoryItemCheck = Nothing
        Me.sasaldo7.NTSRepositoryItemMemo = Nothing
        Me.sasaldo7.NTSRepositoryItemText = Nothing
        Me.sasaldo7.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo7.OptionsFilter.AllowFilter = False
        Me.sasaldo7.Tag = "1"
        Me.sasaldo7.Visible = True
        Me.sasaldo7.VisibleIndex = 10
        '
        'sasaldo8
        '
        Me.sasaldo8.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo8.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo8.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo8.Caption = "Saldo 8"
        Me.sasaldo8.Enabled = True
        Me.sasaldo8.FieldName = "sasaldo8"
        Me.sasaldo8.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo8.Name = "sasaldo8"
        Me.sasaldo8.NTSRepositoryComboBox = Nothing
        Me.sasaldo8.NTSRepositoryItemCheck = Nothing
        Me.sasaldo8.NTSRepositoryItemMemo = Nothing
        Me.sasaldo8.NTSRepositoryItemText = Nothing
        Me.sasaldo8.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo8.OptionsFilter.AllowFilter = False
        Me.sasaldo8.Tag = "1"
        Me.sasaldo8.Visible = True
        Me.sasaldo8.VisibleIndex = 11
        '
        'sasaldo9
        '
        Me.sasaldo9.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo9.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo9.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo9.Caption = "Saldo 9"
        Me.sasaldo9.Enabled = True
        Me.sasaldo9.FieldName = "sasaldo9"
        Me.sasaldo9.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo9.Name = "sasaldo9"
        Me.sasaldo9.NTSRepositoryComboBox = Nothing
        Me.sasaldo9.NTSRepositoryItemCheck = Nothing
        Me.sasaldo9.NTSRepositoryItemMemo = Nothing
        Me.sasaldo9.NTSRepositoryItemText = Nothing
        Me.sasaldo9.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo9.OptionsFilter.AllowFilter = False
        Me.sasaldo9.Tag = "1"
        Me.sasaldo9.Visible = True
        Me.sasaldo9.VisibleIndex = 12
        '
        'sasaldo10
        '
        Me.sasaldo10.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo10.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo10.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo10.Caption = "Saldo 10"
        Me.sasaldo10.Enabled = True
        Me.sasaldo10.FieldName = "sasaldo10"
        Me.sasaldo10.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo10.Name = "sasaldo10"
        Me.sasaldo10.NTSRepositoryComboBox = Nothing
        Me.sasaldo10.NTSRepositoryItemCheck = Nothing
        Me.sasaldo10.NTSRepositoryItemMemo = Nothing
        Me.sasaldo10.NTSRepositoryItemText = Nothing
        Me.sasaldo10.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo10.OptionsFilter.AllowFilter = False
        Me.sasaldo10.Tag = "1"
        Me.sasaldo10.Visible = True
        Me.sasaldo10.VisibleIndex = 13
        '
        'sasaldo11
        '
        Me.sasaldo11.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo11.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo11.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo11.Caption = "Saldo 11"
        Me.sasaldo11.Enabled = True
        Me.sasaldo11.FieldName = "sasaldo11"
        Me.sasaldo11.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo11.Name = "sasaldo11"
        Me.sasaldo11.NTSRepositoryComboBox = Nothing
        Me.sasaldo11.NTSRepositoryItemCheck = Nothing
        Me.sasaldo11.NTSRepositoryItemMemo = Nothing
        Me.sasaldo11.NTSRepositoryItemText = Nothing
        Me.sasaldo11.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo11.OptionsFilter.AllowFilter = False
        Me.sasaldo11.Tag = "1"
        Me.sasaldo11.Visible = True
        Me.sasaldo11.VisibleIndex = 14
        '
        'sasaldo12
        '
        Me.sasaldo12.AppearanceCell.Options.UseBackColor = True
        Me.sasaldo12.AppearanceCell.Options.UseTextOptions = True
        Me.sasaldo12.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sasaldo12.Caption = "Saldo 12"
        Me.sasaldo12.Enabled = True
        Me.sasaldo12.FieldName = "sasaldo12"
        Me.sasaldo12.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sasaldo12.Name = "sasaldo12"
        Me.sasaldo12.NTSRepositoryComboBox = Nothing
        Me.sasaldo12.NTSRepositoryItemCheck = Nothing
        Me.sasaldo12.NTSRepositoryItemMemo = Nothing
        Me.sasaldo12.NTSRepositoryItemText = Nothing
        Me.sasaldo12.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.sasaldo12.OptionsFilter.AllowFilter = False
        Me.sasaldo12.Tag = "1"
        Me.sasaldo12.Visible = True
        Me.sasaldo12.VisibleIndex = 15
        '
        'lbSezione
        '
        Me.lbSezione.AutoSize = True
        Me.lbSezione.BackColor = System.Drawing.Color.Transparent
        Me.lbSezione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSezione.Location = New System.Drawing.Point(12, 3)
        Me.lbSezione.Name = "lbSezione"
        Me.lbSezione.NTSDbField = ""
        Me.lbSezione.Size = New System.Drawing.Size(58, 16)
        Me.lbSezione.TabIndex = 6
        Me.lbSezione.Text = "Sezione"
        Me.lbSezione.Tooltip = ""
        Me.lbSezione.UseMnemonic = False
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbSaldo)
        Me.pnTop.Controls.Add(Me.lbSezione)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 30)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(648, 29)
        Me.pnTop.TabIndex = 7
        Me.pnTop.Text = "NtsPanel1"
        '
        'lbSaldo
        '
        Me.lbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbSaldo.BackColor = System.Drawing.Color.Transparent
        Me.lbSaldo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSaldo.Location = New System.Drawing.Point(314, 3)
        Me.lbSaldo.Name = "lbSaldo"
        Me.lbSaldo.NTSDbField = ""
        Me.lbSaldo.Size = New System.Drawing.Size(322, 16)
        Me.lbSaldo.TabIndex = 7
        Me.lbSaldo.Text = "Totale xxx --> 0,00"
        Me.lbSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbSaldo.Tooltip = ""
        Me.lbSaldo.UseMnemonic = False
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGrid.Appearance.Options.UseBackColor = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grBigr)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 59)
        Me.pnGrid.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnGrid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(648, 383)
        Me.pnGrid.TabIndex = 8
        Me.pnGrid.Text = "NtsPanel1"
        '
        'FRMCGBIGR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(648, 442)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "FRMCGBIGR"
        Me.NTSLastControlFocussed = Me.grBigr
        Me.Text = "VISUALIZZAZIONE BILANCIO"
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grBigr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvBigr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

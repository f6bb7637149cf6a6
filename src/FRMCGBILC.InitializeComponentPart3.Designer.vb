Imports SytaVan.CLCOMM
Imports SytaVan.CLSUT
Imports SytaVan.CLSERVER
Imports SytaVan.CLVB6
Imports NTSEntityBase
Imports SytaVan.CLSPR

Partial Public Class FRMCGBILC
    Inherits FRM__CHIL


#Region " Codice generato da Progettazione Windows Form "

    Private Sub InitializeComponentPart3()


        '
        'lbOperazioniPrel
        '
        Me.lbOperazioniPrel.AutoSize = True
        Me.lbOperazioniPrel.BackColor = System.Drawing.Color.Transparent
        Me.lbOperazioniPrel.Location = New System.Drawing.Point(12, 275)
        Me.lbOperazioniPrel.Name = "lbOperazioniPrel"
        Me.lbOperazioniPrel.NTSDbField = ""
        Me.lbOperazioniPrel.Size = New System.Drawing.Size(116, 39)
        Me.lbOperazioniPrel.TabIndex = 12
        Me.lbOperazioniPrel.Text = "Aggiungi le seguenti " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "operazioni preliminari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(solo elab. monoditta):"
        Me.lbOperazioniPrel.Tooltip = ""
        Me.lbOperazioniPrel.UseMnemonic = False
        '
        'grPrel
        '
        Me.grPrel.EmbeddedNavigator.Name = ""
        Me.grPrel.Location = New System.Drawing.Point(126, 274)
        Me.grPrel.MainView = Me.grvPrel
        Me.grPrel.Name = "grPrel"
        Me.grPrel.Size = New System.Drawing.Size(557, 78)
        Me.grPrel.TabIndex = 11
        Me.grPrel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPrel})
        '
        'grvPrel
        '
        Me.grvPrel.ActiveFilterEnabled = False
        Me.grvPrel.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.pn_contodare, Me.xx_contodare, Me.pn_contoavere, Me.xx_contoavere, Me.pn_importo, Me.pn_note})
        Me.grvPrel.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvPrel.Enabled = True
        Me.grvPrel.GridControl = Me.grPrel
        Me.grvPrel.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvPrel.MinRowHeight = 14
        Me.grvPrel.Name = "grvPrel"
        Me.grvPrel.NTSAllowDelete = True
        Me.grvPrel.NTSAllowInsert = True
        Me.grvPrel.NTSAllowUpdate = True
        Me.grvPrel.NTSMenuContext = Nothing
        Me.grvPrel.OptionsCustomization.AllowRowSizing = True
        Me.grvPrel.OptionsFilter.AllowFilterEditor = False
        Me.grvPrel.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvPrel.OptionsNavigation.UseTabKey = False
        Me.grvPrel.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvPrel.OptionsView.ColumnAutoWidth = False
        Me.grvPrel.OptionsView.EnableAppearanceEvenRow = True
        Me.grvPrel.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvPrel.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvPrel.OptionsView.ShowGroupPanel = False
        Me.grvPrel.RowHeight = 16
        '
        'pn_contodare
        '
        Me.pn_contodare.AppearanceCell.Options.UseBackColor = True
        Me.pn_contodare.AppearanceCell.Options.UseTextOptions = True
        Me.pn_contodare.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_contodare.Caption = "Conto dare"
        Me.pn_contodare.Enabled = True
        Me.pn_contodare.FieldName = "pn_contodare"
        Me.pn_contodare.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_contodare.Name = "pn_contodare"
        Me.pn_contodare.NTSRepositoryComboBox = Nothing
        Me.pn_contodare.NTSRepositoryItemCheck = Nothing
        Me.pn_contodare.NTSRepositoryItemMemo = Nothing
        Me.pn_contodare.NTSRepositoryItemText = Nothing
        Me.pn_contodare.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_contodare.OptionsFilter.AllowFilter = False
        Me.pn_contodare.Visible = True
        Me.pn_contodare.VisibleIndex = 0
        Me.pn_contodare.Width = 70
        '
        'xx_contodare
        '
        Me.xx_contodare.AppearanceCell.Options.UseBackColor = True
        Me.xx_contodare.AppearanceCell.Options.UseTextOptions = True
        Me.xx_contodare.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_contodare.Caption = "Descr. conto dare"
        Me.xx_contodare.Enabled = False
        Me.xx_contodare.FieldName = "xx_contodare"
        Me.xx_contodare.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_contodare.Name = "xx_contodare"
        Me.xx_contodare.NTSRepositoryComboBox = Nothing
        Me.xx_contodare.NTSRepositoryItemCheck = Nothing
        Me.xx_contodare.NTSRepositoryItemMemo = Nothing
        Me.xx_contodare.NTSRepositoryItemText = Nothing
        Me.xx_contodare.OptionsColumn.AllowEdit = False
        Me.xx_contodare.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_contodare.OptionsColumn.ReadOnly = True
        Me.xx_contodare.OptionsFilter.AllowFilter = False
        Me.xx_contodare.Visible = True
        Me.xx_contodare.VisibleIndex = 1
        Me.xx_contodare.Width = 70
        '
        'pn_contoavere
        '
        Me.pn_contoavere.AppearanceCell.Options.UseBackColor = True
        Me.pn_contoavere.AppearanceCell.Options.UseTextOptions = True
        Me.pn_contoavere.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_contoavere.Caption = "Conto avere"
        Me.pn_contoavere.Enabled = True
        Me.pn_contoavere.FieldName = "pn_contoavere"
        Me.pn_contoavere.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_contoavere.Name = "pn_contoavere"
        Me.pn_contoavere.NTSRepositoryComboBox = Nothing
        Me.pn_contoavere.NTSRepositoryItemCheck = Nothing
        Me.pn_contoavere.NTSRepositoryItemMemo = Nothing
        Me.pn_contoavere.NTSRepositoryItemText = Nothing
        Me.pn_contoavere.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_contoavere.OptionsFilter.AllowFilter = False
        Me.pn_contoavere.Visible = True
        Me.pn_contoavere.VisibleIndex = 2
        Me.pn_contoavere.Width = 70
        '
        'xx_contoavere
        '
        Me.xx_contoavere.AppearanceCell.Options.UseBackColor = True
        Me.xx_contoavere.AppearanceCell.Options.UseTextOptions = True
        Me.xx_contoavere.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_contoavere.Caption = "Descr. conto avere"
        Me.xx_contoavere.Enabled = False
        Me.xx_contoavere.FieldName = "xx_contoavere"
        Me.xx_contoavere.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_contoavere.Name = "xx_contoavere"
        Me.xx_contoavere.NTSRepositoryComboBox = Nothing
        Me.xx_contoavere.NTSRepositoryItemCheck = Nothing
        Me.xx_contoavere.NTSRepositoryItemMemo = Nothing
        Me.xx_contoavere.NTSRepositoryItemText = Nothing
        Me.xx_contoavere.OptionsColumn.AllowEdit = False
        Me.xx_contoavere.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_contoavere.OptionsColumn.ReadOnly = True
        Me.xx_contoavere.OptionsFilter.AllowFilter = False
        Me.xx_contoavere.Visible = True
        Me.xx_contoavere.VisibleIndex = 3
        '
        'pn_importo
        '
        Me.pn_importo.AppearanceCell.Options.UseBackColor = True
        Me.pn_importo.AppearanceCell.Options.UseTextOptions = True
        Me.pn_importo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_importo.Caption = "Importo"
        Me.pn_importo.Enabled = True
        Me.pn_importo.FieldName = "pn_importo"
        Me.pn_importo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_importo.Name = "pn_importo"
        Me.pn_importo.NTSRepositoryComboBox = Nothing
        Me.pn_importo.NTSRepositoryItemCheck = Nothing
        Me.pn_importo.NTSRepositoryItemMemo = Nothing
        Me.pn_importo.NTSRepositoryItemText = Nothing
        Me.pn_importo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_importo.OptionsFilter.AllowFilter = False
        Me.pn_importo.Visible = True
        Me.pn_importo.VisibleIndex = 4
        '
        'pn_note
        '
        Me.pn_note.AppearanceCell.Options.UseBackColor = True
        Me.pn_note.AppearanceCell.Options.UseTextOptions = True
        Me.pn_note.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_note.Caption = "Note"
        Me.pn_note.Enabled = True
        Me.pn_note.FieldName = "pn_note"
        Me.pn_note.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_note.Name = "pn_note"
        Me.pn_note.NTSRepositoryComboBox = Nothing
        Me.pn_note.NTSRepositoryItemCheck = Nothing
        Me.pn_note.NTSRepositoryItemMemo = Nothing
        Me.pn_note.NTSRepositoryItemText = Nothing
        Me.pn_note.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_note.OptionsFilter.AllowFilter = False
        '
        'ckStpMovInt
        '
        Me.ckStpMovInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStpMovInt.Location = New System.Drawing.Point(12, 358)
        Me.ckStpMovInt.Name = "ckStpMovInt"
        Me.ckStpMovInt.NTSCheckValue = "S"
        Me.ckStpMovInt.NTSUnCheckValue = "N"
        Me.ckStpMovInt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStpMovInt.Properties.Appearance.Options.UseBackColor = True
        Me.ckStpMovInt.Properties.AutoHeight = False
        Me.ckStpMovInt.Properties.Caption = "Stampa movimenti generati da elaborazioni preliminari"
        Me.ckStpMovInt.Size = New System.Drawing.Size(286, 19)
        Me.ckStpMovInt.TabIndex = 10
        '
        'fmRiaperturaRB
        '
        Me.fmRiaperturaRB.AllowDrop = True
        Me.fmRiaperturaRB.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRiaperturaRB.Appearance.Options.UseBackColor = True
        Me.fmRiaperturaRB.Controls.Add(Me.lbRBMastro)
        Me.fmRiaperturaRB.Controls.Add(Me.edRBMastro)
        Me.fmRiaperturaRB.Controls.Add(Me.optRBMastro)
        Me.fmRiaperturaRB.Controls.Add(Me.optRBCliente)
        Me.fmRiaperturaRB.Controls.Add(Me.ckRiapriRB)
        Me.fmRiaperturaRB.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRiaperturaRB.Location = New System.Drawing.Point(8, 193)
        Me.fmRiaperturaRB.Name = "fmRiaperturaRB"
        Me.fmRiaperturaRB.Size = New System.Drawing.Size(680, 50)
        Me.fmRiaperturaRB.TabIndex = 9
        '
        'lbRBMastro
        '
        Me.lbRBMastro.BackColor = System.Drawing.Color.Transparent
        Me.lbRBMastro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbRBMastro.Location = New System.Drawing.Point(408, 23)
        Me.lbRBMastro.Name = "lbRBMastro"
        Me.lbRBMastro.NTSDbField = ""
        Me.lbRBMastro.Size = New System.Drawing.Size(267, 20)
        Me.lbRBMastro.TabIndex = 10
        Me.lbRBMastro.Tooltip = ""
        Me.lbRBMastro.UseMnemonic = False
        '
        'edRBMastro
        '
        Me.edRBMastro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRBMastro.EditValue = "0"
        Me.edRBMastro.Location = New System.Drawing.Point(347, 23)
        Me.edRBMastro.Name = "edRBMastro"
        Me.edRBMastro.NTSDbField = ""
        Me.edRBMastro.NTSFormat = "0"
        Me.edRBMastro.NTSForzaVisZoom = False
        Me.edRBMastro.NTSOldValue = ""
        Me.edRBMastro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRBMastro.Properties.Appearance.Options.UseBackColor = True
        Me.edRBMastro.Properties.Appearance.Options.UseTextOptions = True
        Me.edRBMastro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRBMastro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRBMastro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRBMastro.Properties.AutoHeight = False
        Me.edRBMastro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edRBMastro.Properties.MaxLength = 65536
        Me.edRBMastro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRBMastro.Size = New System.Drawing.Size(55, 20)
        Me.edRBMastro.TabIndex = 9
        '
        'optRBMastro
        '
        Me.optRBMastro.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRBMastro.Location = New System.Drawing.Point(164, 23)
        Me.optRBMastro.Name = "optRBMastro"
        Me.optRBMastro.NTSCheckValue = "S"
        Me.optRBMastro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRBMastro.Properties.Appearance.Options.UseBackColor = True
        Me.optRBMastro.Properties.AutoHeight = False
        Me.optRBMastro.Properties.Caption = "Apri il cliente associato al mastro"
        Me.optRBMastro.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRBMastro.Size = New System.Drawing.Size(187, 19)
        Me.optRBMastro.TabIndex = 5
        '
        'optRBCliente
        '
        Me.optRBCliente.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRBCliente.EditValue = True
        Me.optRBCliente.Location = New System.Drawing.Point(12, 23)
        Me.optRBCliente.Name = "optRBCliente"
        Me.optRBCliente.NTSCheckValue = "S"
        Me.optRBCliente.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRBCliente.Properties.Appearance.Options.UseBackColor = True
        Me.optRBCliente.Properties.AutoHeight = False
        Me.optRBCliente.Properties.Caption = "Riapri il conto del cliente"
        Me.optRBCliente.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRBCliente.Size = New System.Drawing.Size(146, 19)
        Me.optRBCliente.TabIndex = 4
        '
        'ckRiapriRB
        '
        Me.ckRiapriRB.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRiapriRB.Location = New System.Drawing.Point(5, 0)
        Me.ckRiapriRB.Name = "ckRiapriRB"
        Me.ckRiapriRB.NTSCheckValue = "S"
        Me.ckRiapriRB.NTSUnCheckValue = "N"
        Me.ckRiapriRB.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRiapriRB.Properties.Appearance.Options.UseBackColor = True
        Me.ckRiapriRB.Properties.AutoHeight = False
        Me.ckRiapriRB.Properties.Caption = "Riapri il cliente per le RB emesse e non scadute (solo per elab. ditta corrente)"
        Me.ckRiapriRB.Size = New System.Drawing.Size(397, 19)
        Me.ckRiapriRB.TabIndex = 3
        '
        'ckVisProgram
        '
        Me.ckVisProgram.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVisProgram.EditValue = True
        Me.ckVisProgram.Enabled = False
        Me.ckVisProgram.Location = New System.Drawing.Point(320, 358)
        Me.ckVisProgram.Name = "ckVisProgram"
        Me.ckVisProgram.NTSCheckValue = "S"
        Me.ckVisProgram.NTSUnCheckValue = "N"
        Me.ckVisProgram.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckVisProgram.Properties.Appearance.Options.UseBackColor = True
        Me.ckVisProgram.Properties.AutoHeight = False
        Me.ckVisProgram.Properties.Caption = "Visualizza le finestre dei programmi delle elaborazioni preliminari"
        Me.ckVisProgram.Size = New System.Drawing.Size(331, 19)
        Me.ckVisProgram.TabIndex = 8
        '
        'fmRatei
        '
        Me.fmRatei.AllowDrop = True
        Me.fmRatei.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRatei.Appearance.Options.UseBackColor = True
        Me.fmRatei.Controls.Add(Me.ckRateiDatIni)
        Me.fmRatei.Controls.Add(Me.ckRatei)
        Me.fmRatei.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRatei.Location = New System.Drawing.Point(8, 11)
        Me.fmRatei.Name = "fmRatei"
        Me.fmRatei.Size = New System.Drawing.Size(679, 43)
        Me.fmRatei.TabIndex = 5
        '
        'ckRateiDatIni
        '
        Me.ckRateiDatIni.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRateiDatIni.Location = New System.Drawing.Point(5, 23)
        Me.ckRateiDatIni.Name = "ckRateiDatIni"
        Me.ckRateiDatIni.NTSCheckValue = "S"
        Me.ckRateiDatIni.NTSUnCheckValue = "N"
        Me.ckRateiDatIni.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRateiDatIni.Properties.Appearance.Options.UseBackColor = True
        Me.ckRateiDatIni.Properties.AutoHeight = False
        Me.ckRateiDatIni.Properties.Caption = "Esegui il calcolo anche alla data di inizio elaborazione (consigliato quando data" & _
        " inizio elaborazione diversa da data inizio esercizio)"
        Me.ckRateiDatIni.Size = New System.Drawing.Size(638, 19)
        Me.ckRateiDatIni.TabIndex = 1
        '
        'ckRatei
        '
        Me.ckRatei.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRatei.Location = New System.Drawing.Point(5, 0)
        Me.ckRatei.Name = "ckRatei"
        Me.ckRatei.NTSCheckValue = "S"
        Me.ckRatei.NTSUnCheckValue = "N"
        Me.ckRatei.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRatei.Properties.Appearance.Options.UseBackColor = True
        Me.ckRatei.Properties.AutoHeight = False
        Me.ckRatei.Properties.Caption = "Calcola ratei e risconti"
        Me.ckRatei.Size = New System.Drawing.Size(138, 19)
        Me.ckRatei.TabIndex = 0
        '
        'ckStanziamenti
        '
        Me.ckStanziamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStanziamenti.Location = New System.Drawing.Point(12, 249)
        Me.ckStanziamenti.Name = "ckStanziamenti"
        Me.ckStanziamenti.NTSCheckValue = "S"
        Me.ckStanziamenti.NTSUnCheckValue = "N"
        Me.ckStanziamenti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStanziamenti.Properties.Appearance.Options.UseBackColor = True
        Me.ckStanziamenti.Properties.AutoHeight = False
        Me.ckStanziamenti.Properties.Caption = "Calcola stanziamenti"
        Me.ckStanziamenti.Size = New System.Drawing.Size(138, 19)
        Me.ckStanziamenti.TabIndex = 7
        '
        'fmAmmortamenti
        '
        Me.fmAmmortamenti.AllowDrop = True
        Me.fmAmmortamenti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAmmortamenti.Appearance.Options.UseBackColor = True
        Me.fmAmmortamenti.Controls.Add(Me.pnAmm2)
        Me.fmAmmortamenti.Controls.Add(Me.pnAmm1)
        Me.fmAmmortamenti.Controls.Add(Me.ckAmmortamenti)
        Me.fmAmmortamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAmmortamenti.Location = New System.Drawing.Point(8, 60)
        Me.fmAmmortamenti.Name = "fmAmmortamenti"
        Me.fmAmmortamenti.Size = New System.Drawing.Size(680, 127)
        Me.fmAmmortamenti.TabIndex = 6
        '
        'pnAmm2
        '
        Me.pnAmm2.AllowDrop = True
        Me.pnAmm2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmm2.Appearance.Options.UseBackColor = True
        Me.pnAmm2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmm2.Controls.Add(Me.ckAmmValRes)
        Me.pnAmm2.Controls.Add(Me.ckAmmConsProvv)
        Me.pnAmm2.Controls.Add(Me.ckAmmPlusMinus)
        Me.pnAmm2.Controls.Add(Me.ckAmmAncheVenduti)
        Me.pnAmm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmm2.Location = New System.Drawing.Point(296, 22)
        Me.pnAmm2.Name = "pnAmm2"
        Me.pnAmm2.NTSActiveTrasparency = True
        Me.pnAmm2.Size = New System.Drawing.Size(339, 100)
        Me.pnAmm2.TabIndex = 7
        Me.pnAmm2.Text = "NtsPanel1"
        '
        'ckAmmValRes
        '
        Me.ckAmmValRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAmmValRes.Location = New System.Drawing.Point(16, 78)
        Me.ckAmmValRes.Name = "ckAmmValRes"
        Me.ckAmmValRes.NTSCheckValue = "S"
        Me.ckAmmValRes.NTSUnCheckValue = "N"
        Me.ckAmmValRes.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAmmValRes.Properties.Appearance.Options.UseBackColor = True
        Me.ckAmmValRes.Properties.AutoHeight = False
        Me.ckAmmValRes.Properties.Caption = "Calcola sul valore residuo per i cespiti all'ultima quota"
        Me.ckAmmValRes.Size = New System.Drawing.Size(319, 19)
        Me.ckAmmValRes.TabIndex = 3
        '
        'ckAmmConsProvv
        '
        Me.ckAmmConsProvv.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAmmConsProvv.EditValue = True
        Me.ckAmmConsProvv.Location = New System.Drawing.Point(16, 53)
        Me.ckAmmConsProvv.Name = "ckAmmConsProvv"
        Me.ckAmmConsProvv.NTSCheckValue = "S"
        Me.ckAmmConsProvv.NTSUnCheckValue = "N"
        Me.ckAmmConsProvv.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAmmConsProvv.Properties.Appearance.Options.UseBackColor = True
        Me.ckAmmConsProvv.Properties.AutoHeight = False
        Me.ckAmmConsProvv.Properties.Caption = "Considera anche movimenti provvisori"
        Me.ckAmmConsProvv.Size = New System.Drawing.Size(319, 19)
        Me.ckAmmConsProvv.TabIndex = 2
        '
        'ckAmmPlusMinus
        '
        Me.ckAmmPlusMinus.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAmmPlusMinus.Location = New System.Drawing.Point(16, 28)
        Me.ckAmmPlusMinus.Name = "ckAmmPlusMinus"
        Me.ckAmmPlusMinus.NTSCheckValue = "S"
        Me.ckAmmPlusMinus.NTSUnCheckValue = "N"
        Me.ckAmmPlusMinus.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAmmPlusMinus.Properties.Appearance.Options.UseBackColor = True
        Me.ckAmmPlusMinus.Properties.AutoHeight = False
        Me.ckAmmPlusMinus.Properties.Caption = "Calcola plusvalense / minusvalenze"
        Me.ckAmmPlusMinus.Size = New System.Drawing.Size(319, 19)
        Me.ckAmmPlusMinus.TabIndex = 1
        '
        'ckAmmAncheVenduti
        '
        Me.ckAmmAncheVenduti.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAmmAncheVenduti.Location = New System.Drawing.Point(16, 3)
        Me.ckAmmAncheVenduti.Name = "ckAmmAncheVenduti"
        Me.ckAmmAncheVenduti.NTSCheckValue = "S"
        Me.ckAmmAncheVenduti.NTSUnCheckValue = "N"
        Me.ckAmmAncheVenduti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAmmAncheVenduti.Properties.Appearance.Options.UseBackColor = True
        Me.ckAmmAncheVenduti.Properties.AutoHeight = False
        Me.ckAmmAncheVenduti.Properties.Caption = "Calcola quote anche per i beni venduti o eliminati dal ciclo"
        Me.ckAmmAncheVenduti.Size = New System.Drawing.Size(319, 19)
        Me.ckAmmAncheVenduti.TabIndex = 0
        '
        'pnAmm1
        '
        Me.pnAmm1.AllowDrop = True
        Me.pnAmm1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmm1.Appearance.Options.UseBackColor = True
        Me.pnAmm1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmm1.Controls.Add(Me.lbTipoamm)
        Me.pnAmm1.Controls.Add(Me.edAmmPercAbb)
        Me.pnAmm1.Controls.Add(Me.lbDati)
        Me.pnAmm1.Controls.Add(Me.lbAmmPercAbb)
        Me.pnAmm1.Controls.Add(Me.optCivilistici)
        Me.pnAmm1.Controls.Add(Me.optFiscali)
        Me.pnAmm1.Controls.Add(Me.cbTipoAmm)
        Me.pnAmm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmm1.Location = New System.Drawing.Point(6, 23)
        Me.pnAmm1.Name = "pnAmm1"
        Me.pnAmm1.NTSActiveTrasparency = True
        Me.pnAmm1.Size = New System.Drawing.Size(257, 99)
        Me.pnAmm1.TabIndex = 6
        Me.pnAmm1.Text = "NtsPanel1"
        '
        'lbTipoamm
        '
        Me.lbTipoamm.AutoSize = True
        Me.lbTipoamm.BackColor = System.Drawing.Color.Transparent
        Me.lbTipoamm.Location = New System.Drawing.Point(3, 42)
        Me.lbTipoamm.Name = "lbTipoamm"
        Me.lbTipoamm.NTSDbField = ""
        Me.lbTipoamm.Size = New System.Drawing.Size(102, 13)
        Me.lbTipoamm.TabIndex = 9
        Me.lbTipoamm.Text = "Tipo ammortamento"
        Me.lbTipoamm.Tooltip = ""
        Me.lbTipoamm.UseMnemonic = False
        '
        'edAmmPercAbb
        '
        Me.edAmmPercAbb.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAmmPercAbb.EditValue = "0"
        Me.edAmmPercAbb.Location = New System.Drawing.Point(199, 76)
        Me.edAmmPercAbb.Name = "edAmmPercAbb"
        Me.edAmmPercAbb.NTSDbField = ""
        Me.edAmmPercAbb.NTSFormat = "0"
        Me.edAmmPercAbb.NTSForzaVisZoom = False
        Me.edAmmPercAbb.NTSOldValue = ""
        Me.edAmmPercAbb.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAmmPercAbb.Properties.Appearance.Options.UseBackColor = True
        Me.edAmmPercAbb.Properties.Appearance.Options.UseTextOptions = True
        Me.edAmmPercAbb.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAmmPercAbb.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAmmPercAbb.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAmmPercAbb.Properties.AutoHeight = False
        Me.edAmmPercAbb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAmmPercAbb.Properties.MaxLength = 65536
        Me.edAmmPercAbb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAmmPercAbb.Size = New System.Drawing.Size(55, 20)
        Me.edAmmPercAbb.TabIndex = 8
        '
        'lbDati
        '
        Me.lbDati.AutoSize = True
        Me.lbDati.BackColor = System.Drawing.Color.Transparent
        Me.lbDati.Location = New System.Drawing.Point(3, 5)
        Me.lbDati.Name = "lbDati"
        Me.lbDati.NTSDbField = ""
        Me.lbDati.Size = New System.Drawing.Size(76, 13)
        Me.lbDati.TabIndex = 4
        Me.lbDati.Text = "Considera dati"
        Me.lbDati.Tooltip = ""
        Me.lbDati.UseMnemonic = False
        '
        'lbAmmPercAbb
        '
        Me.lbAmmPercAbb.AutoSize = True
        Me.lbAmmPercAbb.BackColor = System.Drawing.Color.Transparent
        Me.lbAmmPercAbb.Location = New System.Drawing.Point(3, 79)
        Me.lbAmmPercAbb.Name = "lbAmmPercAbb"
        Me.lbAmmPercAbb.NTSDbField = ""
        Me.lbAmmPercAbb.Size = New System.Drawing.Size(142, 13)
        Me.lbAmmPercAbb.TabIndex = 7
        Me.lbAmmPercAbb.Text = "Percentuale di abbattimento"
        Me.lbAmmPercAbb.Tooltip = ""
        Me.lbAmmPercAbb.UseMnemonic = False
        '
        'optCivilistici
        '
        Me.optCivilistici.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCivilistici.EditValue = True
        Me.optCivilistici.Location = New System.Drawing.Point(128, 3)
        Me.optCivilistici.Name = "optCivilistici"
        Me.optCivilistici.NTSCheckValue = "S"
        Me.optCivilistici.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optCivilistici.Properties.Appearance.Options.UseBackColor = True
        Me.optCivilistici.Properties.AutoHeight = False
        Me.optCivilistici.Properties.Caption = "Civilistici"
        Me.optCivilistici.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optCivilistici.Size = New System.Drawing.Size(65, 19)
        Me.optCivilistici.TabIndex = 2
        '
        'optFiscali
        '
        Me.optFiscali.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFiscali.Location = New System.Drawing.Point(198, 3)
        Me.optFiscali.Name = "optFiscali"
        Me.optFiscali.NTSCheckValue = "S"
        Me.optFiscali.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optFiscali.Properties.Appearance.Options.UseBackColor = True
        Me.optFiscali.Properties.AutoHeight = False
        Me.optFiscali.Properties.Caption = "Fiscali"
        Me.optFiscali.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optFiscali.Size = New System.Drawing.Size(56, 19)
        Me.optFiscali.TabIndex = 3
        '
        'cbTipoAmm
        '
        Me.cbTipoAmm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTipoAmm.DataSource = Nothing
        Me.cbTipoAmm.DisplayMember = ""
        Me.cbTipoAmm.Location = New System.Drawing.Point(112, 39)
        Me.cbTipoAmm.Name = "cbTipoAmm"
        Me.cbTipoAmm.NTSDbField = ""
        Me.cbTipoAmm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbTipoAmm.Properties.Appearance.Options.UseBackColor = True
        Me.cbTipoAmm.Properties.AutoHeight = False
        Me.cbTipoAmm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTipoAmm.Properties.DropDownRows = 30
        Me.cbTipoAmm.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTipoAmm.SelectedValue = ""
        Me.cbTipoAmm.Size = New System.Drawing.Size(142, 20)
        Me.cbTipoAmm.TabIndex = 5
        Me.cbTipoAmm.ValueMember = ""
        '
        'ckAmmortamenti
        '
        Me.ckAmmortamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAmmortamenti.Location = New System.Drawing.Point(6, 0)
        Me.ckAmmortamenti.Name = "ckAmmortamenti"
        Me.ckAmmortamenti.NTSCheckValue = "S"
        Me.ckAmmortamenti.NTSUnCheckValue = "N"
        Me.ckAmmortamenti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAmmortamenti.Properties.Appearance.Options.UseBackColor = True
        Me.ckAmmortamenti.Properties.AutoHeight = False
        Me.ckAmmortamenti.Properties.Caption = "Calcola ammortamenti"
        Me.ckAmmortamenti.Size = New System.Drawing.Size(138, 19)
        Me.ckAmmortamenti.TabIndex = 1
        '
        'tabTre
        '
        Me.tabTre.AllowDrop = True
        Me.tabTre.Controls.Add(Me.pnTab3)
        Me.tabTre.Enable = True
        Me.tabTre.Name = "tabTre"
        Me.tabTre.Size = New System.Drawing.Size(693, 402)
        Me.tabTre.Text = "&3 - Varie"
        '
        'pnTab3
        '
        Me.pnTab3.AllowDrop = True
        Me.pnTab3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTab3.Appearance.Options.UseBackColor = True
        Me.pnTab3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTab3.Controls.Add(Me.fmDate)
        Me.pnTab3.Controls.Add(Me.fmMemBil)
        Me.pnTab3.Controls.Add(Me.fmAltro)
        Me.pnTab3.Controls.Add(Me.fmArrotonda)
        Me.pnTab3.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTab3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTab3.Location = New System.Drawing.Point(0, 0)
        Me.pnTab3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTab3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTab3.Name = "pnTab3"
        Me.pnTab3.NTSActiveTrasparency = True
        Me.pnTab3.Size = New System.Drawing.Size(693, 402)
        Me.pnTab3.TabIndex = 1
        Me.pnTab3.Text = "NtsPanel2"
        '
        'fmDate
        '
        Me.fmDate.AllowDrop = True
        Me.fmDate.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDate.Appearance.Options.UseBackColor = True
        Me.fmDate.Controls.Add(Me.edDataCustom)
        Me.fmDate.Controls.Add(Me.optDataCustom)
        Me.fmDate.Controls.Add(Me.optDataNo)
        Me.fmDate.Controls.Add(Me.optDataOdierna)
        Me.fmDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDate.Location = New System.Drawing.Point(429, 145)
        Me.fmDate.Name = "fmDate"
        Me.fmDate.Size = New System.Drawing.Size(258, 106)
        Me.fmDate.TabIndex = 3
        Me.fmDate.Text = "Stampa date"
        '
        'edDataCustom
        '
        Me.edDataCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDataCustom.Location = New System.Drawing.Point(147, 72)
        Me.edDataCustom.Name = "edDataCustom"
        Me.edDataCustom.NTSDbField = ""
        Me.edDataCustom.NTSForzaVisZoom = False
        Me.edDataCustom.NTSOldValue = ""
        Me.edDataCustom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDataCustom.Properties.Appearance.Options.UseBackColor = True
        Me.edDataCustom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDataCustom.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDataCustom.Properties.AutoHeight = False
        Me.edDataCustom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDataCustom.Properties.MaxLength = 65536
        Me.edDataCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDataCustom.Size = New System.Drawing.Size(101, 20)
        Me.edDataCustom.TabIndex = 3
        '
        'optDataCustom
        '
        Me.optDataCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDataCustom.Location = New System.Drawing.Point(14, 73)
        Me.optDataCustom.Name = "optDataCustom"
        Me.optDataCustom.NTSCheckValue = "S"
        Me.optDataCustom.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optDataCustom.Properties.Appearance.Options.UseBackColor = True
        Me.optDataCustom.Properties.AutoHeight = False
        Me.optDataCustom.Properties.Caption = "Data impostata"
        Me.optDataCustom.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optDataCustom.Size = New System.Drawing.Size(105, 19)
        Me.optDataCustom.TabIndex = 2
        '
        'optDataNo
        '
        Me.optDataNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDataNo.Location = New System.Drawing.Point(14, 48)
        Me.optDataNo.Name = "optDataNo"
        Me.optDataNo.NTSCheckValue = "S"
        Me.optDataNo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optDataNo.Properties.Appearance.Options.UseBackColor = True
        Me.optDataNo.Properties.AutoHeight = False
        Me.optDataNo.Properties.Caption = "Nessuna data"
        Me.optDataNo.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optDataNo.Size = New System.Drawing.Size(96, 19)
        Me.optDataNo.TabIndex = 1
        '
        'optDataOdierna
        '
        Me.optDataOdierna.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDataOdierna.EditValue = True
        Me.optDataOdierna.Location = New System.Drawing.Point(14, 23)
        Me.optDataOdierna.Name = "optDataOdierna"
        Me.optDataOdierna.NTSCheckValue = "S"
    End Sub

#End Region

End Class

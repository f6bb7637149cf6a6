Partial Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponentPart2()
        '
        'optRgTutte
        '
        Me.optRgTutte.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRgTutte.Size = New System.Drawing.Size(104, 19)
        Me.optRgTutte.TabIndex = 2
        '
        'optRgInt
        '
        Me.optRgInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRgInt.Location = New System.Drawing.Point(11, 42)
        Me.optRgInt.Name = "optRgInt"
        Me.optRgInt.NTSCheckValue = "S"
        Me.optRgInt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRgInt.Properties.Appearance.Options.UseBackColor = True
        Me.optRgInt.Properties.AutoHeight = False
        Me.optRgInt.Properties.Caption = "Integrative"
        Me.optRgInt.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRgInt.Size = New System.Drawing.Size(104, 19)
        Me.optRgInt.TabIndex = 1
        '
        'optRgNorm
        '
        Me.optRgNorm.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRgNorm.EditValue = True
        Me.optRgNorm.Location = New System.Drawing.Point(11, 24)
        Me.optRgNorm.Name = "optRgNorm"
        Me.optRgNorm.NTSCheckValue = "S"
        Me.optRgNorm.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRgNorm.Properties.Appearance.Options.UseBackColor = True
        Me.optRgNorm.Properties.AutoHeight = False
        Me.optRgNorm.Properties.Caption = "Normali"
        Me.optRgNorm.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRgNorm.Size = New System.Drawing.Size(104, 19)
        Me.optRgNorm.TabIndex = 0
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
        Me.fmRiepiloga.Location = New System.Drawing.Point(561, 2)
        Me.fmRiepiloga.Name = "fmRiepiloga"
        Me.fmRiepiloga.Size = New System.Drawing.Size(127, 121)
        Me.fmRiepiloga.TabIndex = 6
        Me.fmRiepiloga.Text = "Riepiloga clienti/fornitori"
        '
        'optRiepForn
        '
        Me.optRiepForn.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRiepForn.Location = New System.Drawing.Point(11, 80)
        Me.optRiepForn.Name = "optRiepForn"
        Me.optRiepForn.NTSCheckValue = "S"
        Me.optRiepForn.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optRiepForn.Properties.Appearance.Options.UseBackColor = True
        Me.optRiepForn.Properties.AutoHeight = False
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
        Me.optRiepCli.Properties.AutoHeight = False
        Me.optRiepCli.Properties.Caption = "Solo Clienti"
        Me.optRiepCli.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optRiepCli.Size = New System.Drawing.Size(104, 19)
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
        Me.optRiepNo.Properties.AutoHeight = False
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
        Me.optRiepSi.Properties.AutoHeight = False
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
        Me.fmPeriodo.Location = New System.Drawing.Point(7, 129)
        Me.fmPeriodo.Name = "fmPeriodo"
        Me.fmPeriodo.Size = New System.Drawing.Size(547, 97)
        Me.fmPeriodo.TabIndex = 4
        Me.fmPeriodo.Text = "Periodo da analizzare"
        '
        'NtsLabel2
        '
        Me.NtsLabel2.AutoSize = True
        Me.NtsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel2.Location = New System.Drawing.Point(429, 55)
        Me.NtsLabel2.Name = "NtsLabel2"
        Me.NtsLabel2.NTSDbField = ""
        Me.NtsLabel2.Size = New System.Drawing.Size(114, 13)
        Me.NtsLabel2.TabIndex = 7
        Me.NtsLabel2.Text = "(Vuoto -> Fine Eserc.)"
        Me.NtsLabel2.Tooltip = ""
        Me.NtsLabel2.UseMnemonic = False
        '
        'lbVuoto
        '
        Me.lbVuoto.AutoSize = True
        Me.lbVuoto.BackColor = System.Drawing.Color.Transparent
        Me.lbVuoto.Location = New System.Drawing.Point(429, 29)
        Me.lbVuoto.Name = "lbVuoto"
        Me.lbVuoto.NTSDbField = ""
        Me.lbVuoto.Size = New System.Drawing.Size(115, 13)
        Me.lbVuoto.TabIndex = 6
        Me.lbVuoto.Text = "(Vuoto -> Iniz. Eserc.)"
        Me.lbVuoto.Tooltip = ""
        Me.lbVuoto.UseMnemonic = False
        '
        'edDatFin
        '
        Me.edDatFin.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatFin.Location = New System.Drawing.Point(328, 52)
        Me.edDatFin.Name = "edDatFin"
        Me.edDatFin.NTSDbField = ""
        Me.edDatFin.NTSForzaVisZoom = False
        Me.edDatFin.NTSOldValue = ""
        Me.edDatFin.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatFin.Properties.Appearance.Options.UseBackColor = True
        Me.edDatFin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatFin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatFin.Properties.AutoHeight = False
        Me.edDatFin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDatFin.Properties.MaxLength = 65536
        Me.edDatFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatFin.Size = New System.Drawing.Size(95, 20)
        Me.edDatFin.TabIndex = 5
        '
        'edDatIni
        '
        Me.edDatIni.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatIni.Location = New System.Drawing.Point(328, 26)
        Me.edDatIni.Name = "edDatIni"
        Me.edDatIni.NTSDbField = ""
        Me.edDatIni.NTSForzaVisZoom = False
        Me.edDatIni.NTSOldValue = ""
        Me.edDatIni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatIni.Properties.Appearance.Options.UseBackColor = True
        Me.edDatIni.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatIni.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatIni.Properties.AutoHeight = False
        Me.edDatIni.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDatIni.Properties.MaxLength = 65536
        Me.edDatIni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatIni.Size = New System.Drawing.Size(95, 20)
        Me.edDatIni.TabIndex = 4
        '
        'lbRegistraz1
        '
        Me.lbRegistraz1.AutoSize = True
        Me.lbRegistraz1.BackColor = System.Drawing.Color.Transparent
        Me.lbRegistraz1.Location = New System.Drawing.Point(304, 55)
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
        Me.lbRegistrazioni.Location = New System.Drawing.Point(235, 29)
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
        Me.NtsPanel4.Size = New System.Drawing.Size(205, 72)
        Me.NtsPanel4.TabIndex = 1
        Me.NtsPanel4.Text = "NtsPanel4"
        '
        'edEsAltro
        '
        Me.edEsAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEsAltro.EditValue = "0"
        Me.edEsAltro.Location = New System.Drawing.Point(146, 49)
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
        Me.edEsAltro.Properties.AutoHeight = False
        Me.edEsAltro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEsAltro.Properties.MaxLength = 65536
        Me.edEsAltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEsAltro.Size = New System.Drawing.Size(54, 20)
        Me.edEsAltro.TabIndex = 4
        '
        'optEsAltro
        '
        Me.optEsAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEsAltro.Location = New System.Drawing.Point(64, 50)
        Me.optEsAltro.Name = "optEsAltro"
        Me.optEsAltro.NTSCheckValue = "S"
        Me.optEsAltro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsAltro.Properties.Appearance.Options.UseBackColor = True
        Me.optEsAltro.Properties.AutoHeight = False
        Me.optEsAltro.Properties.Caption = "Altro"
        Me.optEsAltro.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optEsAltro.Size = New System.Drawing.Size(53, 19)
        Me.optEsAltro.TabIndex = 3
        '
        'optEsPrec
        '
        Me.optEsPrec.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEsPrec.Location = New System.Drawing.Point(64, 28)
        Me.optEsPrec.Name = "optEsPrec"
        Me.optEsPrec.NTSCheckValue = "S"
        Me.optEsPrec.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsPrec.Properties.Appearance.Options.UseBackColor = True
        Me.optEsPrec.Properties.AutoHeight = False
        Me.optEsPrec.Properties.Caption = "Precedente"
        Me.optEsPrec.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optEsPrec.Size = New System.Drawing.Size(85, 19)
        Me.optEsPrec.TabIndex = 2
        '
        'optEsCorr
        '
        Me.optEsCorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEsCorr.EditValue = True
        Me.optEsCorr.Location = New System.Drawing.Point(64, 9)
        Me.optEsCorr.Name = "optEsCorr"
        Me.optEsCorr.NTSCheckValue = "S"
        Me.optEsCorr.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optEsCorr.Properties.Appearance.Options.UseBackColor = True
        Me.optEsCorr.Properties.AutoHeight = False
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
        Me.fmTipoStampa.Controls.Add(Me.NtsPanel2)
        Me.fmTipoStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTipoStampa.Location = New System.Drawing.Point(7, 2)
        Me.fmTipoStampa.Name = "fmTipoStampa"
        Me.fmTipoStampa.Size = New System.Drawing.Size(547, 121)
        Me.fmTipoStampa.TabIndex = 5
        Me.fmTipoStampa.Text = "Tipo di stampa"
        '
        'NtsPanel3
        '
        Me.NtsPanel3.AllowDrop = True
        Me.NtsPanel3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel3.Appearance.Options.UseBackColor = True
        Me.NtsPanel3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel3.Controls.Add(Me.cbMensilizzato)
        Me.NtsPanel3.Controls.Add(Me.ckMensilizzato)
        Me.NtsPanel3.Controls.Add(Me.ckStSezCont)
        Me.NtsPanel3.Controls.Add(Me.cbStSezCont)
        Me.NtsPanel3.Controls.Add(Me.cbStCliFor)
        Me.NtsPanel3.Controls.Add(Me.cbStBilancio)
        Me.NtsPanel3.Controls.Add(Me.ckStCliFor)
        Me.NtsPanel3.Controls.Add(Me.ckStBilancio)
        Me.NtsPanel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NtsPanel3.Location = New System.Drawing.Point(2, 20)
        Me.NtsPanel3.Name = "NtsPanel3"
        Me.NtsPanel3.NTSActiveTrasparency = True
        Me.NtsPanel3.Size = New System.Drawing.Size(326, 99)
        Me.NtsPanel3.TabIndex = 13
        Me.NtsPanel3.Text = "NtsPanel3"
        '
        'cbMensilizzato
        '
        Me.cbMensilizzato.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMensilizzato.DataSource = Nothing
        Me.cbMensilizzato.DisplayMember = ""
        Me.cbMensilizzato.Enabled = False
        Me.cbMensilizzato.Location = New System.Drawing.Point(153, 70)
        Me.cbMensilizzato.Name = "cbMensilizzato"
        Me.cbMensilizzato.NTSDbField = ""
        Me.cbMensilizzato.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbMensilizzato.Properties.Appearance.Options.UseBackColor = True
        Me.cbMensilizzato.Properties.AutoHeight = False
        Me.cbMensilizzato.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMensilizzato.Properties.DropDownRows = 30
        Me.cbMensilizzato.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMensilizzato.SelectedValue = ""
        Me.cbMensilizzato.Size = New System.Drawing.Size(170, 20)
        Me.cbMensilizzato.TabIndex = 13
        Me.cbMensilizzato.ValueMember = ""
        '
        'ckMensilizzato
        '
        Me.ckMensilizzato.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckMensilizzato.Location = New System.Drawing.Point(3, 70)
        Me.ckMensilizzato.Name = "ckMensilizzato"
        Me.ckMensilizzato.NTSCheckValue = "S"
        Me.ckMensilizzato.NTSUnCheckValue = "N"
        Me.ckMensilizzato.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckMensilizzato.Properties.Appearance.Options.UseBackColor = True
        Me.ckMensilizzato.Properties.AutoHeight = False
        Me.ckMensilizzato.Properties.Caption = "Mensilizzato (12 mesi)"
        Me.ckMensilizzato.Size = New System.Drawing.Size(132, 19)
        Me.ckMensilizzato.TabIndex = 12
        '
        'ckStSezCont
        '
        Me.ckStSezCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStSezCont.Location = New System.Drawing.Point(3, 4)
        Me.ckStSezCont.Name = "ckStSezCont"
        Me.ckStSezCont.NTSCheckValue = "S"
        Me.ckStSezCont.NTSUnCheckValue = "N"
        Me.ckStSezCont.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStSezCont.Properties.Appearance.Options.UseBackColor = True
        Me.ckStSezCont.Properties.AutoHeight = False
        Me.ckStSezCont.Properties.Caption = "Sezioni contrapposte"
        Me.ckStSezCont.Size = New System.Drawing.Size(129, 19)
        Me.ckStSezCont.TabIndex = 9
        '
        'cbStSezCont
        '
        Me.cbStSezCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbStSezCont.DataSource = Nothing
        Me.cbStSezCont.DisplayMember = ""
        Me.cbStSezCont.Location = New System.Drawing.Point(153, 3)
        Me.cbStSezCont.Name = "cbStSezCont"
        Me.cbStSezCont.NTSDbField = ""
        Me.cbStSezCont.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStSezCont.Properties.Appearance.Options.UseBackColor = True
        Me.cbStSezCont.Properties.AutoHeight = False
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
        Me.cbStCliFor.Location = New System.Drawing.Point(153, 47)
        Me.cbStCliFor.MinimumSize = New System.Drawing.Size(170, 21)
        Me.cbStCliFor.Name = "cbStCliFor"
        Me.cbStCliFor.NTSDbField = ""
        Me.cbStCliFor.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStCliFor.Properties.Appearance.Options.UseBackColor = True
        Me.cbStCliFor.Properties.AutoHeight = False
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
        Me.cbStBilancio.Location = New System.Drawing.Point(153, 25)
        Me.cbStBilancio.Name = "cbStBilancio"
        Me.cbStBilancio.NTSDbField = ""
        Me.cbStBilancio.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStBilancio.Properties.Appearance.Options.UseBackColor = True
        Me.cbStBilancio.Properties.AutoHeight = False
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
        Me.ckStCliFor.Location = New System.Drawing.Point(3, 48)
        Me.ckStCliFor.Name = "ckStCliFor"
        Me.ckStCliFor.NTSCheckValue = "S"
        Me.ckStCliFor.NTSUnCheckValue = "N"
        Me.ckStCliFor.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStCliFor.Properties.Appearance.Options.UseBackColor = True
        Me.ckStCliFor.Properties.AutoHeight = False
        Me.ckStCliFor.Properties.Caption = "Dettaglio clienti/fornitori"
        Me.ckStCliFor.Size = New System.Drawing.Size(143, 19)
        Me.ckStCliFor.TabIndex = 11
        '
        'ckStBilancio
        '
        Me.ckStBilancio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStBilancio.Location = New System.Drawing.Point(3, 26)
        Me.ckStBilancio.Name = "ckStBilancio"
        Me.ckStBilancio.NTSCheckValue = "S"
        Me.ckStBilancio.NTSUnCheckValue = "N"
        Me.ckStBilancio.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStBilancio.Properties.Appearance.Options.UseBackColor = True
        Me.ckStBilancio.Properties.AutoHeight = False
        Me.ckStBilancio.Properties.Caption = "Bilancio"
        Me.ckStBilancio.Size = New System.Drawing.Size(67, 19)
        Me.ckStBilancio.TabIndex = 10
        '
        'NtsPanel2
        '
        Me.NtsPanel2.AllowDrop = True
        Me.NtsPanel2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel2.Appearance.Options.UseBackColor = True
        Me.NtsPanel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel2.Controls.Add(Me.ckSaldoMensile)
        Me.NtsPanel2.Controls.Add(Me.ckStSemplif)
        Me.NtsPanel2.Controls.Add(Me.ckStRaccordo)
        Me.NtsPanel2.Controls.Add(Me.ckStIrap1)
        Me.NtsPanel2.Controls.Add(Me.ckStIrap2)
        Me.NtsPanel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.NtsPanel2.Location = New System.Drawing.Point(328, 20)
        Me.NtsPanel2.Name = "NtsPanel2"
        Me.NtsPanel2.NTSActiveTrasparency = True
        Me.NtsPanel2.Size = New System.Drawing.Size(217, 99)
        Me.NtsPanel2.TabIndex = 12
        Me.NtsPanel2.Text = "NtsPanel2"
        '
        'ckSaldoMensile
        '
        Me.ckSaldoMensile.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSaldoMensile.Enabled = False
        Me.ckSaldoMensile.Location = New System.Drawing.Point(3, 76)
        Me.ckSaldoMensile.Name = "ckSaldoMensile"
        Me.ckSaldoMensile.NTSCheckValue = "S"
        Me.ckSaldoMensile.NTSUnCheckValue = "N"
        Me.ckSaldoMensile.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSaldoMensile.Properties.Appearance.Options.UseBackColor = True
        Me.ckSaldoMensile.Properties.AutoHeight = False
        Me.ckSaldoMensile.Properties.Caption = "Saldo mensile per i conti economici"
        Me.ckSaldoMensile.Size = New System.Drawing.Size(196, 19)
        Me.ckSaldoMensile.TabIndex = 10
        '
        'ckStSemplif
        '
        Me.ckStSemplif.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStSemplif.Location = New System.Drawing.Point(3, 1)
        Me.ckStSemplif.Name = "ckStSemplif"
        Me.ckStSemplif.NTSCheckValue = "S"
        Me.ckStSemplif.NTSUnCheckValue = "N"
        Me.ckStSemplif.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStSemplif.Properties.Appearance.Options.UseBackColor = True
        Me.ckStSemplif.Properties.AutoHeight = False
        Me.ckStSemplif.Properties.Caption = "Prospetto fiscale semplificate (IIRR)"
        Me.ckStSemplif.Size = New System.Drawing.Size(204, 19)
        Me.ckStSemplif.TabIndex = 7
        '
        'ckStRaccordo
        '
        Me.ckStRaccordo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStRaccordo.Location = New System.Drawing.Point(3, 19)
        Me.ckStRaccordo.Name = "ckStRaccordo"
        Me.ckStRaccordo.NTSCheckValue = "S"
        Me.ckStRaccordo.NTSUnCheckValue = "N"
        Me.ckStRaccordo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStRaccordo.Properties.Appearance.Options.UseBackColor = True
        Me.ckStRaccordo.Properties.AutoHeight = False
        Me.ckStRaccordo.Properties.Caption = "Raccordo civilistico/fiscale (IIRR)"
        Me.ckStRaccordo.Size = New System.Drawing.Size(185, 19)
        Me.ckStRaccordo.TabIndex = 6
        '
        'ckStIrap1
        '
        Me.ckStIrap1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStIrap1.Location = New System.Drawing.Point(3, 38)
        Me.ckStIrap1.Name = "ckStIrap1"
        Me.ckStIrap1.NTSCheckValue = "S"
        Me.ckStIrap1.NTSUnCheckValue = "N"
        Me.ckStIrap1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStIrap1.Properties.Appearance.Options.UseBackColor = True
        Me.ckStIrap1.Properties.AutoHeight = False
        Me.ckStIrap1.Properties.Caption = "Prospetto sintetico IRAP"
        Me.ckStIrap1.Size = New System.Drawing.Size(139, 19)
        Me.ckStIrap1.TabIndex = 8
        '
        'ckStIrap2
        '
        Me.ckStIrap2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStIrap2.Location = New System.Drawing.Point(3, 58)
        Me.ckStIrap2.Name = "ckStIrap2"
        Me.ckStIrap2.NTSCheckValue = "S"
        Me.ckStIrap2.NTSUnCheckValue = "N"
        Me.ckStIrap2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStIrap2.Properties.Appearance.Options.UseBackColor = True
        Me.ckStIrap2.Properties.AutoHeight = False
        Me.ckStIrap2.Properties.Caption = "Prospetto analitico IRAP"
        Me.ckStIrap2.Size = New System.Drawing.Size(139, 19)
        Me.ckStIrap2.TabIndex = 9
        '
        'fmDitte
        '
        Me.fmDitte.AllowDrop = True
        Me.fmDitte.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDitte.Appearance.Options.UseBackColor = True
        Me.fmDitte.Controls.Add(Me.ckConsolidato)
        Me.fmDitte.Controls.Add(Me.cmdSeleziona)
        Me.fmDitte.Controls.Add(Me.optSelDitta)
        Me.fmDitte.Controls.Add(Me.optDittaCorrente)
        Me.fmDitte.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDitte.Location = New System.Drawing.Point(483, 232)
        Me.fmDitte.Name = "fmDitte"
        Me.fmDitte.Size = New System.Drawing.Size(207, 148)
        Me.fmDitte.TabIndex = 3
        Me.fmDitte.Text = "Ditte da elaborare"
        '
        'ckConsolidato
        '
        Me.ckConsolidato.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConsolidato.Location = New System.Drawing.Point(8, 82)
        Me.ckConsolidato.Name = "ckConsolidato"
        Me.ckConsolidato.NTSCheckValue = "S"
        Me.ckConsolidato.NTSUnCheckValue = "N"
        Me.ckConsolidato.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConsolidato.Properties.Appearance.Options.UseBackColor = True
        Me.ckConsolidato.Properties.AutoHeight = False
        Me.ckConsolidato.Properties.Caption = "Bilancio consolidato del gruppo"
        Me.ckConsolidato.Size = New System.Drawing.Size(183, 19)
        Me.ckConsolidato.TabIndex = 13
        '
        'cmdSeleziona
        '
        Me.cmdSeleziona.ImageText = ""
        Me.cmdSeleziona.Location = New System.Drawing.Point(125, 50)
        Me.cmdSeleziona.Name = "cmdSeleziona"
        Me.cmdSeleziona.NTSContextMenu = Nothing
        Me.cmdSeleziona.Size = New System.Drawing.Size(77, 18)
        Me.cmdSeleziona.TabIndex = 4
        Me.cmdSeleziona.Text = "Seleziona"
        '
        'optSelDitta
        '
        Me.optSelDitta.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSelDitta.Location = New System.Drawing.Point(8, 49)
        Me.optSelDitta.Name = "optSelDitta"
        Me.optSelDitta.NTSCheckValue = "S"
        Me.optSelDitta.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optSelDitta.Properties.Appearance.Options.UseBackColor = True
        Me.optSelDitta.Properties.AutoHeight = False
        Me.optSelDitta.Properties.Caption = "Selezione multipla"
        Me.optSelDitta.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optSelDitta.Size = New System.Drawing.Size(111, 19)
        Me.optSelDitta.TabIndex = 3
        '
        'optDittaCorrente
        '
        Me.optDittaCorrente.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDittaCorrente.EditValue = True
        Me.optDittaCorrente.Location = New System.Drawing.Point(8, 24)
        Me.optDittaCorrente.Name = "optDittaCorrente"
        Me.optDittaCorrente.NTSCheckValue = "S"
        Me.optDittaCorrente.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optDittaCorrente.Properties.Appearance.Options.UseBackColor = True
        Me.optDittaCorrente.Properties.AutoHeight = False
        Me.optDittaCorrente.Properties.Caption = "Corrente"
        Me.optDittaCorrente.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optDittaCorrente.Size = New System.Drawing.Size(71, 19)
        Me.optDittaCorrente.TabIndex = 2
        '
        'tabDue
        '
        Me.tabDue.AllowDrop = True
        Me.tabDue.Controls.Add(Me.pnTab2)
        Me.tabDue.Enable = True
        Me.tabDue.Name = "tabDue"
        Me.tabDue.Size = New System.Drawing.Size(693, 402)
        Me.tabDue.Text = "&2 -Elaborazioni preliminari"
        '
        'pnTab2
        '
        Me.pnTab2.AllowDrop = True
        Me.pnTab2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTab2.Appearance.Options.UseBackColor = True
        Me.pnTab2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTab2.Controls.Add(Me.lbOperazioniPrel)
        Me.pnTab2.Controls.Add(Me.grPrel)
        Me.pnTab2.Controls.Add(Me.ckStpMovInt)
        Me.pnTab2.Controls.Add(Me.fmRiaperturaRB)
        Me.pnTab2.Controls.Add(Me.ckVisProgram)
        Me.pnTab2.Controls.Add(Me.fmRatei)
        Me.pnTab2.Controls.Add(Me.ckStanziamenti)
        Me.pnTab2.Controls.Add(Me.fmAmmortamenti)
        Me.pnTab2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTab2.Location = New System.Drawing.Point(0, 0)
        Me.pnTab2.Name = "pnTab2"
        Me.pnTab2.NTSActiveTrasparency = True
        Me.pnTab2.Size = New System.Drawing.Size(693, 402)
        Me.pnTab2.TabIndex = 5
        Me.pnTab2.Text = "NtsPanel2"

    End Sub


End Class

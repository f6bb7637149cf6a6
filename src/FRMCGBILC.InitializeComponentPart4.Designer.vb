Partial Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL

    Private Sub InitializeComponentPart4()

        Me.optDataOdierna.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optDataOdierna.Properties.Appearance.Options.UseBackColor = True
        Me.optDataOdierna.Properties.AutoHeight = False
        Me.optDataOdierna.Properties.Caption = "Data odierna"
        Me.optDataOdierna.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optDataOdierna.Size = New System.Drawing.Size(96, 19)
        Me.optDataOdierna.TabIndex = 0
        '
        'fmMemBil
        '
        Me.fmMemBil.AllowDrop = True
        Me.fmMemBil.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmMemBil.Appearance.Options.UseBackColor = True
        Me.fmMemBil.Controls.Add(Me.edDesBil)
        Me.fmMemBil.Controls.Add(Me.edCodBil)
        Me.fmMemBil.Controls.Add(Me.NtsLabel8)
        Me.fmMemBil.Controls.Add(Me.ckMemBil)
        Me.fmMemBil.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmMemBil.Location = New System.Drawing.Point(9, 327)
        Me.fmMemBil.Name = "fmMemBil"
        Me.fmMemBil.Size = New System.Drawing.Size(678, 59)
        Me.fmMemBil.TabIndex = 2
        '
        'edDesBil
        '
        Me.edDesBil.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDesBil.Location = New System.Drawing.Point(159, 29)
        Me.edDesBil.Name = "edDesBil"
        Me.edDesBil.NTSDbField = ""
        Me.edDesBil.NTSForzaVisZoom = False
        Me.edDesBil.NTSOldValue = ""
        Me.edDesBil.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDesBil.Properties.Appearance.Options.UseBackColor = True
        Me.edDesBil.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDesBil.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDesBil.Properties.AutoHeight = False
        Me.edDesBil.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDesBil.Properties.MaxLength = 65536
        Me.edDesBil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDesBil.Size = New System.Drawing.Size(509, 20)
        Me.edDesBil.TabIndex = 7
        '
        'edCodBil
        '
        Me.edCodBil.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCodBil.EditValue = "0"
        Me.edCodBil.Location = New System.Drawing.Point(89, 29)
        Me.edCodBil.Name = "edCodBil"
        Me.edCodBil.NTSDbField = ""
        Me.edCodBil.NTSFormat = "0"
        Me.edCodBil.NTSForzaVisZoom = False
        Me.edCodBil.NTSOldValue = ""
        Me.edCodBil.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCodBil.Properties.Appearance.Options.UseBackColor = True
        Me.edCodBil.Properties.Appearance.Options.UseTextOptions = True
        Me.edCodBil.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCodBil.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCodBil.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCodBil.Properties.AutoHeight = False
        Me.edCodBil.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCodBil.Properties.MaxLength = 65536
        Me.edCodBil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCodBil.Size = New System.Drawing.Size(64, 20)
        Me.edCodBil.TabIndex = 6
        '
        'NtsLabel8
        '
        Me.NtsLabel8.AutoSize = True
        Me.NtsLabel8.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel8.Location = New System.Drawing.Point(6, 32)
        Me.NtsLabel8.Name = "NtsLabel8"
        Me.NtsLabel8.NTSDbField = ""
        Me.NtsLabel8.Size = New System.Drawing.Size(77, 13)
        Me.NtsLabel8.TabIndex = 5
        Me.NtsLabel8.Text = "Codice bilancio"
        Me.NtsLabel8.Tooltip = ""
        Me.NtsLabel8.UseMnemonic = False
        '
        'ckMemBil
        '
        Me.ckMemBil.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckMemBil.Location = New System.Drawing.Point(5, 0)
        Me.ckMemBil.Name = "ckMemBil"
        Me.ckMemBil.NTSCheckValue = "S"
        Me.ckMemBil.NTSUnCheckValue = "N"
        Me.ckMemBil.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckMemBil.Properties.Appearance.Options.UseBackColor = True
        Me.ckMemBil.Properties.AutoHeight = False
        Me.ckMemBil.Properties.Caption = "Memorizza dati bilancio per successiva modifica"
        Me.ckMemBil.Size = New System.Drawing.Size(251, 19)
        Me.ckMemBil.TabIndex = 1
        '
        'fmAltro
        '
        Me.fmAltro.AllowDrop = True
        Me.fmAltro.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAltro.Appearance.Options.UseBackColor = True
        Me.fmAltro.Controls.Add(Me.ckUsaPrincomp)
        Me.fmAltro.Controls.Add(Me.ckSaldiZeroAnno)
        Me.fmAltro.Controls.Add(Me.edDtChiu)
        Me.fmAltro.Controls.Add(Me.ckChiusura)
        Me.fmAltro.Controls.Add(Me.ckNoChius)
        Me.fmAltro.Controls.Add(Me.ckConsPdc)
        Me.fmAltro.Controls.Add(Me.ckSaldiZero)
        Me.fmAltro.Controls.Add(Me.ckConsPeriodoPrec)
        Me.fmAltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAltro.Location = New System.Drawing.Point(10, 145)
        Me.fmAltro.Name = "fmAltro"
        Me.fmAltro.Size = New System.Drawing.Size(413, 162)
        Me.fmAltro.TabIndex = 1
        Me.fmAltro.Text = "Altre opzioni"
        '
        'ckUsaPrincomp
        '
        Me.ckUsaPrincomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckUsaPrincomp.Location = New System.Drawing.Point(4, 138)
        Me.ckUsaPrincomp.Name = "ckUsaPrincomp"
        Me.ckUsaPrincomp.NTSCheckValue = "S"
        Me.ckUsaPrincomp.NTSUnCheckValue = "N"
        Me.ckUsaPrincomp.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckUsaPrincomp.Properties.Appearance.Options.UseBackColor = True
        Me.ckUsaPrincomp.Properties.AutoHeight = False
        Me.ckUsaPrincomp.Properties.Caption = "Utilizza costi/ricavi già ripartiti per mese  (calcola solo conti economici)"
        Me.ckUsaPrincomp.Size = New System.Drawing.Size(361, 19)
        Me.ckUsaPrincomp.TabIndex = 9
        '
        'ckSaldiZeroAnno
        '
        Me.ckSaldiZeroAnno.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSaldiZeroAnno.EditValue = True
        Me.ckSaldiZeroAnno.Enabled = False
        Me.ckSaldiZeroAnno.Location = New System.Drawing.Point(229, 48)
        Me.ckSaldiZeroAnno.Name = "ckSaldiZeroAnno"
        Me.ckSaldiZeroAnno.NTSCheckValue = "S"
        Me.ckSaldiZeroAnno.NTSUnCheckValue = "N"
        Me.ckSaldiZeroAnno.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSaldiZeroAnno.Properties.Appearance.Options.UseBackColor = True
        Me.ckSaldiZeroAnno.Properties.AutoHeight = False
        Me.ckSaldiZeroAnno.Properties.Caption = "Solo conti movimentati nell'anno"
        Me.ckSaldiZeroAnno.Size = New System.Drawing.Size(179, 19)
        Me.ckSaldiZeroAnno.TabIndex = 8
        '
        'edDtChiu
        '
        Me.edDtChiu.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDtChiu.Location = New System.Drawing.Point(229, 112)
        Me.edDtChiu.Name = "edDtChiu"
        Me.edDtChiu.NTSDbField = ""
        Me.edDtChiu.NTSForzaVisZoom = False
        Me.edDtChiu.NTSOldValue = ""
        Me.edDtChiu.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDtChiu.Properties.Appearance.Options.UseBackColor = True
        Me.edDtChiu.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDtChiu.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDtChiu.Properties.AutoHeight = False
        Me.edDtChiu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDtChiu.Properties.MaxLength = 65536
        Me.edDtChiu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDtChiu.Size = New System.Drawing.Size(84, 20)
        Me.edDtChiu.TabIndex = 7
        '
        'ckChiusura
        '
        Me.ckChiusura.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckChiusura.Location = New System.Drawing.Point(130, 113)
        Me.ckChiusura.Name = "ckChiusura"
        Me.ckChiusura.NTSCheckValue = "S"
        Me.ckChiusura.NTSUnCheckValue = "N"
        Me.ckChiusura.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckChiusura.Properties.Appearance.Options.UseBackColor = True
        Me.ckChiusura.Properties.AutoHeight = False
        Me.ckChiusura.Properties.Caption = "Data chiusura"
        Me.ckChiusura.Size = New System.Drawing.Size(93, 19)
        Me.ckChiusura.TabIndex = 6
        '
        'ckNoChius
        '
        Me.ckNoChius.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoChius.Location = New System.Drawing.Point(4, 97)
        Me.ckNoChius.Name = "ckNoChius"
        Me.ckNoChius.NTSCheckValue = "S"
        Me.ckNoChius.NTSUnCheckValue = "N"
        Me.ckNoChius.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckNoChius.Properties.Appearance.Options.UseBackColor = True
        Me.ckNoChius.Properties.AutoHeight = False
        Me.ckNoChius.Properties.Caption = "Non considerare le registrazioni di chiusura"
        Me.ckNoChius.Size = New System.Drawing.Size(235, 19)
        Me.ckNoChius.TabIndex = 5
        '
        'ckConsPdc
        '
        Me.ckConsPdc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConsPdc.Location = New System.Drawing.Point(4, 72)
        Me.ckConsPdc.Name = "ckConsPdc"
        Me.ckConsPdc.NTSCheckValue = "S"
        Me.ckConsPdc.NTSUnCheckValue = "N"
        Me.ckConsPdc.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConsPdc.Properties.Appearance.Options.UseBackColor = True
        Me.ckConsPdc.Properties.AutoHeight = False
        Me.ckConsPdc.Properties.Caption = "Considera parametri Piano dei conti"
        Me.ckConsPdc.Size = New System.Drawing.Size(200, 19)
        Me.ckConsPdc.TabIndex = 4
        '
        'ckSaldiZero
        '
        Me.ckSaldiZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSaldiZero.Location = New System.Drawing.Point(4, 48)
        Me.ckSaldiZero.Name = "ckSaldiZero"
        Me.ckSaldiZero.NTSCheckValue = "S"
        Me.ckSaldiZero.NTSUnCheckValue = "N"
        Me.ckSaldiZero.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSaldiZero.Properties.Appearance.Options.UseBackColor = True
        Me.ckSaldiZero.Properties.AutoHeight = False
        Me.ckSaldiZero.Properties.Caption = "Stampa conti con saldo pari a zero"
        Me.ckSaldiZero.Size = New System.Drawing.Size(198, 19)
        Me.ckSaldiZero.TabIndex = 3
        '
        'ckConsPeriodoPrec
        '
        Me.ckConsPeriodoPrec.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckConsPeriodoPrec.Location = New System.Drawing.Point(4, 23)
        Me.ckConsPeriodoPrec.Name = "ckConsPeriodoPrec"
        Me.ckConsPeriodoPrec.NTSCheckValue = "S"
        Me.ckConsPeriodoPrec.NTSUnCheckValue = "N"
        Me.ckConsPeriodoPrec.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckConsPeriodoPrec.Properties.Appearance.Options.UseBackColor = True
        Me.ckConsPeriodoPrec.Properties.AutoHeight = False
        Me.ckConsPeriodoPrec.Properties.Caption = "Considera anche periodo precedente (per ditte in doppio eserc.)"
        Me.ckConsPeriodoPrec.Size = New System.Drawing.Size(342, 19)
        Me.ckConsPeriodoPrec.TabIndex = 2
        '
        'fmArrotonda
        '
        Me.fmArrotonda.AllowDrop = True
        Me.fmArrotonda.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmArrotonda.Appearance.Options.UseBackColor = True
        Me.fmArrotonda.Controls.Add(Me.lbContrCr)
        Me.fmArrotonda.Controls.Add(Me.lbContrCo)
        Me.fmArrotonda.Controls.Add(Me.lbContrCe)
        Me.fmArrotonda.Controls.Add(Me.lbContrSp)
        Me.fmArrotonda.Controls.Add(Me.edContrCr)
        Me.fmArrotonda.Controls.Add(Me.edContrCo)
        Me.fmArrotonda.Controls.Add(Me.edContrCe)
        Me.fmArrotonda.Controls.Add(Me.edContrSp)
        Me.fmArrotonda.Controls.Add(Me.NtsLabel7)
        Me.fmArrotonda.Controls.Add(Me.NtsLabel6)
        Me.fmArrotonda.Controls.Add(Me.NtsLabel5)
        Me.fmArrotonda.Controls.Add(Me.NtsLabel4)
        Me.fmArrotonda.Controls.Add(Me.ckArrotonda)
        Me.fmArrotonda.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmArrotonda.Location = New System.Drawing.Point(9, 12)
        Me.fmArrotonda.Name = "fmArrotonda"
        Me.fmArrotonda.Size = New System.Drawing.Size(678, 117)
        Me.fmArrotonda.TabIndex = 0
        '
        'lbContrCr
        '
        Me.lbContrCr.BackColor = System.Drawing.Color.Transparent
        Me.lbContrCr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbContrCr.Location = New System.Drawing.Point(320, 91)
        Me.lbContrCr.Name = "lbContrCr"
        Me.lbContrCr.NTSDbField = ""
        Me.lbContrCr.Size = New System.Drawing.Size(352, 20)
        Me.lbContrCr.TabIndex = 14
        Me.lbContrCr.Tooltip = ""
        Me.lbContrCr.UseMnemonic = False
        '
        'lbContrCo
        '
        Me.lbContrCo.BackColor = System.Drawing.Color.Transparent
        Me.lbContrCo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbContrCo.Location = New System.Drawing.Point(320, 68)
        Me.lbContrCo.Name = "lbContrCo"
        Me.lbContrCo.NTSDbField = ""
        Me.lbContrCo.Size = New System.Drawing.Size(352, 20)
        Me.lbContrCo.TabIndex = 13
        Me.lbContrCo.Tooltip = ""
        Me.lbContrCo.UseMnemonic = False
        '
        'lbContrCe
        '
        Me.lbContrCe.BackColor = System.Drawing.Color.Transparent
        Me.lbContrCe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbContrCe.Location = New System.Drawing.Point(321, 45)
        Me.lbContrCe.Name = "lbContrCe"
        Me.lbContrCe.NTSDbField = ""
        Me.lbContrCe.Size = New System.Drawing.Size(352, 20)
        Me.lbContrCe.TabIndex = 12
        Me.lbContrCe.Tooltip = ""
        Me.lbContrCe.UseMnemonic = False
        '
        'lbContrSp
        '
        Me.lbContrSp.BackColor = System.Drawing.Color.Transparent
        Me.lbContrSp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbContrSp.Location = New System.Drawing.Point(321, 22)
        Me.lbContrSp.Name = "lbContrSp"
        Me.lbContrSp.NTSDbField = ""
        Me.lbContrSp.Size = New System.Drawing.Size(352, 20)
        Me.lbContrSp.TabIndex = 11
        Me.lbContrSp.Tooltip = ""
        Me.lbContrSp.UseMnemonic = False
        '
        'edContrCr
        '
        Me.edContrCr.Cursor = System.Windows.Forms.Cursors.Default
        Me.edContrCr.EditValue = "0"
        Me.edContrCr.Location = New System.Drawing.Point(230, 91)
        Me.edContrCr.Name = "edContrCr"
        Me.edContrCr.NTSDbField = ""
        Me.edContrCr.NTSFormat = "0"
        Me.edContrCr.NTSForzaVisZoom = False
        Me.edContrCr.NTSOldValue = ""
        Me.edContrCr.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edContrCr.Properties.Appearance.Options.UseBackColor = True
        Me.edContrCr.Properties.Appearance.Options.UseTextOptions = True
        Me.edContrCr.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edContrCr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edContrCr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edContrCr.Properties.AutoHeight = False
        Me.edContrCr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edContrCr.Properties.MaxLength = 65536
        Me.edContrCr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edContrCr.Size = New System.Drawing.Size(84, 20)
        Me.edContrCr.TabIndex = 8
        '
        'edContrCo
        '
        Me.edContrCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.edContrCo.EditValue = "0"
        Me.edContrCo.Location = New System.Drawing.Point(230, 68)
        Me.edContrCo.Name = "edContrCo"
        Me.edContrCo.NTSDbField = ""
        Me.edContrCo.NTSFormat = "0"
        Me.edContrCo.NTSForzaVisZoom = False
        Me.edContrCo.NTSOldValue = ""
        Me.edContrCo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edContrCo.Properties.Appearance.Options.UseBackColor = True
        Me.edContrCo.Properties.Appearance.Options.UseTextOptions = True
        Me.edContrCo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edContrCo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edContrCo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edContrCo.Properties.AutoHeight = False
        Me.edContrCo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edContrCo.Properties.MaxLength = 65536
        Me.edContrCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edContrCo.Size = New System.Drawing.Size(84, 20)
        Me.edContrCo.TabIndex = 7
        '
        'edContrCe
        '
        Me.edContrCe.Cursor = System.Windows.Forms.Cursors.Default
        Me.edContrCe.EditValue = "0"
        Me.edContrCe.Location = New System.Drawing.Point(230, 45)
        Me.edContrCe.Name = "edContrCe"
        Me.edContrCe.NTSDbField = ""
        Me.edContrCe.NTSFormat = "0"
        Me.edContrCe.NTSForzaVisZoom = False
        Me.edContrCe.NTSOldValue = ""
        Me.edContrCe.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edContrCe.Properties.Appearance.Options.UseBackColor = True
        Me.edContrCe.Properties.Appearance.Options.UseTextOptions = True
        Me.edContrCe.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edContrCe.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edContrCe.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edContrCe.Properties.AutoHeight = False
        Me.edContrCe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edContrCe.Properties.MaxLength = 65536
        Me.edContrCe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edContrCe.Size = New System.Drawing.Size(84, 20)
        Me.edContrCe.TabIndex = 6
        '
        'edContrSp
        '
        Me.edContrSp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edContrSp.EditValue = "0"
        Me.edContrSp.Location = New System.Drawing.Point(230, 22)
        Me.edContrSp.Name = "edContrSp"
        Me.edContrSp.NTSDbField = ""
        Me.edContrSp.NTSFormat = "0"
        Me.edContrSp.NTSForzaVisZoom = False
        Me.edContrSp.NTSOldValue = ""
        Me.edContrSp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edContrSp.Properties.Appearance.Options.UseBackColor = True
        Me.edContrSp.Properties.Appearance.Options.UseTextOptions = True
        Me.edContrSp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edContrSp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edContrSp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edContrSp.Properties.AutoHeight = False
        Me.edContrSp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edContrSp.Properties.MaxLength = 65536
        Me.edContrSp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edContrSp.Size = New System.Drawing.Size(84, 20)
        Me.edContrSp.TabIndex = 5
        '
        'NtsLabel7
        '
        Me.NtsLabel7.AutoSize = True
        Me.NtsLabel7.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel7.Location = New System.Drawing.Point(128, 94)
        Me.NtsLabel7.Name = "NtsLabel7"
        Me.NtsLabel7.NTSDbField = ""
        Me.NtsLabel7.Size = New System.Drawing.Size(92, 13)
        Me.NtsLabel7.TabIndex = 4
        Me.NtsLabel7.Text = "Conti Riepilogativi"
        Me.NtsLabel7.Tooltip = ""
        Me.NtsLabel7.UseMnemonic = False
        '
        'NtsLabel6
        '
        Me.NtsLabel6.AutoSize = True
        Me.NtsLabel6.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel6.Location = New System.Drawing.Point(128, 71)
        Me.NtsLabel6.Name = "NtsLabel6"
        Me.NtsLabel6.NTSDbField = ""
        Me.NtsLabel6.Size = New System.Drawing.Size(75, 13)
        Me.NtsLabel6.TabIndex = 3
        Me.NtsLabel6.Text = "Conti d'Ordine"
        Me.NtsLabel6.Tooltip = ""
        Me.NtsLabel6.UseMnemonic = False
        '
        'NtsLabel5
        '
        Me.NtsLabel5.AutoSize = True
        Me.NtsLabel5.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel5.Location = New System.Drawing.Point(128, 48)
        Me.NtsLabel5.Name = "NtsLabel5"
        Me.NtsLabel5.NTSDbField = ""
        Me.NtsLabel5.Size = New System.Drawing.Size(89, 13)
        Me.NtsLabel5.TabIndex = 2
        Me.NtsLabel5.Text = "Conto Economico"
        Me.NtsLabel5.Tooltip = ""
        Me.NtsLabel5.UseMnemonic = False
        '
        'NtsLabel4
        '
        Me.NtsLabel4.AutoSize = True
        Me.NtsLabel4.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel4.Location = New System.Drawing.Point(6, 25)
        Me.NtsLabel4.Name = "NtsLabel4"
        Me.NtsLabel4.NTSDbField = ""
        Me.NtsLabel4.Size = New System.Drawing.Size(214, 13)
        Me.NtsLabel4.TabIndex = 1
        Me.NtsLabel4.Text = "Contropartita differenze Stato Patrimoniale"
        Me.NtsLabel4.Tooltip = ""
        Me.NtsLabel4.UseMnemonic = False
        '
        'ckArrotonda
        '
        Me.ckArrotonda.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckArrotonda.Location = New System.Drawing.Point(5, 0)
        Me.ckArrotonda.Name = "ckArrotonda"
        Me.ckArrotonda.NTSCheckValue = "S"
        Me.ckArrotonda.NTSUnCheckValue = "N"
        Me.ckArrotonda.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckArrotonda.Properties.Appearance.Options.UseBackColor = True
        Me.ckArrotonda.Properties.AutoHeight = False
        Me.ckArrotonda.Properties.Caption = "Arrotonda gli importi all'unità di euro"
        Me.ckArrotonda.Size = New System.Drawing.Size(200, 19)
        Me.ckArrotonda.TabIndex = 0
        '
        'FRMCGBILC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(702, 462)
        Me.Controls.Add(Me.tsBilc)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRMCGBILC"
        Me.Text = "STAMPA BILANCIO CONTABILE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsBilc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBilc.ResumeLayout(False)
        Me.tabUno.ResumeLayout(False)
        CType(Me.pnTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTab1.ResumeLayout(False)
        Me.pnTab1.PerformLayout()
        CType(Me.fmConfronti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmConfronti.ResumeLayout(False)
        Me.fmConfronti.PerformLayout()
        CType(Me.ckConfrontaElabPrel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckEsponiSaldoIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckUltimoMese.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckPercIncidenza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edConfDtIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edConfDtFin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edConfAltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optConfAltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optConfPrec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckConfronta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmTipoReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmTipoReg.ResumeLayout(False)
        Me.fmTipoReg.PerformLayout()
        CType(Me.optRgTutte.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRgInt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRgNorm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.cbMensilizzato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMensilizzato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStSezCont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStSezCont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStCliFor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStBilancio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStCliFor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStBilancio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel2.ResumeLayout(False)
        Me.NtsPanel2.PerformLayout()
        CType(Me.ckSaldoMensile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStSemplif.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStRaccordo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStIrap1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStIrap2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmDitte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmDitte.ResumeLayout(False)
        Me.fmDitte.PerformLayout()
        CType(Me.ckConsolidato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSelDitta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDittaCorrente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDue.ResumeLayout(False)
        CType(Me.pnTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTab2.ResumeLayout(False)
        Me.pnTab2.PerformLayout()
        CType(Me.grPrel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPrel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStpMovInt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRiaperturaRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRiaperturaRB.ResumeLayout(False)
        Me.fmRiaperturaRB.PerformLayout()
        CType(Me.edRBMastro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRBMastro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRBCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckRiapriRB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckVisProgram.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRatei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRatei.ResumeLayout(False)
        Me.fmRatei.PerformLayout()
        CType(Me.ckRateiDatIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckRatei.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStanziamenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmAmmortamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAmmortamenti.ResumeLayout(False)
        Me.fmAmmortamenti.PerformLayout()
        CType(Me.pnAmm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmm2.ResumeLayout(False)
        Me.pnAmm2.PerformLayout()
        CType(Me.ckAmmValRes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAmmConsProvv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAmmPlusMinus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAmmAncheVenduti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAmm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmm1.ResumeLayout(False)
        Me.pnAmm1.PerformLayout()
        CType(Me.edAmmPercAbb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCivilistici.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFiscali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTipoAmm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAmmortamenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTre.ResumeLayout(False)
        CType(Me.pnTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTab3.ResumeLayout(False)
        CType(Me.fmDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmDate.ResumeLayout(False)
        Me.fmDate.PerformLayout()
        CType(Me.edDataCustom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDataCustom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDataNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDataOdierna.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmMemBil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmMemBil.ResumeLayout(False)
        Me.fmMemBil.PerformLayout()
        CType(Me.edDesBil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCodBil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMemBil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmAltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAltro.ResumeLayout(False)
        Me.fmAltro.PerformLayout()
        CType(Me.ckUsaPrincomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSaldiZeroAnno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDtChiu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckChiusura.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckNoChius.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckConsPdc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSaldiZero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckConsPeriodoPrec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmArrotonda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmArrotonda.ResumeLayout(False)
        Me.fmArrotonda.PerformLayout()
        CType(Me.edContrCr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edContrCo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edContrCe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edContrSp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckArrotonda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class

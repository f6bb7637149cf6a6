Partial Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Each control is a Public WithEvents field, so members of this partial class can attach
    ''' handlers through Handles clauses, and assigning a new instance to a field moves those
    ''' handlers to the new control.
    ''' </summary>
    Public WithEvents NtsLabel7 As SytaVan.NTSLabel
    Public WithEvents NtsLabel6 As SytaVan.NTSLabel
    Public WithEvents NtsLabel5 As SytaVan.NTSLabel
    Public WithEvents NtsLabel4 As SytaVan.NTSLabel
    Public WithEvents ckArrotonda As SytaVan.NTSCheckBox
    ''' <summary>
    ''' The group boxes fmMemBil, fmAltro and fmDate are plain fields here; these declarations alone
    ''' don't decide which controls each box contains.
    ''' </summary>
    Public WithEvents fmMemBil As SytaVan.NTSGroupBox
    Public WithEvents ckMemBil As SytaVan.NTSCheckBox
    Public WithEvents fmAltro As SytaVan.NTSGroupBox
    Public WithEvents lbContrCr As SytaVan.NTSLabel
    Public WithEvents lbContrCo As SytaVan.NTSLabel
    Public WithEvents lbContrCe As SytaVan.NTSLabel
    Public WithEvents lbContrSp As SytaVan.NTSLabel
    Public WithEvents edDesBil As SytaVan.NTSTextBoxStr
    Public WithEvents edCodBil As SytaVan.NTSTextBoxNum
    Public WithEvents NtsLabel8 As SytaVan.NTSLabel
    Public WithEvents fmDate As SytaVan.NTSGroupBox
    ''' <summary>
    ''' edDataCustom has the same NTSTextBoxData type as edDtChiu, so both date boxes share one set
    ''' of members.
    ''' </summary>
    Public WithEvents edDataCustom As SytaVan.NTSTextBoxData
    Public WithEvents optDataCustom As SytaVan.NTSRadioButton
    Public WithEvents optDataNo As SytaVan.NTSRadioButton
    Public WithEvents optDataOdierna As SytaVan.NTSRadioButton
    Public WithEvents ckNoChius As SytaVan.NTSCheckBox
    Public WithEvents ckConsPdc As SytaVan.NTSCheckBox
    Public WithEvents ckSaldiZero As SytaVan.NTSCheckBox
    Public WithEvents ckConsPeriodoPrec As SytaVan.NTSCheckBox
    Public WithEvents edDtChiu As SytaVan.NTSTextBoxData
    Public WithEvents ckChiusura As SytaVan.NTSCheckBox
    Public WithEvents NtsLabel9 As SytaVan.NTSLabel
    Public WithEvents tlbStampaGrigliaUnica As SytaVan.NTSBarMenuItem
    Public WithEvents lbTipoamm As SytaVan.NTSLabel
    Public WithEvents ckSaldiZeroAnno As SytaVan.NTSCheckBox
    Public WithEvents lbStatus As SytaVan.NTSLabel
    ''' <summary>
    ''' grPrel and grvPrel are declared separately from the NTSGridColumn fields below; a column's
    ''' link to a view is not set by its declaration.
    ''' </summary>
    Public WithEvents grPrel As SytaVan.NTSGrid
    Public WithEvents grvPrel As SytaVan.NTSGridView
    Public WithEvents pn_contodare As SytaVan.NTSGridColumn
    Public WithEvents xx_contodare As SytaVan.NTSGridColumn
    Public WithEvents pn_contoavere As SytaVan.NTSGridColumn
    Public WithEvents lbOperazioniPrel As SytaVan.NTSLabel
    Public WithEvents xx_contoavere As SytaVan.NTSGridColumn
    Public WithEvents pn_importo As SytaVan.NTSGridColumn
    Public WithEvents pn_note As SytaVan.NTSGridColumn
    Public WithEvents tlbCancRow As SytaVan.NTSBarMenuItem
    ''' <summary>
    ''' NtsBarManager1 and tlbMain come before the item fields; since every toolbar item has its own
    ''' field, each can be handled or changed on its own.
    ''' </summary>
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
    ''' <summary>
    ''' Docked bars from NtsBarManager1 are laid out inside these four dock controls, one for each
    ''' edge of the form.
    ''' </summary>
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' Toolbar items use three types, so code that treats them together can rely only on members
    ''' those types share.
    ''' </summary>
    Public WithEvents tlbZoom As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampa As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampaVideo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    ''' <summary>
    ''' Of all the bar item fields, tlbStrumenti alone has the NTSBarSubItem type.
    ''' </summary>
    Public WithEvents tlbStrumenti As SytaVan.NTSBarSubItem
    Public WithEvents tlbImpostaStampante As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampaGriglia As SytaVan.NTSBarButtonItem
    ''' <summary>
    ''' tlbDatiDitta, tlbStampaGrigliaUnica and tlbCancRow are the three items typed NTSBarMenuItem
    ''' rather than NTSBarButtonItem.
    ''' </summary>
    Public WithEvents tlbDatiDitta As SytaVan.NTSBarMenuItem
End Class

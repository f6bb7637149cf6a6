Imports SytaVan.CLN__STD

Partial Public Class FRMCGBILC
    Inherits FRM__CHIL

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
    Public WithEvents ckUsaPrincomp As SytaVan.NTSCheckBox
    Public WithEvents tlbRicreaPrincomp As SytaVan.NTSBarMenuItem
    Public WithEvents tlbEsportFile As SytaVan.NTSBarMenuItem
    Public WithEvents cbMensilizzato As SytaVan.NTSComboBox
    Public WithEvents ckMensilizzato As SytaVan.NTSCheckBox
    Public WithEvents ckSaldoMensile As SytaVan.NTSCheckBox
    Public WithEvents ckConfrontaElabPrel As SytaVan.NTSCheckBox
    Public WithEvents tlbNoModal As SytaVan.NTSBarMenuItem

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
        Dim oEntityPointer As Object
        Dim ErrMsg As String
        Dim sLibreria As Object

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
        oEntityPointer = Nothing
        ' If the entity cannot be created, the error is shown and Init returns False, leaving
        ' oCleBilc unset.
        If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNCGBILC", "BECGBILC", oEntityPointer, ErrMsg, False, "", "") Then
            oApp.MsgBoxErr(oApp.Tr(Me, 127936216928615572, "ERRORE in fase di creazione Entity:" & ControlChars.CrLf) & ErrMsg)
            Return False  'Exit Function
        End If
        oCleBilc = oEntityPointer
        sLibreria = "BNCGBILC"


        ' The server and port used here are the ones passed to oCleBilc.Init below, so this call
        ' must stay before it.
        Me.bRemoting = Menu.Remoting(sLibreria, strRemoteServer, strRemotePort)
        ' The handler is attached before oCleBilc.Init, so any RemoteEvent raised during Init
        ' already reaches GestisciEventiEntity.
        AddHandler oCleBilc.RemoteEvent, AddressOf GestisciEventiEntity

        ' A failed entity Init returns False with no message from this form.
        If Not oCleBilc.Init(oApp, NTSScript, oMenu.oCleComm, , Me.bRemoting, Me.strRemoteServer, Me.strRemotePort) Then
            Return False  'Exit Function
        End If
        Return True
    End Function

End Class

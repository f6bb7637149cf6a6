' Child form, derived from SytaVan.FRM__CHIL, that declares its tab pages, panels, option
' controls, report file name fields, integer counters and data-binding objects, and disposes its
' component container. All fields are public except the container and the module values, so other
' code can read and set them directly.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.XtraBars

Partial Public Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL


#Region " Codice generato dalla Progettazione Windows Form "

    ''' <summary>
    ''' Declared WithEvents so that event handlers elsewhere in the partial class can attach to
    ''' these controls with Handles clauses.
    ''' </summary>
    Public WithEvents tsBilc As SytaVan.NTSTabControl
    Public WithEvents tabUno As SytaVan.NTSTabPage
    Public WithEvents tabDue As SytaVan.NTSTabPage
    Public WithEvents tabTre As SytaVan.NTSTabPage
    Public WithEvents pnTab1 As SytaVan.NTSPanel
    Public WithEvents pnTab2 As SytaVan.NTSPanel
    Public WithEvents fmRiaperturaRB As SytaVan.NTSGroupBox
    Public WithEvents lbRBMastro As SytaVan.NTSLabel
    Public WithEvents edRBMastro As SytaVan.NTSTextBoxNum
    Public WithEvents optRBMastro As SytaVan.NTSRadioButton
    Public WithEvents optRBCliente As SytaVan.NTSRadioButton
    Public WithEvents ckRiapriRB As SytaVan.NTSCheckBox
    Public WithEvents ckVisProgram As SytaVan.NTSCheckBox
    Public WithEvents fmRatei As SytaVan.NTSGroupBox
    Public WithEvents ckRateiDatIni As SytaVan.NTSCheckBox

#End Region

#Region " Codice generato dalla Progettazione Windows Form "

#End Region

    ' 'Variabili particolari per il caricamento dei dati.

    Public oCleBilc As CLECGBILC
    Public oCallParams As CLE__CLDP

    Public dttDitta As New DataTable
    ''' <summary>
    ''' Each report file name starts as an empty string rather than Nothing, so reading one before
    ''' it is assigned gives "" instead of a null reference.
    ''' </summary>
    Public FileReportSez As String = ""
    Public FileReportBil As String = ""
    Public FileReportDet As String = ""
    Public FileReportSemp As String = ""
    Public FileReportIrpeg As String = ""
    Public FileReportIrap1 As String = ""
    Public FileReportIrap2 As String = ""

    ''' <summary>
    ''' Created at declaration, so Add can be called at once without a null check.
    ''' </summary>
    Public strDitte As New List(Of String)
    ''' <summary>
    ''' These counters all start at zero.
    ''' </summary>
    Public lIITBilanc As Integer = 0
    Public lIITSaldic As Integer = 0
    Public lIITSaldic2 As Integer = 0
    Public lIITSaldic3 As Integer = 0
    Public lIITSaldic4 As Integer = 0
    Public lIITSaldic5 As Integer = 0
    Public lIITSaldic6 As Integer = 0
    Public lIITSaldic7 As Integer = 0
    Public lIITSaldic8 As Integer = 0
    Public lIITSaldic9 As Integer = 0
    Public lIITSaldic10 As Integer = 0
    Public lIITSaldic11 As Integer = 0
    Public lIITSaldic12 As Integer = 0
    Public lIITTvarirap As Integer = 0
    Public strDitteDaElab As String = ""

    Public dsPrel As New DataSet
    Public dcPrel As New BindingSource
    ''' <summary>
    ''' Stays Nothing when no designer components are created, which is why Dispose tests it before
    ''' use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private Moduli_P As Int32 = 1
    Private ModuliExt_P As Int32 = 1024
    Private ModuliSup_P As Int32 = 0
    Private ModuliSupExt_P As Int32 = 0
    Private ModuliPtn_P As Int32 = 0
    Private ModuliPtnExt_P As Int32 = 0

    ''' <summary>
    ''' The constructor body is empty, and DebuggerNonUserCode makes the debugger step over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, and MyBase.Dispose is then
        ' called in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

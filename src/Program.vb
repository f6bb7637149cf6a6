Imports System.Globalization
Imports System.Threading

''' <summary>
''' The start: SytaVan.exe [FRMCGBILC|FRMCGBILC_F] [company]. The connection is a setting
''' (App.config "ConnectionString" or the SYTAVAN_DB environment variable).
''' </summary>
Module Program
    Public Function Main(ByVal args As String()) As Integer
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Application.EnableVisualStyles()
        Dim oApp As New CLE__APP
        Dim oMenu As New CLE__MENU(oApp)
        Dim strDitta As String = If(args.Length > 1, args(1), "")
        ' the application's current company, as the suite's menu sets it at login: the one given, else the first
        oApp.Ditta = oMenu.CambioDitta(Nothing, strDitta, "", "", 0, 0, 0, 0, 0, 0, False, False)
        Dim frm As Form
        If args.Length > 0 AndAlso args(0).ToUpper() = "FRMCGBILC_F" Then
            Dim frmF As New FRMCGBILC_F
            If Not frmF.Init(oMenu, New CLE__CLDP, strDitta) Then Return 1
            frm = frmF
        Else
            Dim frmL As New FRMCGBILC
            If Not frmL.Init(oMenu, New CLE__CLDP, strDitta) Then Return 1
            frm = frmL
        End If
        Application.Run(frm)
        Return 0
    End Function
End Module

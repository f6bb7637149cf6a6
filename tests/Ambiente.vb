Imports System.Globalization
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The application as the tests drive it: message boxes are recorded and answered.</summary>
Public Class TestApp
    Inherits CLE__APP
    Public Messaggi As New List(Of String)
    Public Risposta As DialogResult = DialogResult.No

    Public Overrides Sub MsgBoxErr(ByVal s As String)
        Messaggi.Add(s)
    End Sub
    Public Overrides Sub MsgBoxInfo(ByVal s As String)
        Messaggi.Add(s)
    End Sub
    Public Overrides Function MsgBoxInfoYesNo_DefNo(ByVal s As String) As DialogResult
        Messaggi.Add(s)
        Return Risposta
    End Function
    Public Overrides Function MsgBoxInfoYesNo_DefYes(ByVal s As String) As DialogResult
        Messaggi.Add(s)
        Return Risposta
    End Function
End Class

Public Module Ambiente
    Public Function NuovoMenu() As CLE__MENU
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Return New CLE__MENU(New TestApp)
    End Function

    Public Function Apri(Of T As {FRM__CHIL, New})(ByVal oMenu As CLE__MENU, ByVal strDitta As String) As T
        Dim frm As New T
        Assert.True(CallByName(frm, "Init", CallType.Method, oMenu, New CLE__CLDP, strDitta))
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Function Messaggi(ByVal oMenu As CLE__MENU) As List(Of String)
        Return CType(oMenu.App, TestApp).Messaggi
    End Function
End Module

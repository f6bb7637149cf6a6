Imports System.IO
Imports System.Globalization
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The application as the tests drive it: message boxes are recorded and answered.</summary>
Public Class TestApp
    Inherits CLE__APP
    ''' <summary>
    ''' Every message box text lands here instead of on screen, in call order.
    ''' </summary>
    Public Messaggi As New List(Of String)
    ''' <summary>
    ''' The same answer is given to both yes/no questions whatever their default button; No unless a
    ''' test sets it.
    ''' </summary>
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
        ' The same culture Main sets, so dates and numbers parse as in the running program.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Return New CLE__MENU(New TestApp)
    End Function

    ''' <summary>
    ''' The company is set on the application before Init, as Main does; Init is called late-bound
    ''' by name with the menu, a new CLE__CLDP and the company, and the test fails at once if it
    ''' returns False.
    ''' </summary>
    Public Function Apri(Of T As {FRM__CHIL, New})(ByVal oMenu As CLE__MENU, ByVal strDitta As String) As T
        Dim frm As New T
        ' the application's current company, as the start sets it
        oMenu.App.Ditta = strDitta
        Assert.True(CallByName(frm, "Init", CallType.Method, oMenu, New CLE__CLDP, strDitta))
        frm.Show()
        ' Processes messages queued while the form was shown, so work posted during Load has run
        ' before the test inspects it.
        Application.DoEvents()
        Return frm
    End Function

    Public Function Messaggi(ByVal oMenu As CLE__MENU) As List(Of String)
        Return CType(oMenu.App, TestApp).Messaggi
    End Function
End Module

''' <summary>
''' Tests that start with no remembered options of the program and leave the options, the print and
''' export files and the open windows as they found them.
''' </summary>
Public MustInherit Class ProvaRipristinata
    Implements IDisposable
    ''' <summary>
    ''' Field initializers run in order before the constructor body: the menu, then a copy of the
    ''' program's saved rows, then the list of files already in both folders; only after that does
    ''' the constructor delete the rows.
    ''' </summary>
    Protected ReadOnly oMenu As CLE__MENU = NuovoMenu()
    Private ReadOnly dttSettings As DataTable = oMenu.Query("SELECT * FROM settbus WHERE sb_prog = 'BSCGBILC'")
    Protected ReadOnly aFile As String() = FileCartelle()

    Protected Sub New()
        oMenu.Execute("DELETE FROM settbus WHERE sb_prog = 'BSCGBILC'")
    End Sub

    Protected Function FileCartelle() As String()
        Return Directory.GetFiles(oMenu.App.AscDir).Concat(Directory.GetFiles(oMenu.App.PrintDir)).ToArray()
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Copied to a list first, because closing a form removes it from OpenForms during the
        ' loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        oMenu.Execute("DELETE FROM settbus WHERE sb_prog = 'BSCGBILC'")
        For Each r As DataRow In dttSettings.Rows
            ' The rows saved at construction are written back through the first five columns,
            ' after the delete above has removed whatever the test stored.
            oMenu.SaveSettingBus(r(0), r(1), r(2), r(3), r(4))
        Next
        ' Only paths new since construction are deleted; a file that existed before and was
        ' overwritten stays.
        For Each f As String In FileCartelle().Except(aFile)
            File.Delete(f)
        Next
    End Sub
End Class

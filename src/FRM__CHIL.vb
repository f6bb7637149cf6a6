Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' The base form of every screen of the suite: menu and application, current company, the
''' handling of the entity's events and the rules that show, enable and fill the controls.
''' </summary>
Public Class FRM__CHIL
    Inherits Form

    Public oMenu As CLE__MENU
    Public oApp As CLE__APP
    Public DittaCorrente As String = ""
    Public GctlTipoDoc As String = ""
    Public bRemoting As Boolean = False
    Public strRemoteServer As String = ""
    Public strRemotePort As String = ""
    Public NTSScript As Object = Nothing
    Public CustomClass As Object = Nothing
    Public frmPopup As New NTSPanel
    Public frmAuto As New NTSPanel
    Public dttSmartArt As New DataTable
    Public NTSLastControlFocussed As Control

    Public Event ActivatedFirst(ByVal sender As Object, ByVal e As EventArgs)
    Private bActivatedFirst As Boolean = False
    Private Shared frmUltimaAttiva As FRM__CHIL
    Private ReadOnly dicDefault As New Dictionary(Of Control, String)

    Public Sub New()
        KeyPreview = True
    End Sub

#Region " Eventi "
    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        frmUltimaAttiva = Me
        RaiseActivatedFirst()
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        RaiseActivatedFirst()
    End Sub

    Private Sub RaiseActivatedFirst()
        If bActivatedFirst Then Return
        bActivatedFirst = True
        RaiseEvent ActivatedFirst(Me, EventArgs.Empty)
    End Sub

    ''' <summary>F1: the help of the active control.</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData <> Keys.F1 Then Return MyBase.ProcessCmdKey(msg, keyData)
        Guida()
        Return True
    End Function

    ''' <summary>The help of the active control: the description given to it with NTSSetParam.</summary>
    Public Sub Guida()
        Dim ctrl As Control = ActiveControl
        Dim pi As PropertyInfo = If(ctrl Is Nothing, Nothing, ctrl.GetType().GetProperty("NTSDescription"))
        oApp.MsgBoxInfo(Text & vbCrLf & If(pi Is Nothing, "", CLN__STD.NTSCStr(pi.GetValue(ctrl, Nothing))))
    End Sub

    ''' <summary>Shows the entity's messages for the operator (event MSGERR).</summary>
    Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        If e.TipoEvento = "MSGERR" Then oApp.MsgBoxErr(e.Message)
    End Sub

    ''' <summary>True when the entity's event comes from a call of this form, the screen last activated.</summary>
    Public Function IsMyThrowRemoteEvent() As Boolean
        Return frmUltimaAttiva Is Nothing OrElse frmUltimaAttiva Is Me OrElse Not frmUltimaAttiva.Visible
    End Function
#End Region

#Region " Gestione controlli "
    ''' <summary>Shows and enables a control (bVisibile: also makes it visible again).</summary>
    Public Sub GctlSetVisEnab(ByVal ctrl As Object, ByVal bVisibile As Boolean)
        ctrl.Enabled = True
        If bVisibile Then ctrl.Visible = True
    End Sub

    ''' <summary>Takes the values the input controls hold now as their default values.</summary>
    Public Sub GctlSetRoules()
        dicDefault.Clear()
        For Each c As Control In Controlli(Me)
            If TypeOf c Is TextBox AndAlso c.Text <> "" Then dicDefault(c) = c.Text
        Next
    End Sub

    ''' <summary>Puts the default value back into the input controls left empty.</summary>
    Public Sub GctlApplicaDefaultValue(Optional ByVal b As Boolean = True)
        For Each kv As KeyValuePair(Of Control, String) In dicDefault
            If kv.Key.Text.Trim() = "" OrElse kv.Key.Text = "__/__/____" Then kv.Key.Text = kv.Value
        Next
    End Sub

    Private Shared Iterator Function Controlli(ByVal ctrl As Control) As IEnumerable(Of Control)
        For Each c As Control In ctrl.Controls
            Yield c
            For Each cc As Control In Controlli(c)
                Yield cc
            Next
        Next
    End Function

    Public Sub InitControlsBeginEndInit(ByVal ctrl As Control, ByVal bEnd As Boolean)
        If bEnd Then ctrl.ResumeLayout() Else ctrl.SuspendLayout()
    End Sub

    ''' <summary>Runs the custom script's routine of that name, when a script is loaded.</summary>
    Public Sub NTSScriptExec(ByVal strName As String, ByVal frm As Object, ByVal o As Object)
        If NTSScript IsNot Nothing AndAlso NTSScript.GetType().GetMethod(strName) IsNot Nothing Then
            CallByName(NTSScript, strName, CallType.Method, frm, o)
        End If
    End Sub

    ''' <summary>Moves the focus away so that the last edited control runs its checks.</summary>
    Public Sub ValidaLastControl()
        NTSLastControlFocussed = ActiveControl
        ActiveControl = Nothing
        Validate()
    End Sub

    Public Function CanExecuteDitt(ByVal strDitta As String, ByVal b As Boolean) As Boolean
        Return CLN__STD.NTSCInt(oMenu.Execute("SELECT COUNT(*) FROM tabazi WHERE codditt = @d", "@d", strDitta)) > 0
    End Function
#End Region

#Region " Zoom, form e personalizzazioni "
    Public Sub SetFastZoom(ByVal strCodice As String, ByVal oPatb As CLE__PATB)
        NTSZOOM.strIn = strCodice
    End Sub

    ''' <summary>
    ''' Opens the lookup that the focused field names (a grid column set with NTSSetParamZoom) and
    ''' writes the chosen code into it; a field with none does nothing.
    ''' </summary>
    Public Sub NTSCallStandardZoom()
        Dim ctrl As Control = ActiveControl
        While ctrl IsNot Nothing AndAlso Not TypeOf ctrl Is NTSGrid
            ctrl = ctrl.Parent
        End While
        If ctrl Is Nothing OrElse CType(ctrl, NTSGrid).MainView Is Nothing Then Return
        Dim grv As NTSGridView = CType(ctrl, NTSGrid).MainView
        If grv.FocusedColumn Is Nothing OrElse grv.FocusedColumn.NTSZoom = "" OrElse grv.FocusedRowHandle < 0 Then Return
        Dim drv As DataRowView = CType(CType(ctrl, NTSGrid).Griglia.CurrentRow.DataBoundItem, DataRowView)
        NTSZOOM.strIn = CLN__STD.NTSCStr(drv(grv.FocusedColumn.FieldName))
        NTSZOOM.ZoomStrIn(grv.FocusedColumn.NTSZoom, DittaCorrente, New CLE__PATB)
        drv(grv.FocusedColumn.FieldName) = NTSZOOM.strIn
    End Sub

    Public Function NTSNewFormModal(ByVal strForm As String) As Object
        Return Activator.CreateInstance(GetType(FRM__CHIL).Assembly.GetType("SytaVan." & strForm, True))
    End Function

    ''' <summary>Runs the custom class's own version of the method, when it has one.</summary>
    Public Function CheckInvokeCustomFunction(ByVal oCustom As Object, ByVal frm As Object, ByVal mb As MethodBase, ByVal aParam As ArrayList, ByRef oRet As Object) As Boolean
        If oCustom Is Nothing Then Return False
        Dim mi As MethodInfo = oCustom.GetType().GetMethod(mb.Name)
        If mi Is Nothing Then Return False
        Dim aArgs As New ArrayList(aParam)
        aArgs.Insert(0, frm)
        oRet = mi.Invoke(oCustom, aArgs.ToArray())
        Return True
    End Function
#End Region
End Class

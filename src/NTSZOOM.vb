''' <summary>
''' The standard lookups: a modal dialog that lists the rows of the named table; the chosen code
''' (for a multiple choice, the chosen codes separated by commas) comes back in strIn.
''' </summary>
Public Class NTSZOOM
    Inherits Form
    ''' <summary>
    ''' Shared both ways: on entry it holds the current code (or comma-separated codes) used to
    ''' preselect rows, and on OK it receives the choice; Cancel leaves it unchanged for the next
    ''' call.
    ''' </summary>
    Public Shared strIn As String = ""
    Friend Shared oMenu As CLE__MENU

    Public WithEvents grZoom As New DataGridView
    Public WithEvents cmdOk As New Button
    Private ReadOnly bMultipla As Boolean

    ''' <summary>
    ''' Chooses the query by zoom name; ZOOMTABMAST lists only the codes of oPatb.strCodPdc, and a
    ''' name not listed throws before any dialog opens. Only ZOOMFXDI opens in multiple-choice mode.
    ''' </summary>
    Public Shared Sub ZoomStrIn(ByVal strZoom As String, ByVal strDitta As String, ByVal oPatb As CLE__PATB)
        Dim dtt As DataTable
        Select Case strZoom
            Case "ZOOMTABMAST"
                dtt = oMenu.Query("SELECT tb_codmast AS codice, tb_desmast AS descrizione FROM tabmast WHERE codpcon = @p ORDER BY 1", "@p", oPatb.strCodPdc)
            Case "ZOOMFXDI", "ZOOMTABAZI"
                dtt = oMenu.Query("SELECT codditt AS codice, tb_azrags AS descrizione FROM tabazi ORDER BY 1")
            Case Else
                Throw New ArgumentException("Zoom " & strZoom & " sconosciuto")
        End Select
        Using frm As New NTSZOOM(strZoom, dtt, strZoom = "ZOOMFXDI")
            If frm.ShowDialog() = DialogResult.OK Then strIn = frm.Scelta()
        End Using
    End Sub

    Private Sub New(ByVal strZoom As String, ByVal dtt As DataTable, ByVal bMulti As Boolean)
        bMultipla = bMulti
        Text = strZoom
        Name = "NTSZOOM"
        Size = New Size(460, 360)
        StartPosition = FormStartPosition.CenterParent
        If bMulti Then
            ' SetOrdinal(0) makes the check column first; strIn "01,03" ticks the rows whose
            ' codice is exactly "01" or "03", while "01, 03" would not match " 03" because nothing
            ' is trimmed.
            dtt.Columns.Add("scelta", GetType(Boolean)).SetOrdinal(0)
            For Each r As DataRow In dtt.Rows
                r("scelta") = Array.IndexOf(strIn.Split(","c), r("codice").ToString()) >= 0
            Next
        End If
        grZoom.Dock = DockStyle.Fill
        grZoom.AllowUserToAddRows = False
        grZoom.AllowUserToDeleteRows = False
        grZoom.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grZoom.DataSource = dtt
        cmdOk.Text = "OK"
        cmdOk.Dock = DockStyle.Bottom
        cmdOk.DialogResult = DialogResult.OK
        AcceptButton = cmdOk
        Controls.Add(grZoom)
        Controls.Add(cmdOk)
    End Sub

    Private Sub grZoom_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grZoom.DataBindingComplete
        For Each c As DataGridViewColumn In grZoom.Columns
            ' Only the check column is editable, so in single-choice mode, which has no such
            ' column, every cell is read-only.
            c.ReadOnly = c.Name <> "scelta"
        Next
        For Each r As DataGridViewRow In grZoom.Rows
            ' Focuses the row whose code equals the whole of strIn; a multiple value like "01,03"
            ' matches no row and leaves the default current cell.
            If r.Cells("codice").Value.ToString() = strIn Then grZoom.CurrentCell = r.Cells("codice")
        Next
    End Sub

    Private Sub grZoom_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grZoom.CellDoubleClick
        ' A double click on a data row confirms in single mode; header clicks give RowIndex -1 and
        ' are ignored, and in multiple mode ticking is left to single clicks.
        If Not bMultipla AndAlso e.RowIndex >= 0 Then cmdOk.PerformClick()
    End Sub

    Private Function Scelta() As String
        ' Commits a check box still being edited, so the last tick counts in the Select below.
        grZoom.EndEdit()
        Dim dtt As DataTable = CType(grZoom.DataSource, DataTable)
        If bMultipla Then
            Dim lst As New List(Of String)
            For Each r As DataRow In dtt.Select("scelta = True")
                lst.Add(r("codice").ToString())
            Next
            ' Codes are joined with a bare comma, the same separator the constructor splits on; no
            ' ticks gives "".
            Return String.Join(",", lst)
        End If
        ' With no current row (an empty table) the previous value is kept.
        If grZoom.CurrentRow Is Nothing Then Return strIn
        Return grZoom.CurrentRow.Cells("codice").Value.ToString()
    End Function
End Class

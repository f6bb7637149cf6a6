Imports System.ComponentModel
Imports System.Linq
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The grid control: a docked DataGridView (Griglia) showing DataSource (a BindingSource) with
''' the columns of MainView.
''' </summary>
Public Class NTSGrid
    Inherits Control
    Implements ISupportInitialize

    ''' <summary>
    ''' Carries only a Name; nothing in these classes reads it, so assigning it changes nothing on
    ''' screen.
    ''' </summary>
    Public Class Navigatore
        Public Property Name As String = ""
    End Class

    ''' <summary>
    ''' Backing fields for MainView and DataSource; the setters below also link or rebind the grid,
    ''' so other code should go through the properties.
    ''' </summary>
    Private oMainView As NTSGridView
    Private oDataSource As Object

    ''' <summary>
    ''' Created once per control and never replaced; NTSGridView hooks its events when it is given
    ''' this control as GridControl.
    ''' </summary>
    Public ReadOnly Property Griglia As New DataGridView
    Public ReadOnly Property EmbeddedNavigator As New Navigatore
    Public ReadOnly Property ViewCollection As New List(Of BaseView)

    Public Sub New()
        Griglia.Dock = DockStyle.Fill
        Griglia.BackgroundColor = SystemColors.Window
        Controls.Add(Griglia)
    End Sub

    Public Property MainView As NTSGridView
        Get
            Return oMainView
        End Get
        Set(ByVal value As NTSGridView)
            oMainView = value
            ' NTSGridView.GridControl sets MainView back to itself, so each side checks the other
            ' first and the mutual assignment stops after one round.
            If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
        End Set
    End Property

    Public Property DataSource As Object
        Get
            Return oDataSource
        End Get
        Set(ByVal value As Object)
            oDataSource = value
            ' With a view, Collega rebuilds the columns and binds oDataSource, which was just
            ' stored; without one, the DataGridView binds directly and makes its own columns,
            ' since AutoGenerateColumns is still at its default of True.
            If oMainView IsNot Nothing Then oMainView.Collega() Else Griglia.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is deferred during designer initialization, so both methods are empty.
    ''' </summary>
    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' The grid's view: its columns define the DataGridView columns (VisibleIndex order). A modified
''' row is committed to the data when the user leaves it, then NTSBeforeRowUpdate is raised; with
''' e.Allow = False the user is taken back to the row. (Mono's own DataGridView new row is not
''' used: it fails on bound data; NTSAllowInsert adds rows to the DataTable instead.)
''' </summary>
Public Class NTSGridView
    Inherits BaseView
    Implements ISupportInitialize

    Private oGrid As NTSGrid
    ''' <summary>
    ''' Used by NTSPrintPreview, so NTSSetParam must run before any print preview.
    ''' </summary>
    Private oMenu As CLE__MENU
    Private strTitolo As String = ""
    Private bEnabled As Boolean = True
    ''' <summary>
    ''' Set by a cell change in a data row and cleared once that row is handed to ControllaRiga; set
    ''' again when the row is refused, or when it is still focused at the deferred check, so the
    ''' next leave checks it again.
    ''' </summary>
    Private bRigaModificata As Boolean
    ''' <summary>
    ''' The row object left after a change and waiting for ControllaRiga; ControllaRiga takes and
    ''' clears it, so each left row is checked once.
    ''' </summary>
    Private oRigaPendente As Object
    ''' <summary>
    ''' The DataRow added by NuovaRiga; while it is set, PuoInserire refuses a second new row.
    ''' </summary>
    Private oRigaNuova As DataRow

    ''' <summary>
    ''' Raised after the pending row's EndEdit, so handlers see the committed values; setting
    ''' e.Allow to False sends the user back to that row.
    ''' </summary>
    Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As RowAllowEventArgs)

    Public ReadOnly Property Columns As NTSGridColumnCollection
    Public Property ActiveFilterEnabled As Boolean = True
    Public Property CustomizationFormBounds As Rectangle
    Public Property GroupFooterShowMode As GroupFooterShowMode
    Public Property MinRowHeight As Integer
    Public Property RowHeight As Integer
    Public Property Name As String = ""
    Public Property NTSAllowDelete As Boolean = True
    Public Property NTSAllowInsert As Boolean = True
    Public Property NTSAllowUpdate As Boolean = True
    Public Property NTSMenuContext As Object
    Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
    Public ReadOnly Property OptionsFilter As New GridOptionsFilter
    Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
    Public ReadOnly Property OptionsSelection As New GridOptionsSelection
    Public ReadOnly Property OptionsView As New GridOptionsView

    Public Sub New()
        ' The collection keeps this view so that AddRange can give each column its oView.
        Columns = New NTSGridColumnCollection(Me)
    End Sub

    Public Property GridControl As NTSGrid
        Get
            Return oGrid
        End Get
        Set(ByVal value As NTSGrid)
            ' Returning on the same grid stops a second set of handlers and ends the recursion
            ' with NTSGrid.MainView.
            If oGrid Is value Then Return
            oGrid = value
            If value Is Nothing Then Return
            AddHandler value.Griglia.CellValueChanged, AddressOf Griglia_CellValueChanged
            AddHandler value.Griglia.RowLeave, AddressOf Griglia_RowLeave
            AddHandler value.Griglia.Leave, AddressOf Griglia_Leave
            AddHandler value.Griglia.Enter, AddressOf Griglia_Enter
            AddHandler value.Griglia.KeyDown, AddressOf Griglia_KeyDown
            AddHandler value.Griglia.CellBeginEdit, AddressOf Griglia_CellBeginEdit
            AddHandler value.Griglia.DataError, AddressOf Griglia_DataError
            If value.MainView IsNot Me Then value.MainView = Me
        End Set
    End Property

    ''' <summary>False: the rows can be browsed but not edited.</summary>
    Public Property Enabled As Boolean
        Get
            Return bEnabled
        End Get
        Set(ByVal value As Boolean)
            bEnabled = value
            ' Aggiorna makes every column re-evaluate its ReadOnly flag, which depends on this
            ' value.
            Aggiorna()
        End Set
    End Property

    Public ReadOnly Property RowCount As Integer
        Get
            Dim lst As IList = Lista()
            ' Counts the bound list, not the DataGridView rows, so it is 0 when no data source is
            ' set.
            Return If(lst Is Nothing, 0, lst.Count)
        End Get
    End Property

    Public Property FocusedRowHandle As Integer
        Get
            ' The current cell's row index is used as the handle and as the index into Lista(); it
            ' is -1 when there is no grid or no current cell.
            If oGrid Is Nothing OrElse oGrid.Griglia.CurrentCell Is Nothing Then Return -1
            Return oGrid.Griglia.CurrentCell.RowIndex
        End Get
        Set(ByVal value As Integer)
            Dim dgv As DataGridView = oGrid.Griglia
            Dim nCol As Integer = If(dgv.CurrentCell Is Nothing, -1, dgv.CurrentCell.ColumnIndex)
            ' Keeps the current column when it is visible, otherwise takes the first visible one;
            ' for example, a current cell in a hidden column 2 moves to column 0 if that one is
            ' visible. At least one visible column is needed, because First throws on an empty
            ' sequence.
            If nCol < 0 OrElse Not dgv.Columns(nCol).Visible Then nCol = dgv.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
            dgv.CurrentCell = dgv(nCol, value)
        End Set
    End Property

    Public ReadOnly Property FocusedColumn As NTSGridColumn
        Get
            If oGrid Is Nothing OrElse oGrid.Griglia.CurrentCell Is Nothing Then Return Nothing
            Dim dgvCol As DataGridViewColumn = oGrid.Griglia.CurrentCell.OwningColumn
            ' Matches on the dgvCol that Collega created, so a DataGridView column not built from
            ' Columns gives Nothing.
            Return Columns.Find(Function(c) c.dgvCol Is dgvCol)
        End Get
    End Property

    Public Function GetRowCellValue(ByVal nRow As Integer, ByVal col As NTSGridColumn) As Object
        Dim lst As IList = Lista()
        If lst Is Nothing OrElse col Is Nothing OrElse nRow < 0 OrElse nRow >= lst.Count Then Return Nothing
        ' The property is looked up by FieldName ignoring case; for a DataRowView, TypeDescriptor
        ' exposes the table columns as properties.
        Dim pd As PropertyDescriptor = TypeDescriptor.GetProperties(lst(nRow)).Find(col.FieldName, True)
        Return If(pd Is Nothing, Nothing, pd.GetValue(lst(nRow)))
    End Function

    Public Sub EnableColumnSortFilter()
        For Each col As NTSGridColumn In Columns
            col.OptionsColumn.AllowSort = DefaultBoolean.True
            col.OptionsFilter.AllowFilter = True
            ' Aggiorna turns the sort flag into SortMode.Automatic on the DataGridView column.
            col.Aggiorna()
        Next
    End Sub

    Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strTitolo As String)
        Me.oMenu = oMenu
        Me.strTitolo = strTitolo
    End Sub

    ''' <summary>Removes the focused row from dc. True when a row was removed.</summary>
    Public Function NTSDeleteRigaCorrente(ByVal dc As BindingSource, ByVal b As Boolean, ByVal o As Object) As Boolean
        Dim nRiga As Integer = FocusedRowHandle
        ' The focused grid row is used as the index into dc, so dc must list the rows in the
        ' grid's order.
        If dc Is Nothing OrElse Not NTSAllowDelete OrElse nRiga < 0 OrElse nRiga >= dc.Count Then Return False
        ' Clearing the pending state first means a deferred ControllaRiga or TogliRigaNuova queued
        ' for this row finds nothing to do.
        bRigaModificata = False
        oRigaPendente = Nothing
        oRigaNuova = Nothing
        ' Drops any cell edit still in progress before its row disappears.
        oGrid.Griglia.CancelEdit()
        dc.RemoveAt(nRiga)
        Return True
    End Function

    ''' <summary>Prints the visible rows and columns as text through the menu's grid preview.</summary>
    Public Sub NTSPrintPreview(ByVal strTitle As String, ByVal s As String)
        Dim aCol As List(Of NTSGridColumn) = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.Ordine).ToList()
        ' The array has RowCount + 1 text rows: row 0 holds the headers and row i holds data row i
        ' - 1.
        Dim aTesti(RowCount, aCol.Count - 1) As String
        Dim aLargh(aCol.Count - 1) As Integer
        Dim sb As New StringBuilder

        For j As Integer = 0 To aCol.Count - 1
            aTesti(0, j) = If(aCol(j).Caption <> "", aCol(j).Caption, aCol(j).FieldName)
            For i As Integer = 1 To RowCount
                aTesti(i, j) = aCol(j).TestoCella(GetRowCellValue(i - 1, aCol(j)))
            Next
            For i As Integer = 0 To RowCount
                ' Each width is the longest text in its column, header included; for example,
                ' header "Code" with values "A1" and "B22" gives 4.
                aLargh(j) = Math.Max(aLargh(j), aTesti(i, j).Length)
            Next
        Next

        If strTitolo <> "" Then sb.AppendLine(strTitolo)
        If strTitle <> "" Then sb.AppendLine(strTitle)
        If s <> "" Then sb.AppendLine(s)
        sb.AppendLine()
        For i As Integer = 0 To RowCount
            Dim aRiga As New List(Of String)
            For j As Integer = 0 To aCol.Count - 1
                ' Numeric or right-aligned columns are padded on the left, so their numbers line
                ' up on the right.
                aRiga.Add(If(aCol(j).AllineaADestra, aTesti(i, j).PadLeft(aLargh(j)), aTesti(i, j).PadRight(aLargh(j))))
            Next
            sb.AppendLine(String.Join("  ", aRiga).TrimEnd())
            ' Under the header there is one dash per character of every column plus two for each
            ' gap between columns; widths 4 and 6 give 4 + 6 + 2 = 12 dashes.
            If i = 0 Then sb.AppendLine(New String("-"c, aLargh.Sum() + 2 * Math.Max(0, aCol.Count - 1)))
        Next

        Dim frm As FRM__CHIL = If(oGrid Is Nothing, Nothing, TryCast(oGrid.FindForm(), FRM__CHIL))
        ' The strTitle passed in wins over the title stored by NTSSetParam; the last argument is
        ' "" when the grid is not on a FRM__CHIL form.
        oMenu.GridPrintPreview(If(strTitle <> "", strTitle, strTitolo), sb.ToString(), If(frm Is Nothing, "", frm.DittaCorrente))
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        ' Applies the grid and column settings once the designer has set every property.
        Aggiorna()
    End Sub

    ''' <summary>Builds the DataGridView columns from Columns and binds the grid's DataSource.</summary>
    Friend Sub Collega()
        If oGrid Is Nothing Then Return
        Dim dgv As DataGridView = oGrid.Griglia
        dgv.AutoGenerateColumns = False
        ' The DataGridView is unbound before its columns are cleared, so the old binding does not
        ' act on a half-built column set.
        dgv.DataSource = Nothing
        dgv.Columns.Clear()
        ' OrderBy is stable, so columns with the same Ordine keep their list order, and those
        ' without a VisibleIndex come last.
        For Each col As NTSGridColumn In Columns.OrderBy(Function(c) c.Ordine)
            ' Every call replaces each column's dgvCol, so any per-column setting reaches the
            ' screen only through the Aggiorna call below.
            col.dgvCol = New DataGridViewTextBoxColumn With {.Name = col.Name, .DataPropertyName = col.FieldName}
            dgv.Columns.Add(col.dgvCol)
        Next
        dgv.DataSource = oGrid.DataSource
        bRigaModificata = False
        Aggiorna()
    End Sub

    Friend Sub Aggiorna()
        If oGrid Is Nothing Then Return
        With oGrid.Griglia
            ' The DataGridView's own add and delete are always off: rows are added by NuovaRiga
            ' and removed by NTSDeleteRigaCorrente.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
            ' ColumnAutoWidth makes the columns fill the grid's width; otherwise each column keeps
            ' its own width.
            .AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            .MultiSelect = False
        End With
        For Each col As NTSGridColumn In Columns
            col.Aggiorna()
        Next
    End Sub

    Private Function Lista() As IList
        Dim o As Object = If(oGrid Is Nothing, Nothing, oGrid.DataSource)
        ' A BindingSource over a DataTable yields a DataView here, and PuoInserire depends on that
        ' type.
        If TypeOf o Is BindingSource Then Return CType(o, BindingSource).List
        If TypeOf o Is IListSource Then Return CType(o, IListSource).GetList()
        Return TryCast(o, IList)
    End Function

    Private Sub Griglia_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Header cells report RowIndex -1; only data rows mark the row as modified.
        If e.RowIndex >= 0 Then bRigaModificata = True
    End Sub

    Private Sub Griglia_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        ' With updates off, only the row added by NuovaRiga can be edited, so a new row can still
        ' be filled in.
        If Not NTSAllowUpdate AndAlso Not RigaNuova(e.RowIndex) Then e.Cancel = True
    End Sub

    Private Sub Griglia_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        ' a value the column cannot hold: the cell stays in edit (Esc gives the old value back)
        e.ThrowException = False
    End Sub

    ' A row left after a change is checked once the row change is over: the row is committed to
    ' the data, then NTSBeforeRowUpdate; when refused the user is taken back to the row, still
    ' to be saved. A new row left untouched is removed.
    Private Sub Griglia_RowLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        LasciaRiga(e.RowIndex, False)
    End Sub

    Private Sub Griglia_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Leaving the whole control checks the current row at once instead of deferring the check.
        If oGrid.Griglia.CurrentCell IsNot Nothing Then LasciaRiga(oGrid.Griglia.CurrentCell.RowIndex, True)
    End Sub

    Private Sub LasciaRiga(ByVal nRiga As Integer, ByVal bUscita As Boolean)
        Dim lst As IList = Lista()
        If lst Is Nothing OrElse nRiga < 0 OrElse nRiga >= lst.Count Then Return
        Dim bNuova As Boolean = RigaNuova(nRiga)
        If bRigaModificata Then
            bRigaModificata = False
            ' A new row the user changed stops counting as new, so it is neither removed on leave
            ' nor limited by NTSAllowUpdate.
            If bNuova Then oRigaNuova = Nothing
            oRigaPendente = lst(nRiga)
            ' On a row change the check is queued with BeginInvoke, so it runs after the
            ' DataGridView has finished moving to the new row.
            If Not bUscita Then Differisci(Sub() ControllaRiga(False))
        ElseIf bNuova Then
            ' A new row left without changes is removed, also after the move has finished.
            Differisci(AddressOf TogliRigaNuova)
        End If
        ' leaving the grid: the row is checked at once, so a command that took the focus (Stampa) finds it saved
        If bUscita Then ControllaRiga(True)
    End Sub

    ''' <summary>True when the row is the one NTSAllowInsert added and not yet left.</summary>
    Private Function RigaNuova(ByVal nRiga As Integer) As Boolean
        Dim lst As IList = Lista()
        If oRigaNuova Is Nothing OrElse lst Is Nothing OrElse nRiga < 0 OrElse nRiga >= lst.Count Then Return False
        ' Only a DataRowView whose row is the one NuovaRiga added counts, so other data sources
        ' never have a new row.
        Return TypeOf lst(nRiga) Is DataRowView AndAlso CType(lst(nRiga), DataRowView).Row Is oRigaNuova
    End Function

    Private Sub Differisci(ByVal d As MethodInvoker)
        ' Without a window handle there is no message loop to queue on, so the call runs at once.
        If oGrid.Griglia.IsHandleCreated Then oGrid.Griglia.BeginInvoke(d) Else d()
    End Sub

    Private Sub ControllaRiga(ByVal bUscita As Boolean)
        Dim oRiga As Object = oRigaPendente
        ' Taking and clearing the pending row first means a second call for the same leave does
        ' nothing.
        oRigaPendente = Nothing
        If oRiga Is Nothing Then Return
        ' Mono raises RowLeave on every cell change: a row the user is still on is checked when left
        If Not bUscita AndAlso oGrid.Griglia.ContainsFocus AndAlso FocusedRowHandle = Lista().IndexOf(oRiga) Then
            bRigaModificata = True
            Return
        End If
        ' For a DataRowView, EndEdit commits the edit to the DataTable before handlers see the
        ' row.
        If TypeOf oRiga Is IEditableObject Then CType(oRiga, IEditableObject).EndEdit()
        Dim ea As New RowAllowEventArgs
        RaiseEvent NTSBeforeRowUpdate(Me, ea)
        If ea.Allow Then Return
        ' The row is found again by object because sorting or deletions may have moved its index;
        ' if it is gone, nothing is refocused.
        Dim nRiga As Integer = Lista().IndexOf(oRiga)
        If nRiga < 0 Then Return
        FocusedRowHandle = nRiga
        ' The refused row stays modified, so leaving it again raises the event again.
        bRigaModificata = True
    End Sub

    Private Sub TogliRigaNuova()
        ' Mono raises RowLeave on every cell change: a new row the user is still on stays
        If oGrid.Griglia.ContainsFocus AndAlso RigaNuova(FocusedRowHandle) Then Return
        ' Delete on a row in the Added state takes it out of the table altogether; a row already
        ' accepted or removed is left alone.
        If oRigaNuova IsNot Nothing AndAlso oRigaNuova.RowState = DataRowState.Added Then oRigaNuova.Delete()
        oRigaNuova = Nothing
    End Sub

    ' NTSAllowInsert: Down on the last row, or entering an empty grid, adds a new row at the bottom;
    ' the row left is checked and saved first, and a refused row keeps the user on it.
    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' The key is handled here, so the DataGridView does not also move the selection.
        If e.KeyData = Keys.Down AndAlso FocusedRowHandle = RowCount - 1 AndAlso PuoInserire() Then
            e.Handled = True
            ' EndEdit commits the open cell, which raises CellValueChanged and marks the row as
            ' modified before it is checked.
            oGrid.Griglia.EndEdit()
            LasciaRiga(FocusedRowHandle, True)
            ' Trace: the user edits the last row and presses Down; LasciaRiga checks it at once;
            ' if a handler refuses it, ControllaRiga sets bRigaModificata again and no new row is
            ' added.
            If Not bRigaModificata Then NuovaRiga()
        End If
    End Sub

    Private Sub Griglia_Enter(ByVal sender As Object, ByVal e As EventArgs)
        ' Entering an empty grid adds the first row, so the user can start typing at once.
        If RowCount = 0 AndAlso PuoInserire() Then NuovaRiga()
    End Sub

    Private Function PuoInserire() As Boolean
        ' Insertion needs a DataView list, no unsaved new row, and both the view and the control
        ' enabled.
        Return bEnabled AndAlso NTSAllowInsert AndAlso oRigaNuova Is Nothing AndAlso oGrid.Enabled AndAlso TypeOf Lista() Is DataView
    End Function

    Private Sub NuovaRiga()
        Dim dv As DataView = CType(Lista(), DataView)
        Dim dr As DataRow = dv.Table.NewRow()
        For Each dc As DataColumn In dv.Table.Columns
            ' Columns that do not allow nulls get a default value so that Rows.Add accepts the
            ' row: "" for strings, because String has no parameterless constructor, and the type's
            ' default for others, such as 0 or False.
            If Not dc.AllowDBNull AndAlso IsDBNull(dr(dc)) Then dr(dc) = If(dc.DataType Is GetType(String), CObj(""), Activator.CreateInstance(dc.DataType))
        Next
        dv.Table.Rows.Add(dr)
        oRigaNuova = dr
        ' The row's position is looked up in the view, since the view's sort can place it
        ' anywhere; if the view's filter hides it, the focus stays where it was.
        For i As Integer = 0 To dv.Count - 1
            If dv(i).Row Is dr Then FocusedRowHandle = i
        Next
        ' Cleared last, so the new row counts as untouched until the user edits it, and leaving it
        ' untouched removes it.
        bRigaModificata = False
    End Sub
End Class

Public Class NTSGridColumnCollection
    Inherits List(Of NTSGridColumn)

    Private ReadOnly oView As NTSGridView

    Friend Sub New(ByVal oView As NTSGridView)
        Me.oView = oView
    End Sub

    Public Overloads Sub AddRange(ByVal aCol() As GridColumn)
        ' Each element is cast to NTSGridColumn; only columns added this way get oView, and the
        ' others are treated as if the view were enabled.
        For Each col As NTSGridColumn In aCol
            col.oView = oView
            Add(col)
        Next
    End Sub

    ''' <summary>The column with that field name (or name).</summary>
    Default Public Overloads ReadOnly Property Item(ByVal strName As String) As NTSGridColumn
        Get
            ' Returns the first column, in list order, whose FieldName or Name matches, or Nothing
            ' when none does.
            Return Find(Function(c) c.FieldName = strName OrElse c.Name = strName)
        End Get
    End Property
End Class

''' <summary>A column of NTSGridView, shown as a DataGridView column.</summary>
Public Class NTSGridColumn
    Inherits GridColumn

    Friend oView As NTSGridView
    ''' <summary>
    ''' Created by NTSGridView.Collega; until then Aggiorna does nothing, and the settings are only
    ''' stored.
    ''' </summary>
    Friend dgvCol As DataGridViewTextBoxColumn
    Private strCaption As String = ""
    ''' <summary>
    ''' False by default, so a column is hidden until Visible is set.
    ''' </summary>
    Private bVisible As Boolean
    ''' <summary>
    ''' 0 means no width was given, and the DataGridView column keeps its own width.
    ''' </summary>
    Private nWidth As Integer
    Private strFormat As String = ""
    Private bNumerico As Boolean
    Private nMaxLen As Integer

    Public ReadOnly Property AppearanceCell As New AppearanceObject
    Public Property Enabled As Boolean = True
    Public Property FieldName As String = ""
    Public Property FilterMode As ColumnFilterMode
    Public Property Name As String = ""
    Public Property NTSRepositoryComboBox As Object
    Public Property NTSRepositoryItemCheck As Object
    Public Property NTSRepositoryItemMemo As Object
    Public Property NTSRepositoryItemText As Object
    Public ReadOnly Property OptionsColumn As New OptionsColumn
    Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
    Public Property VisibleIndex As Integer = -1
    Public Property Tag As Object
    ''' <summary>The description given by NTSSetParam*.</summary>
    Public Property NTSDescription As String = ""
    Public Property NTSZoom As String = ""

    Public Property Caption As String
        Get
            Return strCaption
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as "", so the header falls back to FieldName.
            strCaption = If(value, "")
            Aggiorna()
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return bVisible
        End Get
        Set(ByVal value As Boolean)
            bVisible = value
            Aggiorna()
        End Set
    End Property

    Public Property Width As Integer
        Get
            Return nWidth
        End Get
        Set(ByVal value As Integer)
            nWidth = value
            Aggiorna()
        End Set
    End Property

    Public Sub NTSSetParamSTR(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal nLen As Integer, ByVal b As Boolean)
        NTSDescription = strText
        ' The length is applied as MaxInputLength only when it is greater than 0.
        nMaxLen = nLen
        Aggiorna()
    End Sub

    Public Sub NTSSetParamNUM(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal strFormat As String, ByVal nLen As Integer, ByVal dMin As Decimal, ByVal dMax As Decimal)
        NTSDescription = strText
        Me.strFormat = If(strFormat, "")
        ' Numeric columns are right-aligned both on screen and in NTSPrintPreview.
        bNumerico = True
        Aggiorna()
    End Sub

    Public Sub NTSSetParamNUMTabe(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal nLen As Integer)
        NTSDescription = strText
        bNumerico = True
        Aggiorna()
    End Sub

    Public Sub NTSSetParamZoom(ByVal strZoom As String)
        NTSZoom = strZoom
    End Sub

    ''' <summary>Position among the columns: VisibleIndex, columns without one last.</summary>
    Friend ReadOnly Property Ordine As Integer
        Get
            ' VisibleIndex values 0, 2 and -1 give 0, 2 and Integer.MaxValue, so the last column
            ' goes to the end.
            Return If(VisibleIndex < 0, Integer.MaxValue, VisibleIndex)
        End Get
    End Property

    Friend ReadOnly Property AllineaADestra As Boolean
        Get
            Return bNumerico OrElse AppearanceCell.TextOptions.HAlignment = HorzAlignment.Far
        End Get
    End Property

    Friend Function TestoCella(ByVal oValore As Object) As String
        If oValore Is Nothing OrElse IsDBNull(oValore) Then Return ""
        ' Any value IsNumeric accepts, numeric strings included, is converted to Decimal and
        ' formatted; with "0.00", 3.14159 gives "3.14".
        If strFormat <> "" AndAlso IsNumeric(oValore) Then Return CDec(oValore).ToString(strFormat)
        Return oValore.ToString()
    End Function

    Friend Sub Aggiorna()
        If dgvCol Is Nothing Then Return
        ' Cells are editable only when the view and the column are enabled, AllowEdit is on and
        ' ReadOnly is off.
        Dim bModificabile As Boolean = (oView Is Nothing OrElse oView.Enabled) AndAlso Enabled AndAlso OptionsColumn.AllowEdit AndAlso Not OptionsColumn.ReadOnly
        dgvCol.HeaderText = If(strCaption <> "", strCaption, FieldName)
        dgvCol.Visible = bVisible
        If nWidth > 0 Then dgvCol.Width = nWidth
        dgvCol.ReadOnly = Not bModificabile
        ' Only an explicit DefaultBoolean.False stops sorting; True or Default both give automatic
        ' sorting.
        dgvCol.SortMode = If(OptionsColumn.AllowSort = DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
        If nMaxLen > 0 Then dgvCol.MaxInputLength = nMaxLen
        ' The same format string that TestoCella uses for printing is applied to the cells on
        ' screen.
        dgvCol.DefaultCellStyle.Format = strFormat
        dgvCol.DefaultCellStyle.Alignment = If(AllineaADestra, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
    End Sub
End Class

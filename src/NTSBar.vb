Imports System.ComponentModel
Imports DevExpress.XtraBars

''' <summary>
''' The bar manager of a form: at EndInit each NTSBar becomes a ToolStrip in the first dock
''' control (or the form), one button per link (a sub item is a drop-down, BeginGroup a
''' separator); the form's keys run the items' shortcuts.
''' </summary>
Public Class NTSBarManager
    Inherits Component
    Implements ISupportInitialize

    ''' <summary>
    ''' The form whose keys run the items' shortcuts; only the Form setter changes it.
    ''' </summary>
    Private frmOwner As System.Windows.Forms.Form

    Public Property AllowCustomization As Boolean = True
    Public ReadOnly Property Bars As New List(Of Bar)
    Public ReadOnly Property DockControls As New List(Of BarDockControl)
    Public ReadOnly Property Items As New List(Of BarItem)
    Public Property MaxItemId As Integer

    ''' <summary>
    ''' Setting Form moves the KeyDown handler from the previous form to the new one, so one manager
    ''' never leaves two handlers. KeyPreview lets the form see keys before the focused control
    ''' does.
    ''' </summary>
    Public Property Form As System.Windows.Forms.Form
        Get
            Return frmOwner
        End Get
        Set(ByVal value As System.Windows.Forms.Form)
            If frmOwner IsNot Nothing Then RemoveHandler frmOwner.KeyDown, AddressOf Form_KeyDown
            frmOwner = value
            If value Is Nothing Then Return
            value.KeyPreview = True
            AddHandler value.KeyDown, AddressOf Form_KeyDown
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        ' Strips go into the first dock control or, without one, straight into the form. With
        ' neither, they are built but not shown.
        Dim ctlDock As Control = If(DockControls.Count > 0, DockControls(0), frmOwner)
        Dim nAltezza As Integer = 0

        ' The designer gives the dock control no size: a bar laid out at width 0 would leave items out of place (Mono).
        If DockControls.Count > 0 AndAlso frmOwner IsNot Nothing Then DockControls(0).Width = frmOwner.ClientSize.Width

        ' aVoci is emptied before the rebuild so that Aggiorna never updates ToolStrip items left
        ' from an earlier EndInit.
        For Each oItem As BarItem In Items
            If TypeOf oItem Is NTSBarButtonItem Then CType(oItem, NTSBarButtonItem).aVoci.Clear()
        Next
        For Each oBar As NTSBar In Bars
            oBar.Strip.Items.Clear()
            oBar.Strip.GripStyle = ToolStripGripStyle.Hidden
            oBar.Strip.Dock = DockStyle.Top
            If frmOwner IsNot Nothing Then oBar.Strip.Font = frmOwner.Font
            AggiungiVoci(oBar.Strip.Items, oBar.LinksPersistInfo, False)
            oBar.NTSApplicaToolTip()
            If ctlDock IsNot Nothing Then ctlDock.Controls.Add(oBar.Strip)
            ' The strips' heights are summed so the dock control is exactly as tall as the stacked
            ' bars; two strips of 25 make it 50.
            nAltezza += oBar.Strip.Height
        Next
        If DockControls.Count > 0 Then
            DockControls(0).Dock = DockStyle.Top
            DockControls(0).Height = nAltezza
        End If
    End Sub

    ''' <summary>
    ''' Recursive builder: at bar level bMenu is False and gives buttons, and inside a drop-down it
    ''' is True and gives menu items. Links whose item is not an NTSBarButtonItem are skipped.
    ''' </summary>
    Private Sub AggiungiVoci(ByVal coll As ToolStripItemCollection, ByVal aLink As List(Of LinkPersistInfo), ByVal bMenu As Boolean)
        For Each oLink As LinkPersistInfo In aLink
            Dim oItem As NTSBarButtonItem = TryCast(oLink.Item, NTSBarButtonItem)
            Dim tsVoce As ToolStripItem
            If oItem Is Nothing Then Continue For
            ' A separator is added only after existing entries, so a group start at the top of a
            ' bar or drop-down adds none.
            If oLink.BeginGroup AndAlso coll.Count > 0 Then coll.Add(New ToolStripSeparator)
            ' This test must come first because NTSBarSubItem inherits NTSBarButtonItem. A
            ' drop-down gets no Click handler, only its children do.
            If TypeOf oItem Is NTSBarSubItem Then
                Dim tsDrop As ToolStripDropDownItem
                If bMenu Then tsDrop = New ToolStripMenuItem Else tsDrop = New ToolStripDropDownButton
                AggiungiVoci(tsDrop.DropDownItems, CType(oItem, NTSBarSubItem).LinksPersistInfo, True)
                tsVoce = tsDrop
            Else
                If bMenu Then tsVoce = New ToolStripMenuItem Else tsVoce = New ToolStripButton
                AddHandler tsVoce.Click, AddressOf Voce_Click
            End If
            ' The Tag lets Voce_Click and NTSApplicaToolTip find the bar item. Registering in
            ' aVoci and then calling Aggiorna copies the current caption, glyph, visibility and
            ' state.
            tsVoce.Tag = oItem
            tsVoce.AutoToolTip = False
            tsVoce.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            coll.Add(tsVoce)
            oItem.aVoci.Add(tsVoce)
            oItem.Aggiorna()
        Next
    End Sub

    ''' <summary>
    ''' Forwards the ToolStrip click to the bar item's PerformClick, so the handlers attached to the
    ''' bar item run.
    ''' </summary>
    Private Sub Voce_Click(ByVal sender As Object, ByVal e As EventArgs)
        CType(CType(sender, ToolStripItem).Tag, BarItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Items are scanned in list order and the first visible, enabled match wins. KeyData includes
    ''' modifiers, so Ctrl+S matches only a shortcut stored with Ctrl. SuppressKeyPress keeps the
    ''' key out of the focused control.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        For Each oItem As BarItem In Items
            Dim oVoce As NTSBarButtonItem = TryCast(oItem, NTSBarButtonItem)
            If oVoce IsNot Nothing AndAlso oVoce.ItemShortcut IsNot Nothing AndAlso oVoce.ItemShortcut.Key = e.KeyData AndAlso oVoce.Visible AndAlso oVoce.Enabled Then
                e.SuppressKeyPress = True
                oVoce.PerformClick()
                Return
            End If
        Next
    End Sub
End Class

''' <summary>A toolbar; Strip is the ToolStrip the manager shows for it.</summary>
Public Class NTSBar
    Inherits Bar

    ''' <summary>
    ''' Set once by NTSSetToolTip. EndInit reapplies it after each rebuild, so the tooltips survive
    ''' a new EndInit.
    ''' </summary>
    Private bToolTip As Boolean

    Public Property BarName As String = ""
    Public Property DockCol As Integer
    Public Property DockRow As Integer
    Public Property DockStyle As BarDockStyle
    Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    Public ReadOnly Property OptionsBar As New BarOptions
    Public Property Text As String = ""
    ''' <summary>
    ''' One ToolStrip per bar, kept for the bar's life; EndInit empties and refills it.
    ''' </summary>
    Public ReadOnly Property Strip As New ToolStrip

    ''' <summary>Each button shows its caption as tooltip.</summary>
    Public Sub NTSSetToolTip()
        bToolTip = True
        NTSApplicaToolTip()
    End Sub

    ''' <summary>
    ''' Only entries tagged with a button item get a tooltip; separators carry no Tag.
    ''' </summary>
    Friend Sub NTSApplicaToolTip()
        If Not bToolTip Then Return
        For Each tsVoce As ToolStripItem In Strip.Items
            If TypeOf tsVoce.Tag Is NTSBarButtonItem Then tsVoce.ToolTipText = CType(tsVoce.Tag, NTSBarButtonItem).Caption
        Next
    End Sub
End Class

''' <summary>A bar button; its ToolStrip items follow Caption, Glyph, Visible and Enabled.</summary>
Public Class NTSBarButtonItem
    Inherits BarItem

    ''' <summary>
    ''' Every ToolStrip entry built for this item, since one item may be linked in several bars.
    ''' Aggiorna keeps them all in step.
    ''' </summary>
    Friend ReadOnly aVoci As New List(Of ToolStripItem)
    Private strCaption As String = ""
    Private imgGlyph As Image
    Private strGlyphPath As String = ""
    Private bVisible As Boolean = True
    Private bEnabled As Boolean = True

    Public Property Id As Integer
    Public Property ItemShortcut As BarShortcut
    Public Property Name As String = ""

    Public Property Caption As String
        Get
            Return strCaption
        End Get
        Set(ByVal value As String)
            strCaption = If(value, "")
            Aggiorna()
        End Set
    End Property

    Public Property Glyph As Image
        Get
            Return imgGlyph
        End Get
        Set(ByVal value As Image)
            imgGlyph = value
            Aggiorna()
        End Set
    End Property

    ''' <summary>Loads Glyph from that file when it exists (otherwise Glyph stays as it is).</summary>
    Public Property GlyphPath As String
        Get
            Return strGlyphPath
        End Get
        Set(ByVal value As String)
            strGlyphPath = If(value, "")
            Try
                ' Backslashes become the platform separator, so paths written Windows-style also
                ' resolve under Mono. The image is copied to a new Bitmap and the loaded one
                ' disposed, so the file is not held open. Any error leaves Glyph unchanged.
                Dim strFile As String = strGlyphPath.Replace("\"c, IO.Path.DirectorySeparatorChar)
                If IO.File.Exists(strFile) Then
                    Using img As Image = Image.FromFile(strFile)
                        Glyph = New Bitmap(img)
                    End Using
                End If
            Catch ex As Exception
            End Try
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

    Public Property Enabled As Boolean
        Get
            Return bEnabled
        End Get
        Set(ByVal value As Boolean)
            bEnabled = value
            Aggiorna()
        End Set
    End Property

    ''' <summary>
    ''' Available, not Visible, is set so a hidden item also leaves no gap in the strip. The tooltip
    ''' is rewritten only where one was already set, that is on bars that called NTSSetToolTip.
    ''' </summary>
    Friend Overridable Sub Aggiorna()
        For Each tsVoce As ToolStripItem In aVoci
            tsVoce.Text = strCaption
            tsVoce.Image = imgGlyph
            tsVoce.Available = bVisible
            tsVoce.Enabled = bEnabled
            If tsVoce.ToolTipText <> "" Then tsVoce.ToolTipText = strCaption
        Next
    End Sub
End Class

''' <summary>A menu entry; with NTSIsCheckBox a click toggles Checked.</summary>
Public Class NTSBarMenuItem
    Inherits NTSBarButtonItem

    Private bChecked As Boolean

    Public Property NTSIsCheckBox As Boolean

    Public Property Checked As Boolean
        Get
            Return bChecked
        End Get
        Set(ByVal value As Boolean)
            bChecked = value
            Aggiorna()
        End Set
    End Property

    ''' <summary>
    ''' Checked is toggled before the base call, so click handlers already see the new state.
    ''' </summary>
    Protected Overrides Sub OnItemClick(ByVal e As ItemClickEventArgs)
        If NTSIsCheckBox Then Checked = Not Checked
        MyBase.OnItemClick(e)
    End Sub

    ''' <summary>
    ''' After the common update, the check mark is copied to whichever kind of ToolStrip entry was
    ''' built, menu item or button.
    ''' </summary>
    Friend Overrides Sub Aggiorna()
        MyBase.Aggiorna()
        For Each tsVoce As ToolStripItem In aVoci
            If TypeOf tsVoce Is ToolStripMenuItem Then CType(tsVoce, ToolStripMenuItem).Checked = bChecked
            If TypeOf tsVoce Is ToolStripButton Then CType(tsVoce, ToolStripButton).Checked = bChecked
        Next
    End Sub
End Class

''' <summary>A drop-down of the bar holding the items of its links.</summary>
Public Class NTSBarSubItem
    Inherits NTSBarButtonItem

    ''' <summary>
    ''' Read by the manager's AggiungiVoci to fill this item's drop-down.
    ''' </summary>
    Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    Public Property PaintStyle As BarItemPaintStyle
End Class

Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

''' <summary>What the NTS controls share: the tooltip with the description and the appearance.</summary>
Friend Module NTSCTRL
    ''' <summary>
    ''' ThreadStatic gives each thread its own ToolTip, created on first use and shared by every NTS
    ''' control of that thread.
    ''' </summary>
    <ThreadStatic> Private ttNTS As ToolTip

    Friend Sub NTSImpostaTooltip(ByVal ctrl As Control, ByVal strTesto As String)
        If ttNTS Is Nothing Then ttNTS = New ToolTip
        ttNTS.SetToolTip(ctrl, strTesto)
    End Sub

    ''' <summary>
    ''' Only parts whose Use flag is set are copied, so an AppearanceObject left at its defaults
    ''' changes nothing.
    ''' </summary>
    Friend Sub NTSApplicaAppearance(ByVal ctrl As Control, ByVal oApp As AppearanceObject)
        Try
            If oApp.Options.UseBackColor Then ctrl.BackColor = oApp.BackColor
            If oApp.Options.UseForeColor Then ctrl.ForeColor = oApp.ForeColor
            If oApp.Options.UseFont AndAlso oApp.Font IsNot Nothing Then ctrl.Font = oApp.Font
        Catch ex As ArgumentException
            ' a colour the control cannot take (transparent on a text box) is left out
        End Try
    End Sub
End Module

Public Class NTSLabel
    Inherits Label

    Private strTooltip As String = ""

    Public Property NTSDbField As String = ""

    Public Property Tooltip As String
        Get
            Return strTooltip
        End Get
        Set(ByVal value As String)
            ' Nothing becomes an empty string, and only a non-empty text is passed to the shared
            ' ToolTip.
            strTooltip = If(value, "")
            If strTooltip <> "" Then NTSImpostaTooltip(Me, strTooltip)
        End Set
    End Property

    ' Mono draws no text in a label lower than a line of its font: such a label is made that high.
    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        MyBase.SetBoundsCore(x, y, width, Math.Max(height, AltezzaMinima()), specified)
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        ' A larger font raises the minimum without any new bounds request, so the height is
        ' checked again here.
        If Height < AltezzaMinima() Then Height = AltezzaMinima()
    End Sub

    ''' <summary>
    ''' Font height plus 1 without a border and plus 5 with one; a Font.Height of 13 gives 14 or 18.
    ''' </summary>
    Private Function AltezzaMinima() As Integer
        Return Font.Height + If(BorderStyle = BorderStyle.None, 1, 5)
    End Function
End Class

Public Class NTSGroupBox
    Inherits GroupBox
    Implements ISupportInitialize

    Public ReadOnly Property Appearance As New AppearanceObject

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' The appearance is applied at EndInit, after the designer has filled Appearance.
    ''' </summary>
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        NTSApplicaAppearance(Me, Appearance)
    End Sub
End Class

Public Class NTSPanel
    Inherits Panel
    Implements ISupportInitialize

    Private nBorderStyle As BorderStyles

    Public ReadOnly Property Appearance As New AppearanceObject
    Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    Public Property NTSActiveTrasparency As Boolean

    Public Shadows Property BorderStyle As BorderStyles
        Get
            Return nBorderStyle
        End Get
        Set(ByVal value As BorderStyles)
            nBorderStyle = value
            ' The DevExpress value is kept for the getter. Every style other than NoBorder maps to
            ' FixedSingle.
            MyBase.BorderStyle = If(value = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        NTSApplicaAppearance(Me, Appearance)
    End Sub
End Class

''' <summary>What check box and option button share: the checked value and the description.</summary>
Public MustInherit Class NTSCheckEdit
    Inherits CheckEdit

    Public Property NTSCheckValue As String = "S"

    Public Property EditValue As Object
        Get
            Return Checked
        End Get
        Set(ByVal value As Object)
            ' A string checks the box only when it equals NTSCheckValue exactly, so with "S", "s"
            ' unchecks. Other values go through CBool, so Nothing is False and 1 is True.
            Checked = If(TypeOf value Is String, CStr(value) = NTSCheckValue, CBool(value))
        End Set
    End Property

    ' The description given by NTSSetParam (the field's help), shown as tooltip.
    Public Property NTSDescription As String = ""

    Protected Sub NTSSetParam(ByVal strText As String, ByVal strCheckValue As String)
        NTSDescription = strText
        NTSImpostaTooltip(Me, strText)
        NTSCheckValue = strCheckValue
    End Sub
End Class

''' <summary>Check box: checked means NTSCheckValue, unchecked NTSUnCheckValue.</summary>
Public Class NTSCheckBox
    Inherits NTSCheckEdit

    ''' <summary>
    ''' Stored with the checked value by NTSSetParam. EditValue itself returns the Boolean Checked,
    ''' not these strings.
    ''' </summary>
    Public Property NTSUnCheckValue As String = "N"

    Public Overloads Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
        NTSSetParam(strText, strCheckValue)
        NTSUnCheckValue = strUnCheckValue
    End Sub
End Class

''' <summary>
''' Option button: checking it unchecks the other NTSRadioButtons of the same parent (their
''' CheckedChanged is raised first); clicking a checked one leaves it checked.
''' </summary>
Public Class NTSRadioButton
    Inherits NTSCheckEdit

    Public Sub New()
        ' With AutoCheck off, the editor's own click toggle never unchecks; OnClick below sets
        ' Checked instead.
        AutoCheck = False
    End Sub

    Public Overloads Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal strCheckValue As String)
        NTSSetParam(strText, strCheckValue)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Not Checked Then Checked = True
        MyBase.OnClick(e)
    End Sub

    ' Drawn as an option button (round mark) instead of a check box.
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' A 13-pixel mark centred vertically, with the text 4 pixels to its right. At a height of
        ' 21 the mark starts at y 4.
        Dim nLato As Integer = 13
        ' ButtonState.Normal is 0, so the two halves combine as flags; checked and disabled gives
        ' Checked Or Inactive.
        Dim nStato As ButtonState = If(Checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive)
        ControlPaint.DrawRadioButton(e.Graphics, New Rectangle(0, (ClientSize.Height - nLato) \ 2, nLato, nLato), nStato)
        TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(nLato + 4, 0, ClientSize.Width - nLato - 4, ClientSize.Height), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        If Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(nLato + 2, 1, ClientSize.Width - nLato - 3, ClientSize.Height - 2))
    End Sub

    ''' <summary>
    ''' Only siblings under the same Parent are cleared, so buttons in different containers stay
    ''' independent. A cleared sibling re-enters here with Checked False and skips the loop.
    ''' </summary>
    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        If Checked AndAlso Parent IsNot Nothing Then
            For Each c As Control In Parent.Controls
                If c IsNot Me AndAlso TypeOf c Is NTSRadioButton AndAlso CType(c, NTSRadioButton).Checked Then CType(c, NTSRadioButton).Checked = False
            Next
        End If
        MyBase.OnCheckedChanged(e)
    End Sub
End Class

''' <summary>Common base of the NTS text boxes (numeric, date, string).</summary>
Public Class NTSTextBox
    Inherits TextBox

    Public ReadOnly Property Properties As New RepositoryItemTextEdit
    Public Property NTSDbField As String = ""
    Public Property NTSForzaVisZoom As Boolean
    Public Property NTSOldValue As String = ""

    Public Sub New()
        ' Changes made to Properties by the designer or code are copied onto the TextBox through
        ' ApplicaProperties.
        AddHandler Properties.Changed, AddressOf ApplicaProperties
    End Sub

    ' The description given by NTSSetParam (the field's help), shown as tooltip.
    Public Property NTSDescription As String = ""

    Private Sub ApplicaProperties(ByVal sender As Object, ByVal e As EventArgs)
        NTSApplicaAppearance(Me, Properties.Appearance)
        If Properties.MaxLength > 0 Then MaxLength = Properties.MaxLength
        ' Only a Far alignment changes TextAlign, to Right. Other alignments leave it as it is.
        If Properties.Appearance.Options.UseTextOptions AndAlso Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far Then TextAlign = HorizontalAlignment.Right
    End Sub
End Class

''' <summary>Numeric box: digits only, written in NTSFormat when left (empty gives "0").</summary>
Public Class NTSTextBoxNum
    Inherits NTSTextBox

    Public Property NTSFormat As String = ""

    Public Property EditValue As Object
        Get
            Return Text
        End Get
        Set(ByVal value As Object)
            Text = If(value Is Nothing, "", value.ToString())
        End Set
    End Property

    Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal strFormat As String, ByVal nLen As Integer, ByVal dMin As Decimal, ByVal dMax As Decimal)
        NTSDescription = strText
        NTSImpostaTooltip(Me, strText)
        NTSFormat = strFormat
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Only digits, control keys and the characters - , . are let through as typed.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse "-,.".IndexOf(e.KeyChar) >= 0) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    ''' <summary>
    ''' On leaving, an empty box becomes "0". A numeric text is rewritten with NTSFormat; with
    ''' "000", "7" becomes "007". Non-numeric text such as "-" stays as typed.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If Text.Trim() = "" Then
            Text = "0"
        ElseIf NTSFormat <> "" AndAlso IsNumeric(Text) Then
            Text = CDec(Text).ToString(NTSFormat)
        End If
        MyBase.OnLeave(e)
    End Sub
End Class

''' <summary>Date box: takes dd/MM/yyyy (also d/M/yy, ddMMyyyy) and writes it as dd/MM/yyyy when left.</summary>
Public Class NTSTextBoxData
    Inherits NTSTextBox

    ''' <summary>
    ''' The formats are tried with the invariant culture. Text matching none of them stays as typed.
    ''' A match is rewritten with leading zeros and four-digit year.
    ''' </summary>
    Private Shared ReadOnly aFormati() As String = {"dd/MM/yyyy", "d/M/yyyy", "d/M/yy", "ddMMyyyy", "ddMMyy"}

    Public Sub NTSSetParam(ByVal oMenu As CLE__MENU, ByVal strText As String, ByVal b As Boolean)
        NTSDescription = strText
        NTSImpostaTooltip(Me, strText)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Only digits, control keys and '/' are let through as typed.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "/"c) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Dim dtData As Date
        If Date.TryParseExact(Text.Trim(), aFormati, CultureInfo.InvariantCulture, DateTimeStyles.None, dtData) Then
            Text = dtData.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If
        MyBase.OnLeave(e)
    End Sub
End Class

Public Class NTSTextBoxStr
    Inherits NTSTextBox
End Class

''' <summary>
''' Drop-down list bound to DataSource/ValueMember/DisplayMember. SelectedValue may be set with
''' the value's text ("2" selects the row whose ValueMember is 2). Binding raises no
''' SelectedIndexChanged.
''' </summary>
Public Class NTSComboBox
    Inherits ComboBox

    ''' <summary>
    ''' True while DataSource, ValueMember or DisplayMember is being set. It holds back the
    ''' shadowing SelectedIndexChanged that binding causes, while the base event still fires.
    ''' </summary>
    Private bCollega As Boolean
    Public Shadows Event SelectedIndexChanged As EventHandler

    Public ReadOnly Property Properties As New RepositoryItemComboBox
    Public Property NTSDbField As String = ""

    Public Sub New()
        DropDownStyle = ComboBoxStyle.DropDownList
        AddHandler Properties.Changed, AddressOf ApplicaProperties
    End Sub

    ' The description given by NTSSetParam (the field's help), shown as tooltip.
    Public Property NTSDescription As String = ""

    Public Sub NTSSetParam(ByVal strText As String)
        NTSDescription = strText
        NTSImpostaTooltip(Me, strText)
    End Sub

    Public Shadows Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            bCollega = True
            Try
                MyBase.DataSource = value
            Finally
                bCollega = False
            End Try
        End Set
    End Property

    Public Shadows Property ValueMember As String
        Get
            Return MyBase.ValueMember
        End Get
        Set(ByVal value As String)
            bCollega = True
            Try
                MyBase.ValueMember = value
            Finally
                bCollega = False
            End Try
        End Set
    End Property

    Public Shadows Property DisplayMember As String
        Get
            Return MyBase.DisplayMember
        End Get
        Set(ByVal value As String)
            bCollega = True
            Try
                MyBase.DisplayMember = value
            Finally
                bCollega = False
            End Try
        End Set
    End Property

    Public Shadows Property SelectedValue As Object
        Get
            ' Reads the ValueMember of the selected item itself; an index outside the list gives
            ' Nothing.
            If SelectedIndex < 0 OrElse SelectedIndex >= Items.Count Then Return Nothing
            Return FilterItemOnProperty(Items(SelectedIndex), ValueMember)
        End Get
        Set(ByVal value As Object)
            ' Values are compared as text, so 2 and "2" select the same row and the first matching
            ' row wins. Nothing compares as an empty string. No match clears the selection when
            ' the list has items.
            Dim strValue As String = If(value Is Nothing, "", value.ToString())
            For i As Integer = 0 To Items.Count - 1
                If Convert.ToString(FilterItemOnProperty(Items(i), ValueMember)) = strValue Then
                    SelectedIndex = i
                    Return
                End If
            Next
            If Items.Count > 0 Then SelectedIndex = -1
        End Set
    End Property

    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        If Not bCollega Then RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

    Private Sub ApplicaProperties(ByVal sender As Object, ByVal e As EventArgs)
        NTSApplicaAppearance(Me, Properties.Appearance)
        ' The DevExpress row count is capped at 100. A value of 0 or less leaves MaxDropDownItems
        ' as it is.
        If Properties.DropDownRows > 0 Then MaxDropDownItems = Math.Min(Properties.DropDownRows, 100)
    End Sub
End Class

Public Class NTSButton
    Inherits Button

    Public Property ImageText As String = ""
    Public Property NTSContextMenu As Object

    ' Mono leaves out the caption of a button lower than its font plus the borders
    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        MyBase.SetBoundsCore(x, y, width, Math.Max(height, Font.Height + 10), specified)
    End Sub
End Class

''' <summary>Tab control whose pages with PageEnabled False cannot be selected.</summary>
Public Class NTSTabControl
    Inherits TabControl
    Implements ISupportInitialize

    Public Property SelectedTabPage As NTSTabPage
        Get
            Return TryCast(SelectedTab, NTSTabPage)
        End Get
        Set(ByVal value As NTSTabPage)
            ' Nothing, or a page not in this control, is ignored.
            If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
        End Set
    End Property

    Public Property SelectedTabPageIndex As Integer
        Get
            Return SelectedIndex
        End Get
        Set(ByVal value As Integer)
            SelectedIndex = value
        End Set
    End Property

    Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
        ' The cancel is set before the base raises Selecting, so handlers already see e.Cancel
        ' True for a disabled page.
        If TypeOf e.TabPage Is NTSTabPage AndAlso Not CType(e.TabPage, NTSTabPage).PageEnabled Then e.Cancel = True
        MyBase.OnSelecting(e)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>Tab page: PageEnabled False disables its content and keeps it from being selected.</summary>
Public Class NTSTabPage
    Inherits DevExpress.XtraTab.XtraTabPage

    Private bPageEnabled As Boolean = True

    Public ReadOnly Property Appearance As New AppearanceObject

    Public Property PageEnabled As Boolean
        Get
            Return bPageEnabled
        End Get
        Set(ByVal value As Boolean)
            bPageEnabled = value
            ' Enabled follows PageEnabled, so the page's child controls are disabled too. Enable
            ' below is the same setting under another name.
            Enabled = value
        End Set
    End Property

    Public Property Enable As Boolean
        Get
            Return PageEnabled
        End Get
        Set(ByVal value As Boolean)
            PageEnabled = value
        End Set
    End Property
End Class

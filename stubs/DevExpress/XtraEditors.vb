' Stand-in for the DevExpress WinForms controls (XtraEditors), which no registry here serves: the check editor and the editors' settings, on System.Windows.Forms.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>
    ''' ButtonPredefines holds only Combo in this stub, while the DevExpress enum also has Ellipsis,
    ''' Glyph, Close and other kinds.
    ''' </summary>
    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
    End Enum

    Public Enum TextEditStyles
        DisableTextEditor
    End Enum

    Public Enum BorderStyles
        NoBorder
    End Enum

    Public Class EditorButton
        Public ReadOnly Property Kind As ButtonPredefines

        Public Sub New(Optional ByVal nKind As ButtonPredefines = ButtonPredefines.Combo)
            Kind = nKind
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' The settings of an editor (its Properties). Between BeginInit and EndInit the editor is
    ''' loading: it raises no change events, and EndInit applies the settings (Changed).
    ''' </summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Private nInit As Integer

        Public Event Changed As EventHandler

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoHeight As Boolean = True

        Public ReadOnly Property IsLoading As Boolean
            Get
                Return nInit > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            nInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If nInit > 0 Then nInit -= 1
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            If nInit = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private strCaption As String = ""

        Public Property CheckStyle As CheckStyles

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private nMaxLength As Integer

        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property Buttons As New List(Of EditorButton)

        Public Property MaxLength As Integer
            Get
                Return nMaxLength
            End Get
            Set(ByVal value As Integer)
                nMaxLength = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemTextEdit

        Public Property DropDownRows As Integer = 7
        Public Property TextEditStyle As TextEditStyles
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' A check box that shows Properties.Caption as its text. While its Properties are loading
    ''' (designer code) it raises no CheckedChanged.
    ''' </summary>
    Public Class CheckEdit
        Inherits CheckBox

        ''' <summary>
        ''' CheckEdit derives from the WinForms CheckBox in this stub, unlike DevExpress, where it
        ''' derives from BaseCheckEdit and paints itself; Checked and CheckedChanged here are the
        ''' CheckBox ones.
        ''' </summary>
        Public ReadOnly Property Properties As New RepositoryItemCheckEdit

        Public Sub New()
            AddHandler Properties.Changed, AddressOf ApplicaProperties
        End Sub

        Public Overrides Property Text As String
            Get
                If Properties Is Nothing Then Return MyBase.Text
                Return Properties.Caption
            End Get
            Set(ByVal value As String)
                If Properties IsNot Nothing Then Properties.Caption = value
                MyBase.Text = value
            End Set
        End Property

        Private Sub ApplicaProperties(ByVal sender As Object, ByVal e As EventArgs)
            MyBase.Text = Properties.Caption
            If Properties.Appearance.Options.UseBackColor Then BackColor = Properties.Appearance.BackColor
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Properties.IsLoading Then Return
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

End Namespace

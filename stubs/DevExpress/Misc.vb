' Stand-in for the DevExpress WinForms controls (Utils, LookAndFeel, XtraTab), which no registry here serves: the appearance object, the look-and-feel settings and the tab page, on System.Windows.Forms.

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Far
    End Enum

    Public Enum WordWrap
        NoWrap
        Wrap
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Colours, font, image and text options of a control or of a part of it (Header: a tab's header).</summary>
    Public Class AppearanceObject
        Private oHeader As AppearanceObject

        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property Image As Image
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public ReadOnly Property Header As AppearanceObject
            Get
                If oHeader Is Nothing Then oHeader = New AppearanceObject
                Return oHeader
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        UltraFlat
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

End Namespace

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage
    End Class

End Namespace

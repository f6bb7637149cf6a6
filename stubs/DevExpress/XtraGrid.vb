' Stand-in for the DevExpress WinForms controls (XtraGrid), which no registry here serves: the grid's base types, options and enums, on System.Windows.Forms.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    Public Enum ColumnFilterMode
        DisplayText
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>
    ''' GridColumn has an empty body in this stub, unlike the DevExpress column, which carries
    ''' FieldName, Caption, Visible and its options.
    ''' </summary>
    Public Class GridColumn
        Inherits Component
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As DefaultBoolean
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class BaseView
        Inherits Component
    End Class

    ''' <summary>Asks whether a row may be saved: setting Allow to False refuses it.</summary>
    Public Class RowAllowEventArgs
        Inherits EventArgs

        Public Property Allow As Boolean = True
    End Class

    Public Enum ShowFilterPanelMode
        Never
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GroupFooterShowMode
        Hidden
    End Enum

    Public Enum NewItemRowPosition
        Bottom
    End Enum

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowGroupPanel As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
    End Class

End Namespace

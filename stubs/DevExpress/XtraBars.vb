' Stand-in for the DevExpress WinForms controls (XtraBars), which no registry here serves: the bar types the forms use, on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        Top
    End Enum

    Public Enum BarItemPaintStyle
        CaptionInMenu
    End Enum

    Public Class Bar
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>An item of a bar: PerformClick (a click on its button or its shortcut) raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public Sub PerformClick()
            OnItemClick(New ItemClickEventArgs)
        End Sub

        Protected Overridable Sub OnItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub
    End Class

    ''' <summary>The area along an edge of the form that holds the bars.</summary>
    Public Class BarDockControl
        Inherits Control
    End Class

    ''' <summary>A link of an item in a bar or sub menu; BeginGroup puts a separator before it.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean

        Public Sub New(ByVal oItem As BarItem, Optional ByVal bBeginGroup As Boolean = False)
            Item = oItem
            BeginGroup = bBeginGroup
        End Sub
    End Class

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys

        Public Sub New(ByVal nKey As Keys)
            Key = nKey
        End Sub
    End Class

End Namespace

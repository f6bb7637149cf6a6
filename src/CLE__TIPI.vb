''' <summary>Parameters a program is called with (carried by the menu, read by no field here).</summary>
Public Class CLE__CLDP
End Class

''' <summary>Controls shared between programs opened together.</summary>
Public Class CLE__EVNT
End Class

''' <summary>Extra keys handed to a zoom.</summary>
Public Class CLE__PATB
    Public strCodPdc As String = ""
End Class

''' <summary>An event raised by an entity to its form.</summary>
Public Class NTSEventArgs
    Inherits EventArgs
    Public TipoEvento As String
    Public Message As String

    Public Sub New(ByVal strTipoEvento As String, ByVal strMessage As String)
        TipoEvento = strTipoEvento
        Message = strMessage
    End Sub
End Class

Public Class CLEGROUPBY
    ''' <summary>Fills dtDest with the distinct values of the given fields of dtSource.</summary>
    Public Sub NTSGroupBy(ByVal dtSource As DataTable, ByVal dtDest As DataTable, ByVal strFields As String, ByVal strFilter As String, ByVal strOrder As String)
        Dim aFields() As String = Array.ConvertAll(strFields.Split(","c), Function(s) s.Trim())
        dtDest.Merge(New DataView(dtSource, strFilter, strOrder, DataViewRowState.CurrentRows).ToTable(True, aFields))
    End Sub
End Class

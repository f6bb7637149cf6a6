Option Strict Off
Option Explicit On

Imports SytaVan.CLN__STD
Imports System.Data.SqlClient
Imports System.Type
Imports SytaVan.CLS__CPAZ
Imports SytaVan.CLS_CGCNRIC
Imports SytaVan.CLS_MALTSTDO
Imports SytaVan.CLS__MENUDIN
Imports SytaVan.CLS_LIBERALUC

Partial Public Class FRMCGBILC
    Inherits FRM__CHIL

    Public Overridable Sub StampaGriglia(ByVal bUnica As Boolean)
        Try
            ' The second argument is always False here; bUnica passes through unchanged.
            StampaGriglia(bUnica, False)
        Catch ex As Exception
            Dim sError As String
            ' The error is logged and not rethrown, so callers never see the exception.
            sError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

' Adds three routines to the form: optional printing of the journal entries produced by the
' current run, resetting of the temporary tables used during processing, and a check of the print
' options. StampaMovimentiPreliminari builds one selection formula from the company, the operator
' name held in oCleBilc and the run date. It then applies that formula to every report slot
' returned by the menu's report initialiser and runs each one. Every routine passes exceptions to
' GestError instead of rethrowing them.
Imports System.Windows.Forms

Imports SytaVan.CLN__STD
Imports SytaVan.CLN_SQL
Imports SytaVan.CLS__CPL
Imports SytaVan.CLS_PRNOTE
Imports SytaVan.CLS_PNFIELD

Partial Public Class FRMCGBILC
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Controls whether StampaMovimentiPreliminari prints anything; when unchecked it prints
    ''' nothing and still reports success.
    ''' </summary>
    Public WithEvents ckStpMovInt As NTSCheckBox

#Region "Stampa movimenti precedenti"

    Public Overridable Function StampaMovimentiPreliminari(ByVal strDitta As String, ByVal strDtFielab As String) As Boolean

        Dim lNumCopie As Integer = 0
        Dim strFormula As String = ""

        Dim aRep As Object
        Dim i As Integer

        Try

            ' Nothing to print counts as success, so a caller checking the result carries on.
            If Not ckStpMovInt.Checked Then

                StampaMovimentiPreliminari = True

                Exit Function
            End If

            ' Selects entries of the company flagged pn_integr 'S', recorded by the operator name
            ' in oCleBilc.strOpNomeElab, on the date strDtFielab; ConvStrRpt and ConvDataRpt turn
            ' the values into report-formula literals.
            strFormula = "{prinot.codditt} = " + ConvStrRpt(strDitta) + _
                         " And {prinot.pn_integr} = 'S'" + _
                         " And {prinot.pn_opnome} = " + ConvStrRpt(oCleBilc.strOpNomeElab) + _
                         " And {prinot.pn_datreg} = " + ConvDataRpt(strDtFielab)

            aRep = oMenu.ReportPEInit(strDitta, Me, "BSCGSTPN", _
                                       "Reports1", " ", 0, 0, "BSCGSTPN.RPT", False, "VISUALIZZA/STAMPA PRIMA NOTA", False)

            ' Nothing means the report could not be initialised, and the function returns False.
            If aRep Is Nothing Then

                StampaMovimentiPreliminari = False

                Exit Function
            End If

            ' aRep is read as a two-dimensional array with one column per report; row 0 holds the
            ' report handle and row 2 the formula template that CrpeResolveFormula combines with
            ' strFormula. The loop starts at column 1, so column 0 is never used.
            For i = 1 To UBound(CType(aRep, Array), 2)

                lNumCopie = oMenu.PESetSelectionFormula(NTSCInt(CType(aRep, Array).GetValue(0, i)), _
                                                        CrpeResolveFormula(Me, CStr(CType(aRep, Array).GetValue(2, i)), strFormula))
                lNumCopie = oMenu.ReportPEVai(NTSCInt(CType(aRep, Array).GetValue(0, i)))

            Next i

            StampaMovimentiPreliminari = True

        Catch ex As Exception
            Dim strError As String
            strError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

            ' Leaving here keeps the default result False, so a failed print reads as failure.
            Exit Function
        End Try

    End Function

#End Region 'Stampa

#Region " Custom"

    Public Overridable Sub SvuotaTmpTable()

        ' The calls share one Try, so an exception in any call skips every reset after it; TSALDIC
        ' is reset once per instance id, lIITSaldic through lIITSaldic12.
        Try

            '***** Svuotamento tabella tmp TBILANC *******
            oMenu.ResetTblInstId("TBILANC", False, lIITBilanc)
            '***** Svuotamento tabella tmp TTVARIRAP *******
            oMenu.ResetTblInstId("TTVARIRAP", False, lIITTvarirap)

            '***** Svuotamento tabella tmp TSALDIC *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic2)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic3)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic4)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic5)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic6)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic7)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic8)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic9)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic10)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic11)
            '***** Svuotamento tabella TSALDIC tmp *******
            oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic12)


        Catch Err As Exception
            Dim strError As String
            strError = GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Function CheckSelection() As Boolean

        Dim strError As String

        Try


            ' Monthly print with accruals also requires the calculation at the start date;
            ' otherwise the user is warned and the check fails.
            If ckMensilizzato.Checked And _
               ckRatei.Checked And _
               Not ckRateiDatIni.Checked Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130392760670068894, _
                                "Attenzione!" & vbCrLf & _
                                "Se selezionato il Tipo di stampa '|" & ckMensilizzato.Text & "|'" & vbCrLf & _
                                "selezionare anche 'Esegui il calcolo anche alla data di inizio elaborazione'."))

                CheckSelection = False

                Exit Function
            End If


            CheckSelection = True

        Catch Err As Exception
            ' After an error the function keeps its default False, so the selection is treated as
            ' invalid.
            strError = GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function


#End Region 'Custom

End Class 'FRMCGBILC

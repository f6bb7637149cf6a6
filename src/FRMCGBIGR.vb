' Shows account balances from the TSALDIC table in a grid, one balance section at a time, with an
' optional layout of up to twelve monthly balance columns. Init stores the menu and firm and
' builds the controls. InitEntity must then supply oCleBilc before Load runs, because Load asks it
' for the data set and the code structure. Load writes a formatted code into each row and builds
' arSez, the list of signed section codes. FiltraSezione then filters the binding source to
' arSez(nSezCorr), and the toolbar moves nSezCorr. The open button passes the focused account to
' another child form, and FormClosing releases the instance ids when the form is not modal.
Imports SytaVan.CLN__STD
Imports SytaVan.CLS__STD

Partial Public Class FRMCGBIGR
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Entity that fills dsBigr and supplies strStrutturaCodiciConto; Load uses it without a null
    ''' check, so it must be set through InitEntity first.
    ''' </summary>
    Public oCleBilc As CLECGBILC
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Expected to hold table "TSALDIC" after the entity call in Load; FiltraSezione selects from
    ''' that table directly, bypassing the grid filter.
    ''' </summary>
    Public dsBigr As DataSet
    ''' <summary>
    ''' Sits between TSALDIC and the grid; FiltraSezione changes only its Sort and Filter, so the
    ''' underlying rows stay whole.
    ''' </summary>
    Public dcBigr As New BindingSource

    ''' <summary>
    ''' Instance ids passed to the entity: the non-monthly call uses only this first one, the
    ''' monthly call uses all twelve, and FormClosing resets every one of them for TSALDIC when
    ''' bNoModal is set.
    ''' </summary>
    Public lIITSaldic As Integer = 0
    Public lIITSaldic2 As Integer = 0
    Public lIITSaldic3 As Integer = 0
    Public lIITSaldic4 As Integer = 0
    Public lIITSaldic5 As Integer = 0
    Public lIITSaldic6 As Integer = 0
    Public lIITSaldic7 As Integer = 0
    Public lIITSaldic8 As Integer = 0
    Public lIITSaldic9 As Integer = 0
    Public lIITSaldic10 As Integer = 0
    Public lIITSaldic11 As Integer = 0
    Public lIITSaldic12 As Integer = 0

    ''' <summary>
    ''' Chooses the monthly entity call and the monthly column layout; only sasaldo1 to sasaldo12
    ''' exist, so at most twelve month columns can be labelled.
    ''' </summary>
    Public bMensilizzato As Boolean = False
    ''' <summary>
    ''' Number of month columns that Load captions and shows, counted from strDataInizio.
    ''' </summary>
    Public nMesi As Integer = 0
    ''' <summary>
    ''' Passed to the monthly entity call; tlbApri also uses it to start the opened period at the
    ''' month start for rows of the "CONTO ECONOMICO" section.
    ''' </summary>
    Public bSaldoMensile As Boolean = False
    ''' <summary>
    ''' Date string for the first month column; Load parses it with NTSCDate and steps it forward
    ''' one month per column.
    ''' </summary>
    Public strDataInizio As String = ""

    ''' <summary>
    ''' These two flags and nRiepiloga are passed to both entity calls unchanged.
    ''' </summary>
    Public nTipoStampa As Integer = 0
    Public bStampaSaldizero As Boolean = False

    Public nRiepiloga As Integer = 0

    ''' <summary>
    ''' Written into the parameter string built by tlbApri, left-padded with zeros to four
    ''' characters.
    ''' </summary>
    Public nEscomp As Integer = 0
    ''' <summary>
    ''' Default start and end dates for tlbApri; each is padded to ten characters, and monthly mode
    ''' may replace them.
    ''' </summary>
    Public strDatIni As String = ""
    Public strDatFin As String = ""
    Public strPnint As String = ""

    ''' <summary>
    ''' Index into arSez of the section on screen; the navigation handlers keep it between 0 and
    ''' arSez.Count - 1.
    ''' </summary>
    Public nSezCorr As Integer = 0
    ''' <summary>
    ''' When True, FiltraSezione only sorts, so every section is shown together; Load hides the top
    ''' panel and the print button, and the print title stays empty.
    ''' </summary>
    Public bUnicaGriglia As Boolean = False
    ''' <summary>
    ''' Signed section codes in display order: SA_SEZBIL with a '+' group sign is kept as is, and
    ''' with '-' it is negated (section 2 with '-' becomes -2).
    ''' </summary>
    Public arSez As New List(Of Integer)

    ''' <summary>
    ''' Passed negated to RunChild as its modal flag, and makes FormClosing release the instance
    ''' ids.
    ''' </summary>
    Public bNoModal As Boolean = False

    ''' <summary>
    ''' Instance ids for TBILANC and TTVARIRAP, reset by FormClosing only when bNoModal is True.
    ''' </summary>
    Public lIITBilanc As Integer = 0
    Public lIITTvarirap As Integer = 0

    ''' <summary>
    ''' Sets menu, application and firm, then creates the controls; the caller then uses InitEntity
    ''' and sets the public fields before the form loads.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta means the application's current firm is used.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        ' Controls are created here, so the MinimumSize set next is the designed size.
        Call InitializeComponent()

        ' Stops the user shrinking the form below its designed size.
        Me.MinimumSize = Me.Size
        Return True

    End Function

    ''' <summary>
    ''' Stores the entity and routes its RemoteEvent to GestisciEventiEntity; this has to happen
    ''' before Load, which calls the entity.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleBilc As CLECGBILC)
        oCleBilc = cleBilc
        AddHandler oCleBilc.RemoteEvent, AddressOf Me.GestisciEventiEntity
    End Sub

    ''' <summary>
    ''' Frees the binding source and data set; the empty Catch covers an early close, where Dispose
    ''' can throw (dsBigr may still be Nothing) without interrupting closing.
    ''' </summary>
    Public Overridable Sub FRMCGBIGR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            dcBigr.Dispose()
            dsBigr.Dispose()

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Loads the data and adds codes to it, builds the section list, then shows the first section
    ''' or the single grid and sets up the month columns.
    ''' </summary>
    Public Overridable Sub FRMCGBIGR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strSottoStringa As String
        Dim codice As String = ""
        Dim codicemese As String = ""

        Dim strErrore As String
        Dim nRowsBigr As Integer = -1
        Dim i As Integer
        Dim tblBigr As New DataTable

        Dim pUtil As New CLEGROUPBY

        Dim dbRow As DataRow
        Dim strNomeCampoMeseCorrente As String = ""

        Dim intindiceArBigr As Integer
        Dim data As Date
        Dim nFine As Integer


        Try

            ' Column parameters must be set before the grid is bound below.
            Call InitControls()

            ' If the entity returns False the form closes at once, and FormClosed still runs.
            If bMensilizzato = False Then
                If oCleBilc.ApriStampaGriglia(DittaCorrente, lIITSaldic, nTipoStampa, bStampaSaldizero, nRiepiloga, dsBigr) = False Then
                    Me.Close()
                    Exit Sub
                End If
            Else
                If oCleBilc.ApriStampaGrigliaMensilizzato(DittaCorrente, lIITSaldic, lIITSaldic2, lIITSaldic3, lIITSaldic4, lIITSaldic5, lIITSaldic6, lIITSaldic7, lIITSaldic8, lIITSaldic9, lIITSaldic10, lIITSaldic11, lIITSaldic12, nTipoStampa, bStampaSaldizero, nRiepiloga, bSaldoMensile, dsBigr, nMesi) = False Then
                    Me.Close()
                    Exit Sub
                End If
            End If


            ' The grid always shows TSALDIC through dcBigr, so section filters act on the binding
            ' source and not on the table.
            dcBigr.DataSource = dsBigr.Tables("TSALDIC")
            dsBigr.AcceptChanges()

            grBigr.DataSource = dcBigr

            ' The grid is disabled for editing, but column sorting and filtering stay on.
            GctlSetRoules()
            grvBigr.Enabled = False

            grvBigr.EnableColumnSortFilter()

            ' For each row whose SA_TIPO is not "Y", joins the non-zero parts with dots, each
            ' zero-padded to a width set by the code structure; for example, structure "A" with
            ' group 1, class 2, mastro 3 and sotcon 45 gives "01.02.03.00045".
            For i = 0 To dsBigr.Tables("TSALDIC").Rows.Count - 1

                If dsBigr.Tables("TSALDIC").Rows(i)("SA_TIPO").ToString() <> "Y" Then

                    Select Case oCleBilc.strStrutturaCodiciConto
                        Case "A"
                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO").ToString.PadLeft(2, "0")
                                codice = strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE").ToString.PadLeft(2, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO").ToString.PadLeft(2, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON").ToString.PadLeft(5, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                        ' Structure "B" has no class part: group 2, mastro 3 and sotcon 6 digits,
                        ' so 1, 12 and 345 give "01.012.000345".
                        Case "B"
                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO").ToString.PadLeft(2, "0")
                                codice = strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO").ToString.PadLeft(3, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON").ToString.PadLeft(6, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                        ' Structure "C" uses widths 2, 2, 1 and 6; a width of 1 never pads,
                        ' because a non-zero value always has at least one digit.
                        Case "C"
                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO").ToString.PadLeft(2, "0")
                                codice = strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE").ToString.PadLeft(2, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO").ToString.PadLeft(1, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON").ToString.PadLeft(6, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                        ' Structure "D" uses widths 2, 3, 1 and 5.
                        Case "D"
                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO").ToString.PadLeft(2, "0")
                                codice = strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE").ToString.PadLeft(3, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO").ToString.PadLeft(1, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON").ToString.PadLeft(5, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                        ' Structure "S" uses widths 2, 3, 2 and 4.
                        Case "S"
                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_GRUPPO").ToString.PadLeft(2, "0")
                                codice = strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_CLASSE").ToString.PadLeft(3, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_MASTRO").ToString.PadLeft(2, "0")
                                codice = codice & "." & strSottoStringa
                            End If

                            If NTSCInt(dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON")) <> 0 Then
                                strSottoStringa = dsBigr.Tables("TSALDIC").Rows(i)("SA_SOTCON").ToString.PadLeft(4, "0")
                                codice = codice & "." & strSottoStringa
                            End If
                    End Select
                    ' Rows are written even for a structure letter not listed above, which takes
                    ' codice as it stands.
                    dsBigr.Tables("TSALDIC").Rows(i)("xxCodice") = codice

                End If
            Next

            ' Marks the written codes as accepted, so they are not left as pending row changes.
            dsBigr.Tables("TSALDIC").AcceptChanges()

            ' Fills tblBigr from TSALDIC keyed on SA_SEZBIL and SA_SEGNOGRUPPO; the loop below
            ' reads those two columns from it.
            pUtil.NTSGroupBy(dsBigr.Tables("TSALDIC"), tblBigr, "SA_SEZBIL, SA_SEGNOGRUPPO", "", "SA_SEZBIL, SA_SEGNOGRUPPO")

            ' Sorts by section, then by sign descending; this order becomes the navigation order
            ' of arSez.
            Dim drV() As DataRow = tblBigr.Select("", "SA_SEZBIL asc, SA_SEGNOGRUPPO desc")

            'SI SISTEMA
            For intindiceArBigr = 0 To drV.Length - 1
                dbRow = drV(intindiceArBigr)
                ' Any sign other than "+" is treated as negative.
                If dbRow("SA_SEGNOGRUPPO").ToString = "+" Then
                    arSez.Add(NTSCInt(dbRow("SA_SEZBIL")))
                Else
                    arSez.Add(NTSCInt(dbRow("SA_SEZBIL")) * -1)
                End If
            Next

            '''''' DA QUI IN AVANTI GERARCHIZZA PER SEZIONE
            If arSez.Count = 0 Then
                ' With no sections there is nothing to show, so the form closes.
                Me.Close()
                Exit Sub
            End If


            ' Always starts from the first section; in single-grid mode the section controls are
            ' hidden because no section is picked.
            nSezCorr = 0
            If bUnicaGriglia Then
                pnTop.Visible = False
                tlbStampaVideo.Visible = False
            End If

            FiltraSezione()

            ' A non-monthly layout hides all twelve month columns; a monthly one instead hides the
            ' single balance totals and the section total label.
            If bMensilizzato = False Then
                sasaldo1.Visible = False
                sasaldo2.Visible = False
                sasaldo3.Visible = False
                sasaldo4.Visible = False
                sasaldo5.Visible = False
                sasaldo6.Visible = False
                sasaldo7.Visible = False
                sasaldo8.Visible = False
                sasaldo9.Visible = False
                sasaldo10.Visible = False
                sasaldo11.Visible = False
                sasaldo12.Visible = False
            Else
                lbSaldo.Visible = False
                SATOTDARE.Visible = False
                SATOTAVERE.Visible = False

                '- imposto visibilità e nome delle colonne mese----------------------------------
                '- nome colonna relativa al mese "n" = "sasaldo" + NTSCStr(n) ex. sasaldo1, sasaldo2...
                '------------------------------------------------------------------------------
                codice = strDataInizio
                ' The loop runs zero times when nMesi is 0, leaving the month columns with their
                ' InitControls captions.
                nFine = nMesi

                ' Each pass captions column sasaldo{i} as a month abbreviation, a slash and the
                ' four-digit year; for example, a start date in November captions sasaldo1 "Nov/",
                ' sasaldo2 "Dic/", and sasaldo3 "Gen/" with the following year.
                For i = 1 To nFine

                    data = NTSCDate(codice)
                    Select Case data.Month
                        Case 1
                            strNomeCampoMeseCorrente = "Gen"
                        Case 2
                            strNomeCampoMeseCorrente = "Feb"
                        Case 3
                            strNomeCampoMeseCorrente = "Mar"
                        Case 4
                            strNomeCampoMeseCorrente = "Apr"
                        Case 5
                            strNomeCampoMeseCorrente = "Mag"
                        Case 6
                            strNomeCampoMeseCorrente = "Giu"
                        Case 7
                            strNomeCampoMeseCorrente = "Lug"
                        Case 8
                            strNomeCampoMeseCorrente = "Ago"
                        Case 9
                            strNomeCampoMeseCorrente = "Set"
                        Case 10
                            strNomeCampoMeseCorrente = "Ott"
                        Case 11
                            strNomeCampoMeseCorrente = "Nov"
                        Case 12
                            strNomeCampoMeseCorrente = "Dic"
                    End Select

                    codicemese = "sasaldo"
                    ' i starts at 1, so the number is always added to the column name.
                    If i > 0 Then codicemese = codicemese & NTSCStr(i)
                    grvBigr.Columns(codicemese).Caption = strNomeCampoMeseCorrente & "/" & NTSCStr(NTSCDate(codice).Year)
                    grvBigr.Columns(codicemese).Visible = True
                    ' Tag 0 keeps these columns out of the hiding loop that follows.
                    grvBigr.Columns(codicemese).Tag = 0
                    ' The next month is kept as a short date string and parsed again on the next
                    ' pass, so the string format must suit NTSCDate.
                    data = DateAdd(DateInterval.Month, 1, NTSCDate(codice))
                    codice = data.ToShortDateString()
                Next

                'QUESTO CICLO E' NECESSARIO PER LE VIRGOLETTE RIPETUTE INSERITE 
                'DAI METODI PROVVISORI DELLA GRIGLIA PER NON FAR VEDERE 
                'LE COLONNE SCELTE COLLEGANDOSI ALL'ANAGRAFICA
                For i = 0 To grvBigr.Columns.Count - 1
                    If NTSCInt(grvBigr.Columns(i).Tag) = 1 Then
                        grvBigr.Columns(i).Visible = False
                    End If
                Next

            End If


            '''''Fine Gerarchizzazione per Sezione

        Catch excErr As Exception

            ' Any failure in loading is reported through GestError and the form stays open.
            strErrore = GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Only a non-modal form releases its instance ids; all fourteen are reset, including TSALDIC
    ''' ids still at 0 in non-monthly mode.
    ''' </summary>
    Public Overridable Sub FRMCGBIGR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim strErrore As String

        Try
            If bNoModal Then
                oMenu.ResetTblInstId("TBILANC", False, lIITBilanc)
                oMenu.ResetTblInstId("TTVARIRAP", False, lIITTvarirap)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic2)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic3)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic4)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic5)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic6)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic7)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic8)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic9)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic10)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic11)
                oMenu.ResetTblInstId("TSALDIC", False, lIITSaldic12)
            End If
        Catch excErr As Exception
            strErrore = GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Sets toolbar icons, grid and column captions, formats and ranges; it is bracketed by
    ''' InitControlsBeginEndInit False and True, with the True call placed after the Try so it runs
    ''' even after an error.
    ''' </summary>
    Public Sub InitControls()

        Dim ExcError As Exception
        Dim strErrore As String

        InitControlsBeginEndInit(Me, False)

        Try

            ' Icon paths are in their own Try, so a failure here does not stop the column setup.
            Try
                tlbPrimo.GlyphPath = oApp.ChildImageDir & "\movefirst.gif"
                tlbPrecedente.GlyphPath = oApp.ChildImageDir & "\moveprevious.gif"
                tlbSuccessivo.GlyphPath = oApp.ChildImageDir & "\movenext.gif"
                tlbUltimo.GlyphPath = oApp.ChildImageDir & "\movelast.gif"
                tlbApri.GlyphPath = oApp.ChildImageDir & "\open.gif"
                tlbStampaVideo.GlyphPath = oApp.ChildImageDir & "\prnscreen.gif"
                tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
            Catch ExcError
            End Try

            tlbMain.NTSSetToolTip()

            ' Captions come from oApp.Tr using a numeric key and a default text.
            grvBigr.NTSSetParam(oMenu, oApp.Tr(Me, 128230021210976533, "VISUALIZZAZIONE BILANCIO"))

            ''''BILANCIO GRID''''''

            xxCodice.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230021211132628, "Descrizione"), 30, True)
            ' SA_CONTO is the account number that tlbApri and FiltraSezione test against 0.
            SA_CONTO.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230021211288723, "Codice"), 3)
            SA_DESCR.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230021211444818, "Descrizione"), 30, True)
            ' All amount columns share the application amount format and the same value limits.
            SA_SALDO.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230021211600913, "Saldo"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)

            SATOTDARE.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230021211757008, "Saldo dare"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            SATOTAVERE.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230021211913103, "Saldo avere"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            SA_DESSEZ.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230021212069198, "Descrizione sezione"), 30, True)
            SA_DESGRU.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230021212225293, "Descrizione gruppo"), 30, True)

            ' These captions are placeholders; Load overwrites them for the month columns in use.
            sasaldo1.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130166252600937847, "Saldo 1"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo2.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427278057014, "Saldo 2"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo3.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427299627899, "Saldo 3"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo4.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427334449889, "Saldo 4"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo5.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427353559994, "Saldo 5"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo6.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427373431769, "Saldo 6"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo7.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427393391429, "Saldo 7"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo8.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427412218349, "Saldo 8"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo9.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427432510019, "Saldo 9"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo10.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427452186494, "Saldo 10"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo11.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427475720144, "Saldo 11"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)
            sasaldo12.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130165427493433854, "Saldo 12"), oApp.FormatImporti, 15, -99999999999999D, 999999999999999D)


            ' Crss4 078 '''''
            xxCodice.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            SA_CONTO.NTSSetParamZoom("")

            ' Runs last, so a script sees the controls already configured.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ExcError
            strErrore = GestError(ExcError, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

    ''' <summary>
    ''' Jumps to the first section; in single-grid mode FiltraSezione just re-sorts.
    ''' </summary>
    Public Overridable Sub tlbPrimo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPrimo.ItemClick
        Try

            nSezCorr = 0
            FiltraSezione()

        Catch excErr As Exception
            GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbPrecedente_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPrecedente.ItemClick
        Try

            ' The guard keeps nSezCorr from going below 0.
            If nSezCorr > 0 Then
                nSezCorr -= 1
                FiltraSezione()
            End If

        Catch excErr As Exception
            GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbSuccessivo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSuccessivo.ItemClick
        Try

            ' The guard keeps nSezCorr below arSez.Count.
            If nSezCorr < arSez.Count - 1 Then
                nSezCorr += 1
                FiltraSezione()
            End If

        Catch excErr As Exception
            GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbUltimo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbUltimo.ItemClick
        Try

            ' Moves to the last section; arSez is never empty here, because Load closes the form
            ' when it is.
            nSezCorr = arSez.Count - 1
            FiltraSezione()

        Catch excErr As Exception
            GestError(excErr, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens BSCGPART for the focused account; in monthly mode, with a month column focused, the
    ''' period narrows to that month.
    ''' </summary>
    Public Overridable Sub tlbApri_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick

        Dim intMese As Integer = 0
        Dim datinistampa As String = ""
        Dim datfinstampa As String = ""

        Dim strErrore As String

        Dim strmese As String

        Dim vtcpl As String = ""

        ' Dates are padded to ten characters so each field in the parameter string has a fixed
        ' width.
        datinistampa = strDatIni.PadRight(10)
        datfinstampa = strDatFin.PadRight(10)

        Try

            ' Rows with a zero account number are summary rows, so the user gets an error message
            ' and nothing opens.
            If NTSCInt(grvBigr.GetRowCellValue(grvBigr.FocusedRowHandle, SA_CONTO)) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127942504085486743, "La visualizzazione dei movimenti è possibile solo su righe di tipo clienti, fornitori o sottoconti"))
                Exit Sub
            End If

            If bMensilizzato Then
                With grvBigr.FocusedColumn
                    If .Equals(sasaldo1) Or .Equals(sasaldo2) Or .Equals(sasaldo3) Or .Equals(sasaldo4) Or .Equals(sasaldo5) Or .Equals(sasaldo6) Or .Equals(sasaldo7) Or .Equals(sasaldo8) Or .Equals(sasaldo9) Or .Equals(sasaldo10) Or .Equals(sasaldo11) Or .Equals(sasaldo12) Then
                        ' Relies on the caption format from Load: the first three letters give the
                        ' month and the last four characters the year, so "Mar/" plus a year gives
                        ' month 3 and the date "01/03/" plus that year.
                        strmese = Strings.Left(grvBigr.FocusedColumn.Caption.ToLower, 3)
                        If strmese = "gen" Then
                            intMese = 1
                        ElseIf strmese = "feb" Then
                            intMese = 2
                        ElseIf strmese = "mar" Then
                            intMese = 3
                        ElseIf strmese = "apr" Then
                            intMese = 4
                        ElseIf strmese = "mag" Then
                            intMese = 5
                        ElseIf strmese = "giu" Then
                            intMese = 6
                        ElseIf strmese = "lug" Then
                            intMese = 7
                        ElseIf strmese = "ago" Then
                            intMese = 8
                        ElseIf strmese = "set" Then
                            intMese = 9
                        ElseIf strmese = "ott" Then
                            intMese = 10
                        ElseIf strmese = "nov" Then
                            intMese = 11
                        ElseIf strmese = "dic" Then
                            intMese = 12
                        End If
                        ' The start date moves to the first of the month only for monthly balances
                        ' in the "CONTO ECONOMICO" section; otherwise strDatIni stays.
                        If bSaldoMensile = True And grvBigr.GetRowCellValue(grvBigr.FocusedRowHandle, SA_DESSEZ).ToString = "CONTO ECONOMICO" Then
                            datinistampa = IntSetDate("01/" & Strings.Right("0" & NTSCStr(intMese), 2) & "/" & Strings.Right(grvBigr.FocusedColumn.Caption.ToLower, 4))
                        End If
                        ' The end date is always the last day of the chosen month.
                        datfinstampa = FineMese(IntSetDate("01/" & Strings.Right("0" & NTSCStr(intMese), 2) & "/" & Strings.Right(grvBigr.FocusedColumn.Caption.ToLower, 4)))
                    End If
                End With
            End If

            ' Fields are separated by semicolons: "A", nEscomp in four digits, thirty spaces,
            ' start and end dates of ten characters, then the account twice as both the lower and
            ' upper bound, zero-padded to nine (account 1234 becomes "000001234"), and finally
            ' "0".
            vtcpl = "A;" & nEscomp.ToString.PadLeft(4, "0") & ";" & "".PadLeft(30) & ";" & datinistampa.PadRight(10) & ";" & datfinstampa.PadRight(10) & ";" & grvBigr.GetRowCellValue(grvBigr.FocusedRowHandle, SA_CONTO).ToString.Trim.PadLeft(9, "0") & ";" & grvBigr.GetRowCellValue(grvBigr.FocusedRowHandle, SA_CONTO).ToString.Trim.PadLeft(9, "0") & ";0;"

            ' Opens modally unless this form itself is non-modal.
            oMenu.RunChild("BSCGPART", "CLSCGPART", "", Me.DittaCorrente, "", "", Nothing, vtcpl, Not bNoModal, True)

        Catch ErrExec As Exception
            strErrore = GestError(ErrExec, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid as shown; outside single-grid mode the title is the section name and its
    ''' total on two lines.
    ''' </summary>
    Public Overridable Sub tlbStampaVideo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaVideo.ItemClick

        Dim ExcError As Exception
        Dim strErrore As String
        Dim title As String = ""

        Try

            If bUnicaGriglia = False Then
                title = lbSezione.Text & vbCrLf & lbSaldo.Text
            End If

            grvBigr.NTSPrintPreview(title, "")

        Catch ExcError
            strErrore = GestError(ExcError, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        Guida()
    End Sub

    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows section arSez(nSezCorr): sets the heading, filters the rows to that section and sign,
    ''' and totals the section balance into lbSaldo.
    ''' </summary>
    Public Overridable Sub FiltraSezione()

        Dim i As Integer = 0
        Dim pSelRows() As DataRow
        Dim SaldoSezione As Decimal = 0

        Dim ExcError As Exception
        Dim strErrore As String

        Try

            ' In single-grid mode only the sort is applied, and no filter, heading or total is
            ' set.
            If bUnicaGriglia Then
                dcBigr.Sort = "SA_GRUPPO, SA_CLASSE, SA_MASTRO, SA_SOTCON"
                Exit Sub
            End If

            ' The sign picks the side of a section; a value outside ±1 to ±4 leaves the previous
            ' heading in place.
            Select Case arSez(nSezCorr)
                Case 1
                    lbSezione.Text = oApp.Tr(Me, 127942558127830493, "STATO PATRIMONIALE - ATTIVITA'")

                Case -1
                    lbSezione.Text = oApp.Tr(Me, 127942558166892993, "STATO PATRIMONIALE - PASSIVITA'")

                Case 2
                    lbSezione.Text = oApp.Tr(Me, 127942558187517993, "CONTO ECONOMICO - COMPONENTI NEGATIVI")

                Case -2
                    lbSezione.Text = oApp.Tr(Me, 127942558208142993, "CONTO ECONOMICO - COMPONENTI POSITIVI")

                Case 3
                    lbSezione.Text = oApp.Tr(Me, 127942558247830493, "CONTI D'ORDINE - ATTIVI")

                Case -3
                    lbSezione.Text = oApp.Tr(Me, 127942558270330493, "CONTI D'ORDINE - PASSIVI")

                Case 4
                    lbSezione.Text = oApp.Tr(Me, 127942558289080493, "CONTI RIEPILOGATIVI - COMPONENTI DARE")

                Case -4
                    lbSezione.Text = oApp.Tr(Me, 127942558316267993, "CONTI RIEPILOGATIVI - COMPONENTI AVERE")

            End Select

            dcBigr.Sort = "SA_GRUPPO, SA_CLASSE, SA_MASTRO, SA_SOTCON"

            ' The filter is built from the absolute value plus the sign; for example, -2 gives
            ' "SA_SEZBIL = 2 AND SA_SEGNOGRUPPO = '-'".
            If arSez(nSezCorr) > 0 Then
                dcBigr.Filter = "SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '+'"
            Else
                dcBigr.Filter = "SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '-'"
            End If

            ' RowCount reflects the filter just applied, so an empty section clears the total.
            If grvBigr.RowCount > 0 Then

                If arSez(nSezCorr) > 0 Then
                    ' The total first uses rows with no account but a non-zero SA_CODMAST, so
                    ' accounts are not counted twice.
                    pSelRows = dsBigr.Tables("TSALDIC").Select("SA_CONTO = 0 AND SA_CODMAST <> 0 AND SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '+'")
                Else
                    pSelRows = dsBigr.Tables("TSALDIC").Select("SA_CONTO = 0 AND SA_CODMAST <> 0 AND SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '-'")
                End If

                ' If the section has no such rows, the total is taken from the account rows
                ' themselves.
                If pSelRows.Length = 0 Then
                    If arSez(nSezCorr) > 0 Then
                        pSelRows = dsBigr.Tables("TSALDIC").Select("SA_CONTO <> 0 AND SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '+'")
                    Else
                        pSelRows = dsBigr.Tables("TSALDIC").Select("SA_CONTO <> 0 AND SA_SEZBIL = " & Math.Abs(arSez(nSezCorr)).ToString & " AND SA_SEGNOGRUPPO = '-'")
                    End If
                End If

                ' Rows with a '-' group sign are subtracted, so a '-' section with balances 100
                ' and 50 totals -150.
                For i = 0 To pSelRows.Length - 1
                    If NTSCStr(pSelRows(i)("sa_segnogruppo")) = "+" Then
                        SaldoSezione += NTSCDec(pSelRows(i)("SA_SALDO"))
                    Else
                        SaldoSezione += NTSCDec(pSelRows(i)("SA_SALDO")) * -1
                    End If
                Next

                ' The total is formatted with the application amount format before it is shown.
                lbSaldo.Text = oApp.Tr(Me, 127942559065955493, "TOTALE --> ") & IntSetNum(SaldoSezione.ToString(oApp.FormatImporti))
            Else
                lbSaldo.Text = ""
            End If

        Catch ExcError
            strErrore = GestError(ExcError, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class

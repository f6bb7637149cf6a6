Imports System.Globalization
Imports System.IO

''' <summary>
''' Standard routines of the framework: error handling, conversions, entity creation and the
''' helpers that build report formulas.
''' </summary>
Public Module CLN__STD
    ''' <summary>
    ''' The exact formats are tried in this order. "5/3/24" matches d/M/yy and gives 5 March 2024,
    ''' while ISO text such as "2024-03-05" needs the last format.
    ''' </summary>
    Private ReadOnly aFormatiData() As String = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "d/M/yy", "yyyy-MM-dd"}

    ''' <summary>Writes the exception to the error log, shows it and returns its message.</summary>
    Public Function GestError(ByVal ex As Exception, ByVal frm As Object, Optional ByVal s As String = "", Optional ByVal strInfoError As String = "",
                              Optional ByVal strLogFile As String = "", Optional ByVal bShow As Boolean = True) As String
        ' An application is found only when frm is a FRM__CHIL. Otherwise there is no default log
        ' file, and the message appears in a plain MessageBox.
        Dim oApp As CLE__APP = If(TypeOf frm Is FRM__CHIL, CType(frm, FRM__CHIL).oApp, Nothing)
        Dim strMsg As String = ex.Message
        If strLogFile = "" AndAlso oApp IsNot Nothing Then strLogFile = oApp.ErrorLogFile
        Try
            If strLogFile <> "" Then
                ' Each log line holds the timestamp, the form's type name, s and the full
                ' exception with its stack trace. A failed write is swallowed, so logging cannot
                ' stop the message from showing.
                File.AppendAllText(strLogFile, Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & If(frm IsNot Nothing, TypeName(frm), "") & " " & s & " " & ex.ToString() & vbCrLf)
            End If
        Catch
        End Try
        If bShow Then
            If oApp IsNot Nothing Then oApp.MsgBoxErr(strMsg) Else MessageBox.Show(strMsg)
        End If
        Return strMsg
    End Function

    ''' <summary>
    ''' Creates the entity of a library by reflection: class "BExxxxxx" of library "BNxxxxxx" is
    ''' class CLExxxxxx of this program.
    ''' </summary>
    Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strLib As String, ByVal strClass As String,
                                   ByRef oEntity As Object, ByRef strErr As String, Optional ByVal b As Boolean = False,
                                   Optional ByVal s1 As String = "", Optional ByVal s2 As String = "") As Boolean
        ' "BECGBILC" gives "SytaVan.CLECGBILC", and a name without the "BE" prefix just gets "CLE"
        ' in front. Only this assembly is searched, and strLib appears only in the error text.
        Dim strName As String = "SytaVan.CLE" & If(strClass.StartsWith("BE"), strClass.Substring(2), strClass)
        Dim t As Type = GetType(CLN__STD).Assembly.GetType(strName)
        If t Is Nothing Then
            strErr = "Classe " & strClass & " della libreria " & strLib & " non trovata"
            Return False
        End If
        Try
            ' Needs a public parameterless constructor. On failure oEntity is left untouched and
            ' strErr gets the message.
            oEntity = Activator.CreateInstance(t)
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

#Region " Conversioni "
    Public Function NTSCStr(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return o.ToString()
    End Function

    Public Function NTSCDec(ByVal o As Object) As Decimal
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        If TypeOf o Is String Then
            Dim d As Decimal
            ' A string is first parsed in the current culture. If that fails, Val reads its
            ' leading number with "." as the decimal point: "12abc" gives 12 and "abc" gives 0.
            If Decimal.TryParse(CStr(o), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            Return CDec(Val(o))
        End If
        Try
            ' Other types go through CDec, and any failed conversion, overflow included, gives 0.
            Return CDec(o)
        Catch
            Return 0
        End Try
    End Function

    Public Function NTSCInt(ByVal o As Object) As Integer
        ' Fix truncates toward zero: 2.7 gives 2 and -2.7 gives -2. CInt still throws outside the
        ' Integer range.
        Return CInt(Fix(NTSCDec(o)))
    End Function

    Public Function NTSCDate(ByVal o As Object) As Date
        If o Is Nothing OrElse IsDBNull(o) Then Return Date.MinValue
        If TypeOf o Is Date Then Return CDate(o)
        Dim d As Date
        ' The exact formats come first and then a general parse in the current culture. Text that
        ' fails both gives Date.MinValue.
        If Date.TryParseExact(o.ToString().Trim(), aFormatiData, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        If Date.TryParse(o.ToString(), d) Then Return d
        Return Date.MinValue
    End Function

    ''' <summary>A date as the forms hold it, "dd/MM/yyyy".</summary>
    Public Function IntSetDate(ByVal s As String) As String
        If s.Trim() = "" Then Return ""
        ' Only blank text gives "". Unparseable text gives the MinValue date, 01/01/0001, and "/"
        ' in the format is written as the current culture's date separator.
        Return NTSCDate(s).ToString("dd/MM/yyyy")
    End Function

    Public Function FineMese(ByVal s As String) As String
        Dim d As Date = NTSCDate(s)
        ' "15/02/2024" gives "29/02/2024". An unparseable date becomes MinValue, so the result is
        ' "31/01/0001".
        Return New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month)).ToString("dd/MM/yyyy")
    End Function

    ''' <summary>A number as the forms show it, in the current culture.</summary>
    Public Function IntSetNum(ByVal s As String) As String
        Return NTSCDec(s).ToString("#,##0.00")
    End Function

    ''' <summary>A number written with the decimal point, as SQL and the report formulas want it.</summary>
    Public Function CDblSQL(ByVal s As String) As String
        ' The number is read in the current culture and written in the invariant one. With an
        ' Italian culture, "1.234,5" gives "1234.5".
        Return NTSCDec(s).ToString(CultureInfo.InvariantCulture)
    End Function
#End Region

#Region " Formule dei report "
    Public Function ConvStrRpt(ByVal s As String) As String
        ' Wraps the text in quotes and doubles each inner quote: O'Neil gives 'O''Neil'.
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Public Function ConvDataRpt(ByVal s As String) As String
        Dim d As Date = NTSCDate(s)
        ' "05/03/2024" gives "Date(2024,3,5)", with no leading zeros. Unparseable text gives
        ' "Date(1,1,1)".
        Return "Date(" & d.Year & "," & d.Month & "," & d.Day & ")"
    End Function

    ''' <summary>Joins the report's own selection formula with the one the program builds.</summary>
    Public Function CrpeResolveFormula(ByVal frm As Object, ByVal strReportFormula As String, ByVal strFormula As String) As String
        ' When either formula is blank the other is returned alone. Otherwise both are joined, so
        ' "a" and "b" give "(a) And (b)".
        If NTSCStr(strReportFormula).Trim() = "" Then Return strFormula
        If strFormula.Trim() = "" Then Return strReportFormula
        Return "(" & strReportFormula & ") And (" & strFormula & ")"
    End Function
#End Region

    Public Sub NTSProcessStart(ByVal strExe As String, ByVal strArgs As String)
        ' The program name is passed as both the program and the class, with no title.
        Programs.ChildProgram.Run(strExe, strExe, "", strArgs)
    End Sub
End Module

' Stand-in for the report print engine (a renderer, not rebuilt): a job records formulas, selection formula and sort fields and writes them to a text file.
Imports System.IO
Imports System.Text

Namespace PrintEngine

  Public Class PrintJob
    Public Shared Property PrinterName As String = "Stampante predefinita"
    Private Shared ReadOnly oLock As New Object

    Private ReadOnly strDitta, strReport, strTitolo, strCartella As String
    Private ReadOnly nDestin As Integer
    Private ReadOnly lFormule As New List(Of KeyValuePair(Of String, String))
    Private strSelezione As String = ""
    Private ReadOnly dicSort As New SortedDictionary(Of Integer, KeyValuePair(Of String, Integer))

    Public Sub New(company As String, reportFile As String, title As String, destination As Integer, folder As String)
      strDitta = If(company, "")
      strReport = If(reportFile, "")
      strTitolo = If(title, "")
      nDestin = destination
      strCartella = If(folder, "")
    End Sub

    Public Function SetFormula(name As String, value As String) As Integer
      Dim i As Integer = lFormule.FindIndex(Function(k) String.Equals(k.Key, name, StringComparison.OrdinalIgnoreCase))
      If i >= 0 Then name = lFormule(i).Key
      Dim kv As New KeyValuePair(Of String, String)(name, value)
      If i >= 0 Then lFormule(i) = kv Else lFormule.Add(kv)
      Return 0
    End Function

    Public Function SetSelectionFormula(formula As String) As Integer
      strSelezione = If(formula, "")
      Return 0
    End Function

    Public Function SetNthSortField(n As Integer, field As String, direction As Integer) As Integer
      dicSort(n) = New KeyValuePair(Of String, Integer)(field, direction)
      Return 0
    End Function

    Private Function GetText() As String
      Dim sb As New StringBuilder
      sb.AppendLine("Report: " & strReport)
      sb.AppendLine("Titolo: " & strTitolo)
      sb.AppendLine("Ditta: " & strDitta)
      sb.AppendLine("Destinazione: " & nDestin.ToString)
      sb.AppendLine("Stampante: " & PrinterName)
      sb.AppendLine("Formule:")
      For Each kv As KeyValuePair(Of String, String) In lFormule
        sb.AppendLine(kv.Key & " = " & kv.Value)
      Next
      sb.AppendLine("Formula di selezione:")
      sb.AppendLine(strSelezione)
      sb.AppendLine("Ordinamento:")
      For Each kv As KeyValuePair(Of Integer, KeyValuePair(Of String, Integer)) In dicSort
        sb.AppendLine(kv.Key.ToString & ": " & kv.Value.Key & " (" & kv.Value.Value.ToString & ")")
      Next
      Return sb.ToString
    End Function

    ' Writes the job into the folder (next free running number) and returns the file path.
    Public Function Start() As String
      Dim strBase As String = strReport.Substring(strReport.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
      If strBase.Contains(".") Then strBase = strBase.Substring(0, strBase.LastIndexOf("."c))
      strBase = Pulisci(strBase) & "_" & Pulisci(strDitta) & "_"
      Dim strTesto As String = GetText()
      Dim strFile As String
      SyncLock oLock
        Directory.CreateDirectory(strCartella)
        Dim n As Integer = 1
        Do
          strFile = Path.Combine(strCartella, strBase & n.ToString("000") & ".txt")
          n += 1
        Loop While File.Exists(strFile)
        File.WriteAllText(strFile, strTesto, New UTF8Encoding(False))
      End SyncLock
      If nDestin = 0 Then
        Dim frm As New Form With {.Text = strTitolo, .Size = New Size(700, 500), .StartPosition = FormStartPosition.CenterScreen}
        Dim tb As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .BackColor = SystemColors.Window, .ForeColor = SystemColors.WindowText,
                                    .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = strTesto}
        frm.Controls.Add(tb)
        AddHandler frm.Shown, Sub() tb.Select(0, 0)
        frm.Show()
      End If
      Return strFile
    End Function

    Private Shared Function Pulisci(s As String) As String
      For Each c As Char In Path.GetInvalidFileNameChars
        s = s.Replace(c, "_"c)
      Next
      Return s.Replace("\"c, "_"c).Trim
    End Function
  End Class

  Public Class PrinterSetup
    Public Shared Function Show(owner As IWin32Window) As DialogResult
      Using frm As New Form With {.Text = "Imposta stampante", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False,
                                  .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = If(owner Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent),
                                  .ClientSize = New Size(360, 100)}
        Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .Location = New Point(12, 30), .Width = 336}
        Try
          For Each s As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cb.Items.Add(s)
          Next
        Catch
          ' no printing system: the name can still be typed
        End Try
        If Not cb.Items.Contains(PrintJob.PrinterName) Then cb.Items.Insert(0, PrintJob.PrinterName)
        cb.Text = PrintJob.PrinterName
        Dim btOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(192, 64)}
        Dim btAnnulla As New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel, .Location = New Point(273, 64)}
        frm.Controls.AddRange(New Control() {New Label With {.Text = "Stampante:", .Location = New Point(12, 10), .AutoSize = True}, cb, btOk, btAnnulla})
        frm.AcceptButton = btOk
        frm.CancelButton = btAnnulla
        Dim r As DialogResult = If(owner Is Nothing, frm.ShowDialog(), frm.ShowDialog(owner))
        If r = DialogResult.OK AndAlso cb.Text.Trim <> "" Then PrintJob.PrinterName = cb.Text.Trim
        Return r
      End Using
    End Function
  End Class

End Namespace

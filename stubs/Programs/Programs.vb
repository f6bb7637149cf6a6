' Stand-in for the suite's other programs that this module starts (FRMCGDSDI company data, BSCGGRAT accruals, BSCECALC depreciation, BSVEPNSX allocations, BSCGPART ledger) and for notepad: a window showing what was received.
Imports System.IO

Namespace Programs

  Public Class ChildProgram
    Inherits Form

    Private ReadOnly strProgram, strCompany, strParameters As String

    Public ReadOnly Property Program As String
      Get
        Return strProgram
      End Get
    End Property

    Public ReadOnly Property Company As String
      Get
        Return strCompany
      End Get
    End Property

    Public ReadOnly Property Parameters As String
      Get
        Return strParameters
      End Get
    End Property

    Private Sub New(program As String, title As String, company As String, parameters As String)
      strProgram = If(program, "")
      strCompany = If(company, "")
      strParameters = If(parameters, "")
      Dim strTesto As String
      ' Notepad itself opens the file for editing, but here the program "notepad", matched without
      ' regard to case, only shows the file's text read-only, and a file that cannot be read shows
      ' the error message as its text.
      If strProgram.Equals("notepad", StringComparison.OrdinalIgnoreCase) Then
        Text = Path.GetFileName(strParameters) & " - notepad"
        Try
          strTesto = File.ReadAllText(strParameters)
        Catch ex As Exception
          strTesto = "Impossibile aprire " & strParameters & ": " & ex.Message
        End Try
      Else
        Text = strProgram & If(String.IsNullOrEmpty(title), "", " - " & title)
        strTesto = "Programma: " & strProgram & vbCrLf & "Titolo: " & title & vbCrLf & "Ditta: " & strCompany & vbCrLf &
                   "Parametri:" & vbCrLf & "[" & strParameters & "]"
      End If
      Size = New Size(640, 400)
      StartPosition = FormStartPosition.CenterScreen
      Dim tb As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .BackColor = SystemColors.Window, .ForeColor = SystemColors.WindowText,
                                  .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = strTesto}
      Controls.Add(tb)
      AddHandler Shown, Sub() tb.Select(0, 0)
    End Sub

    Public Shared Function Run(program As String, title As String, company As String, parameters As String) As ChildProgram
      Dim frm As New ChildProgram(program, title, company, parameters)
      frm.Show()
      Return frm
    End Function
  End Class

End Namespace

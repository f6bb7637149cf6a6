Public Class AperturaTests
    <Fact>
    Public Sub FRMCGBILC_LeggeLaDittaERipristinaLeImpostazioni()
        Dim oMenu As CLE__MENU = NuovoMenu()
        ' Options are stored before opening so Load reads them; this class does not derive from
        ' ProvaRipristinata, so the Finally writes "0" back rather than any earlier value.
        oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "1")
        oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Patrimoniale", "20100002")
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(oMenu, "DEMO")
        Try
            ' the remembered offset account is checked at Load against the application's company
            Assert.Equal({"20100002", "UTILE D'ESERCIZIO"}, {frm.edContrSp.Text, frm.lbContrSp.Text})
            ' No message means the remembered account was accepted for the company DEMO.
            Assert.Empty(Messaggi(oMenu))
            Assert.Equal("PDC1", frm.dttDitta.Rows(0)("tb_azcodpcon").ToString())
            Assert.Contains("DEMO", frm.Text)
            Assert.True(frm.ckStBilancio.Checked)
            Assert.True(frm.lIITSaldic12 > frm.lIITSaldic)
            Assert.Equal(3, frm.tsBilc.TabPages.Count)
        Finally
            frm.Close()
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Stampa", "0")
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "Patrimoniale", "0")
        End Try
    End Sub

    <Fact>
    Public Sub FRMCGBILC_F_LeggeLaDittaERipristinaLeImpostazioni()
        Dim oMenu As CLE__MENU = NuovoMenu()
        oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "1")
        ' Only StampaDettCF is stored, and with it ticked the combo beside it is expected to be
        ' enabled.
        Dim frm As FRMCGBILC_F = Apri(Of FRMCGBILC_F)(oMenu, "DEMO2")
        Try
            Assert.Equal("PDC1", frm.dttDitta.Rows(0)("tb_azcodpcon").ToString())
            Assert.Contains("DEMO2", frm.Text)
            Assert.True(frm.ckStCliFor.Checked)
            Assert.True(frm.cbStCliFor.Enabled)
        Finally
            frm.Close()
            oMenu.SaveSettingBus("BSCGBILC", "RECENT", ".", "StampaDettCF", "0")
        End Try
    End Sub

    <Fact>
    Public Sub DittaInesistente_ChiudeLaMaschera()
        ' Apri still requires Init to return True for a company that does not exist; the form is
        ' expected to close itself afterwards, which the extra DoEvents lets happen before Visible
        ' is checked.
        Dim frm As FRMCGBILC = Apri(Of FRMCGBILC)(NuovoMenu(), "NESSUNA")
        Application.DoEvents()
        Assert.False(frm.Visible)
    End Sub
End Class

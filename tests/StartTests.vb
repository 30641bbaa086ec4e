''' <summary>Job 1: the main window opens; with no valid licence the licence panel covers it.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensBehindLicencePanel()
        ' A new window: an earlier test may have hidden the panel of the one it used.
        Ui.ErsterStart(hideLicence:=False)
        Dim frm As ZalmeTro.frmBestand = Ui.Main(hideLicence:=False)
        Ui.Run(Sub()
                   Assert.StartsWith("QUALELIO Bestandsanalyse  Version ", frm.Text)
                   Assert.True(Ui.Find(frm, "pnlLizenz").Visible)
                   Assert.False(frm.MenuStrip1.Visible)
                   Assert.False(Ui.Find(frm, "pnlAnalyse").Enabled)
               End Sub)
    End Sub

End Class

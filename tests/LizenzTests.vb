Imports Microsoft.Win32

''' <summary>
''' Jobs 2 and 11 (issue 7): the licence panel refuses every key, shows the stored user and company when System > Lizenz opens
''' it, and its cancel button closes the program; the next start shows what was saved.
''' </summary>
Public Class LizenzTests

    ''' <summary>
    ''' Behind the panel, System > Lizenz shows it again with the stored user and company (registry); OK with a key and
    ''' with none leaves it up and says the licence is not valid.
    ''' </summary>
    <Fact>
    Public Sub MenueLizenzZeigtPanelUndOkLehntAb()
        Const schluessel As String = "Software\Qualelio Information GmbH\NORRERIO5BA\Application"
        Dim vorher As Object()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
            vorher = {key.GetValue("Benutzer"), key.GetValue("Firma")}
        End Using
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Try
            Ui.ClearMessages()
            Ui.Run(Sub()
                       ZalmeTro.Settings.registrierterBenutzerName = "Erika Muster"
                       ZalmeTro.Settings.firma = "Muster Kommunal GmbH"
                       Ui.Member(Of ToolStripMenuItem)(frm, "mnuLizenz").PerformClick()
                       Assert.True(Ui.Find(frm, "pnlLizenz").Visible)
                       Assert.False(frm.MenuStrip1.Visible)
                       Assert.False(Ui.Find(frm, "pnlAnalyse").Enabled)
                       Assert.Equal("Erika Muster", Ui.Find(frm, "txtBenutzerName").Text)
                       Assert.Equal("Muster Kommunal GmbH", Ui.Find(frm, "txtBenutzerFirma").Text)
                       For Each lizenz As String In {"ABCD-1234-EFGH-5678", ""}
                           Ui.Find(frm, "txtLicence").Text = lizenz
                           CType(Ui.Find(frm, "btnLicenceOk"), Button).PerformClick()
                           Assert.True(Ui.Find(frm, "pnlLizenz").Visible)
                           Assert.False(frm.MenuStrip1.Visible)
                       Next
                   End Sub)
            Assert.Equal(2, Ui.Messages.Count)
            Assert.All(Ui.Messages, Sub(m) Assert.Contains("nicht gültig", m))
        Finally
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
                For Each wert In {"Benutzer", "Firma"}.Zip(vorher, Function(n, v) (n, v))
                    If wert.v Is Nothing Then key.DeleteValue(wert.n, False) Else key.SetValue(wert.n, wert.v)
                Next
            End Using
            Ui.Main()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel on the licence panel closes the program and saves the paths, the clients and the mode; the next start
    ''' (settings read back from disk, a new window) shows the licence panel over them.
    ''' </summary>
    <Fact>
    Public Sub BeendenSichertEinstellungen()
        Dim db As String() = Inventar.Bestaende()
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Try
            Ui.Run(Sub()
                       CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
                       Ui.Find(frm, "txtDB1").Text = db(0)
                       Ui.Find(frm, "txtDB2").Text = db(1)
                       CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = True
                       CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 0
                       CType(Ui.Find(frm, "cmbMandant1"), ComboBox).SelectedIndex = 1
                       CType(Ui.Find(frm, "cmbMandant2"), ComboBox).SelectedIndex = 2
                       Ui.Member(Of ToolStripMenuItem)(frm, "mnuLizenz").PerformClick()
                       CType(Ui.Find(frm, "btnLicenceCancel"), Button).PerformClick()
                       Application.DoEvents()
                       Assert.True(frm.IsDisposed)
                   End Sub)
            ' Die nächste Sitzung liest, was gespeichert wurde. Die Pfade zeigt ihr Fenster hier nicht: die Befehlszeile
            ' des Testprozesses gilt ihm als zwei Bestände (fillPnlStart).
            ZalmeTro.My.Settings.Reload()
            With ZalmeTro.My.Settings
                Assert.Equal({db(0), db(1), "Gemeinde Bedorf", "Stadt Dedorf"}, { .db1, .db2, .mandant1, .mandant2})
            End With
            frm = Ui.Main(hideLicence:=False)
            Ui.Run(Sub()
                       Assert.True(Ui.Find(frm, "pnlLizenz").Visible)
                       Assert.False(frm.MenuStrip1.Visible)
                       Assert.True(CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked)
                   End Sub)
        Finally
            Ui.ErsterStart()
        End Try
    End Sub

End Class

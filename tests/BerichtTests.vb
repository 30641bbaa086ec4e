Imports MiniExcelLibs
Imports UglyToad.PdfPig

''' <summary>Jobs 5 to 7 as the report shows them: the viewer after a run, the Excel export and the PDF per client.</summary>
Public Class BerichtTests

    ''' <summary>Sets both inventories, a whole-inventory comparison with the given analyses, a Bemerkung and the Benennung boxes.</summary>
    Private Shared Function Vorbereiten(benennung1 As String, ParamArray analysen As Integer()) As ZalmeTro.frmBestand
        ' Bestaende supplies the two inventory paths; the report assertions in the first test
        ' expect db(0) to be bestand2023.mdb and db(1) to be bestand2024.accdb in Inventar.Ordner.
        Dim db As String() = Inventar.Bestaende()
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Ui.Run(Sub()
                   Ui.Find(frm, "txtDB1").Text = db(0)
                   Ui.Find(frm, "txtDB2").Text = db(1)
                   CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
                   ' Every entry of clbOptionen is set, not only the wanted ones, so an entry
                   ' checked earlier is cleared unless its index is in analysen; for example, the
                   ' arguments 0, 1, 2 check exactly the first three.
                   For i As Integer = 0 To frm.clbOptionen.Items.Count - 1
                       frm.clbOptionen.SetItemChecked(i, analysen.Contains(i))
                   Next
                   ' The setting is forced to False here, so a test that needs it True has to set
                   ' it inside its own Ui.Run.
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = False
                   Ui.Find(frm, "txtBenennung1").Text = benennung1
                   ' With Benennung2 empty the report shows "AktText: akt. Jahr", while Benennung1
                   ' "Altbestand" appears as "VJText: Altbestand".
                   Ui.Find(frm, "txtBenennung2").Text = ""
                   frm.txtBemerkung.Text = "Probelauf"
               End Sub)
        Return frm
    End Function

    <Fact>
    Public Sub AnalyseZeigtBerichtUndExportiertNachExcel()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("Altbestand", 0, 1, 2)
        Dim xlsx As String = Path.Combine(Inventar.Ordner, "bericht.xlsx")
        ' Removing an old file makes sure the sheet names read below come from this export.
        If File.Exists(xlsx) Then File.Delete(xlsx)
        ' The message list is cleared so that the later Assert.Empty sees only messages raised by
        ' this analysis and export.
        Ui.ClearMessages()
        Ui.Click("cmdAuswerten")
        Dim tabellen As String() = Nothing
        Ui.Run(Sub()
                   Dim text As String = frm.frxViewer.angezeigterText
                   Assert.Contains("Ueberschrift: Bestandsanalyse vom ", text)
                   Assert.Contains("Bemerkung: Probelauf", text)
                   Assert.Contains("VJText: Altbestand", text)
                   Assert.Contains("AktText: akt. Jahr", text)
                   Assert.Contains("Bestand1: " & Path.Combine(Inventar.Ordner, "bestand2023.mdb"), text)
                   Assert.Contains("Bestand2: " & Path.Combine(Inventar.Ordner, "bestand2024.accdb"), text)
                   Assert.Contains("VJ: " & CStr(#12/31/2023#), text)
                   Assert.Contains("Akt: " & CStr(#12/31/2024#), text)
                   ' Only tables of globDS with at least one row count, in DataSet order; this
                   ' same order must reappear after "Bericht" in the workbook's sheet names.
                   tabellen = frm.globDS.Tables.Cast(Of DataTable).Where(Function(t) t.Rows.Count > 0).Select(Function(t) t.TableName).ToArray()
                   For Each t As String In tabellen
                       Assert.Contains("Tabelle " & t & " (", text)
                   Next
                   ' A successful run enables the export button, whereas the aborted run in the
                   ' last test leaves it disabled.
                   Assert.True(Ui.Find(frm, "cmdExcelExport").Enabled)
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Contains("Mandant", tabellen)

        ' The dialog handler answers the save dialog with the xlsx path.
        Ui.DialogHandler = Ui.Waehle(xlsx)
        Ui.Click("cmdExcelExport")
        Assert.Empty(Ui.Messages)
        Dim blaetter As List(Of String) = MiniExcel.GetSheetNames(xlsx)
        Assert.Equal({"Bericht"}.Concat(tabellen), blaetter)
        ' Query is called with a header row, so the count of 4 is data rows only.
        Assert.Equal(4, MiniExcel.Query(xlsx, True, "Mandant").Count())
    End Sub

    ''' <summary>
    ''' The PDFs are named after the column the client picker shows. Bestand 1 holds two more clients with one number and
    ''' names differing only in case (each value is exported once, if at all); an analysis of clients chosen by number
    ''' after the export still finds them.
    ''' </summary>
    <Fact>
    Public Sub MenuExportSchreibtJeGemeinsamenMandantenEinPdf()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("", 1, 2)
        ' Both new clients share number 500 and differ only in letter case; neither 500 nor Dorf
        ' Eins appears among the expected files.
        Inventar.Sqlite(Ui.Eval(Function() Ui.Find(frm, "txtDB1").Text), "INSERT INTO Mandant (id, MandantName, Mitglied) VALUES (5, 'Dorf Eins', '500'), (6, 'DORF EINS', '500');")
        Dim ordner As String = Path.Combine(Inventar.Ordner, "pdf")
        Dim menu As ToolStripMenuItem = Ui.Eval(Function() Ui.Member(Of ToolStripMenuItem)(frm, "mnuExport"))
        ' Before exportfunktion is set, the menu entry is disabled.
        Assert.False(Ui.Eval(Function() menu.Enabled))
        Dim dateien As New List(Of String())
        ' The flag is a shared global, so it is switched off again in Finally and Ui.Startbild
        ' runs once more, even if an assertion fails inside the loop.
        exportfunktion = True
        Try
            Ui.Startbild()
            Ui.ClearMessages()
            ' Name as a whole-inventory comparison, then Nummer with the clients chosen by number
            For Each auswahl As Integer In {0, 1}
                ' A fresh, empty folder for each pass means GetFiles lists only the PDFs from that
                ' pass.
                If Directory.Exists(ordner & auswahl) Then Directory.Delete(ordner & auswahl, True)
                Directory.CreateDirectory(ordner & auswahl)
                Ui.DialogHandler = Ui.Waehle(ordner & auswahl)
                Ui.Run(Sub()
                           ' Pass 0 leaves optMandantName unchecked with selector index 0 (names),
                           ' which gives "Stadt Adorf.pdf"; pass 1 checks it with index 1
                           ' (numbers), which gives "100.pdf".
                           CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = auswahl = 1
                           CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = auswahl
                           menu.PerformClick()
                       End Sub)
                ' The names are sorted so the comparison does not depend on the order the file
                ' system returns them in.
                dateien.Add(Directory.GetFiles(ordner & auswahl).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
            Next
        Finally
            exportfunktion = False
            Ui.Startbild()
        End Try
        Assert.Empty(Ui.Messages)
        Assert.Equal({"Gemeinde Bedorf.pdf", "Stadt Adorf.pdf"}, dateien(0))
        Assert.Equal({"100.pdf", "200.pdf"}, dateien(1))
        ' Each PDF holds one client: the file for 100 mentions Adorf but not Bedorf.
        Using pdf As PdfDocument = PdfDocument.Open(Path.Combine(ordner & "1", "100.pdf"))
            Dim text As String = String.Join(" ", pdf.GetPages().Select(Function(seite) seite.Text))
            Assert.Contains("Adorf", text)
            Assert.DoesNotContain("Bedorf", text)
        End Using
        ' Running the analysis after the export still uses the client chosen by number, so
        ' cmbMandant1 keeps "100".
        Ui.Click("cmdAuswerten")
        Assert.Empty(Ui.Messages)
        Assert.Equal("100", Ui.Eval(Function() Ui.Find(frm, "cmbMandant1").Text))
        Assert.Contains("Tabelle Mandant (", Ui.Eval(Function() frm.frxViewer.angezeigterText))
    End Sub

    <Fact>
    Public Sub OhneBerichtsdateiBrichtDieAnalyseMitMeldungAb()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("", 1)
        ' Ein leerer Datenordner: in der Entwicklungsumgebung ist es das aktuelle Verzeichnis (getProgramData).
        Dim leer As String = Path.Combine(Inventar.Ordner, "ohneBericht")
        Directory.CreateDirectory(leer)
        Dim bisher As String = Environment.CurrentDirectory
        ' The DataSet is kept by reference so the test can prove that the aborted run does not
        ' replace globDS.
        Dim vorher As Object = Ui.Eval(Function() frm.globDS)
        Ui.ClearMessages()
        ' Both globals are restored in Finally so later tests see the normal data folder.
        Try
            ZalmeTro.GlobalVars.isEntwUmgebung = True
            Environment.CurrentDirectory = leer
            Ui.Click("cmdAuswerten")
        Finally
            ZalmeTro.GlobalVars.isEntwUmgebung = False
            Environment.CurrentDirectory = bisher
        End Try
        ' Exactly one message is expected, and it names the full missing path under the empty
        ' folder.
        Assert.Equal({"Die Datei '" & leer & "\ReportsPRINOVIK\reportsPRINOVIK.frx' ist nicht vorhanden"}, Ui.Messages)
        Ui.Run(Sub()
                   Assert.Same(vorher, frm.globDS)
                   Assert.False(Ui.Find(frm, "cmdExcelExport").Enabled)
               End Sub)
    End Sub

End Class

Imports MiniExcelLibs
Imports UglyToad.PdfPig

''' <summary>Jobs 5 to 7 as the report shows them: the viewer after a run, the Excel export and the PDF per client.</summary>
Public Class BerichtTests

    ''' <summary>Sets both inventories, a whole-inventory comparison with the given analyses, a Bemerkung and the Benennung boxes.</summary>
    Private Shared Function Vorbereiten(benennung1 As String, ParamArray analysen As Integer()) As ZalmeTro.frmBestand
        Dim db As String() = Inventar.Bestaende()
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Ui.Run(Sub()
                   Ui.Find(frm, "txtDB1").Text = db(0)
                   Ui.Find(frm, "txtDB2").Text = db(1)
                   CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
                   For i As Integer = 0 To frm.clbOptionen.Items.Count - 1
                       frm.clbOptionen.SetItemChecked(i, analysen.Contains(i))
                   Next
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = False
                   Ui.Find(frm, "txtBenennung1").Text = benennung1
                   Ui.Find(frm, "txtBenennung2").Text = ""
                   frm.txtBemerkung.Text = "Probelauf"
               End Sub)
        Return frm
    End Function

    <Fact>
    Public Sub AnalyseZeigtBerichtUndExportiertNachExcel()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("Altbestand", 0, 1, 2)
        Dim xlsx As String = Path.Combine(Inventar.Ordner, "bericht.xlsx")
        If File.Exists(xlsx) Then File.Delete(xlsx)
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
                   tabellen = frm.globDS.Tables.Cast(Of DataTable).Where(Function(t) t.Rows.Count > 0).Select(Function(t) t.TableName).ToArray()
                   For Each t As String In tabellen
                       Assert.Contains("Tabelle " & t & " (", text)
                   Next
                   Assert.True(Ui.Find(frm, "cmdExcelExport").Enabled)
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Contains("Mandant", tabellen)

        Ui.DialogHandler = Ui.Waehle(xlsx)
        Ui.Click("cmdExcelExport")
        Assert.Empty(Ui.Messages)
        Dim blaetter As List(Of String) = MiniExcel.GetSheetNames(xlsx)
        Assert.Equal({"Bericht"}.Concat(tabellen), blaetter)
        Assert.Equal(4, MiniExcel.Query(xlsx, True, "Mandant").Count())
    End Sub

    <Fact>
    Public Sub MenuExportSchreibtJeGemeinsamenMandantenEinPdf()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("", 1, 2)
        Dim ordner As String = Path.Combine(Inventar.Ordner, "pdf")
        If Directory.Exists(ordner) Then Directory.Delete(ordner, True)
        Directory.CreateDirectory(ordner)
        Dim menu As ToolStripMenuItem = Ui.Eval(Function() Ui.Member(Of ToolStripMenuItem)(frm, "mnuExport"))
        Assert.False(Ui.Eval(Function() menu.Enabled))
        exportfunktion = True
        Try
            Ui.Startbild()
            Ui.ClearMessages()
            Ui.DialogHandler = Ui.Waehle(ordner)
            Ui.Run(Sub()
                       CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 0
                       menu.PerformClick()
                   End Sub)
        Finally
            exportfunktion = False
            Ui.Startbild()
        End Try
        Assert.Empty(Ui.Messages)
        Assert.Equal({"100.pdf", "200.pdf"}, Directory.GetFiles(ordner).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Using pdf As PdfDocument = PdfDocument.Open(Path.Combine(ordner, "100.pdf"))
            Dim text As String = String.Join(" ", pdf.GetPages().Select(Function(seite) seite.Text))
            Assert.Contains("Adorf", text)
            Assert.DoesNotContain("Bedorf", text)
        End Using
    End Sub

    <Fact>
    Public Sub OhneBerichtsdateiBrichtDieAnalyseMitMeldungAb()
        Dim frm As ZalmeTro.frmBestand = Vorbereiten("", 1)
        ' Ein leerer Datenordner: in der Entwicklungsumgebung ist es das aktuelle Verzeichnis (getProgramData).
        Dim leer As String = Path.Combine(Inventar.Ordner, "ohneBericht")
        Directory.CreateDirectory(leer)
        Dim bisher As String = Environment.CurrentDirectory
        Dim vorher As Object = Ui.Eval(Function() frm.globDS)
        Ui.ClearMessages()
        Try
            ZalmeTro.GlobalVars.isEntwUmgebung = True
            Environment.CurrentDirectory = leer
            Ui.Click("cmdAuswerten")
        Finally
            ZalmeTro.GlobalVars.isEntwUmgebung = False
            Environment.CurrentDirectory = bisher
        End Try
        Assert.Equal({"Die Datei '" & leer & "\ReportsPRINOVIK\reportsPRINOVIK.frx' ist nicht vorhanden"}, Ui.Messages)
        Ui.Run(Sub()
                   Assert.Same(vorher, frm.globDS)
                   Assert.False(Ui.Find(frm, "cmdExcelExport").Enabled)
               End Sub)
    End Sub

End Class

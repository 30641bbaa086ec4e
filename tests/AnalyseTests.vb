''' <summary>
''' Job 5: the comparison of two inventories, as a whole and client against client, and the rules the analyses rest
''' on. Each test checks what the run left in the result DataSet (frmBestand.globDS).
''' </summary>
Public Class AnalyseTests
    Implements IDisposable

    Private ReadOnly frm As ZalmeTro.frmBestand = Ui.Main()
    Private ReadOnly alle As Integer() = Enumerable.Range(0, 17).ToArray()
    Private gruppen As Boolean()
    Private schwelle As String
    Private frage As Boolean

    Public Sub New()
        Ui.Run(Sub()
                   gruppen = Enumerable.Range(0, 7).Select(Function(i) frm.clbPersonengruppe.GetItemChecked(i)).ToArray()
                   schwelle = frm.txtSchwelle.Text
                   frage = ZalmeTro.My.Settings.chkZukuenftigeRentner
                   For i As Integer = 0 To 6
                       frm.clbPersonengruppe.SetItemChecked(i, True)
                   Next
                   frm.txtSchwelle.Text = "10"
                   frm.txtZukuenftigeRentner.Text = "5"
               End Sub)
    End Sub

    ''' <summary>Puts the person groups, the threshold and the saved Zukünftige-Rentner flag back.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   For i As Integer = 0 To 6
                       frm.clbPersonengruppe.SetItemChecked(i, gruppen(i))
                   Next
                   frm.txtSchwelle.Text = schwelle
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = frage
                   CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
               End Sub)
    End Sub

    ''' <summary>Kraus, Kurt of Gemeinde Bedorf, in both inventories, works part time from 2024 on and his Teilwert falls by 22 %.</summary>
    Private Const Kraus As String = "INSERT INTO Person (id, mid, Mitglied, PersNr, Name, GebDat, Personengruppe, Versorgungsart, Status, RenteAb, Besoldungsgruppe, Kuerzfaktor, KuerzErrechnen) VALUES (11, 2, '200', 'B4', 'Kraus, Kurt', '1985-05-05', 'Aktive(r)', 'Beamtenversorgung', 'OK', '67', 'A10', {0}, 0); " &
        "INSERT INTO PersErg (persid, ErgBarwertVorsorge, ErgTeilwertVorsorge, ErgKoPraemieVorsorge, ErgRgfGehalt, ErgVersorgungssatz) VALUES (11, {1}, {2}, 5000, 40000, 30); INSERT INTO PersDyn (persid, ArWert, IrWert, HrWert) VALUES (11, 700, 500, {3});"

    ''' <summary>
    ''' The two test inventories, with Kraus, Kurt and, in 2024, Lang, Lea, a new widow of Stadt Dedorf who is not calculated.
    ''' </summary>
    Private Shared Function Bestaende() As String()
        Return {Inventar.Erzeuge("analyse2023.mdb", "bestand2023.sql", String.Format(Kraus, 1, 120000, 90000, 380)),
                Inventar.Erzeuge("analyse2024.accdb", "bestand2024.sql", String.Format(Kraus, 0.75, 100000, 70000, 285) &
                    " INSERT INTO Person (id, mid, Mitglied, PersNr, Name, GebDat, Personengruppe, Versorgungsart, Status, fehlertext) VALUES (12, 4, '400', 'D2', 'Lang, Lea', '1955-02-02', 'Witwe(r)', 'Beamtenversorgung', 'Fehler', 'Keine Rente erfasst');")}
    End Function

    ''' <summary>
    ''' Sets both inventories and the analyses, compares the whole inventories (auswahl Nothing) or the two clients
    ''' chosen by "Name" or "Nummer", starts the run by the button or the menu and gives the result.
    ''' </summary>
    Private Function Auswerten(db1 As String, db2 As String, analysen As Integer(), Optional auswahl As String = Nothing,
                               Optional md1 As String = "", Optional md2 As String = "", Optional menue As Boolean = False) As ZalmeTro.ds
        Ui.ClearMessages()
        Ui.Run(Sub()
                   Ui.Find(frm, "txtDB1").Text = db1
                   Ui.Find(frm, "txtDB2").Text = db2
                   For i As Integer = 0 To 16
                       frm.clbOptionen.SetItemChecked(i, analysen.Contains(i))
                   Next
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = analysen.Contains(16)
                   If auswahl Is Nothing Then
                       CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
                   Else
                       CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = True
                       Dim wahl As ComboBox = CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox)
                       wahl.SelectedIndex = -1
                       wahl.SelectedItem = auswahl
                       For Each t As KeyValuePair(Of String, String) In {New KeyValuePair(Of String, String)("cmbMandant1", md1), New KeyValuePair(Of String, String)("cmbMandant2", md2)}
                           Dim cmb As ComboBox = CType(Ui.Find(frm, t.Key), ComboBox)
                           cmb.SelectedIndex = cmb.FindStringExact(t.Value)
                       Next
                   End If
                   If menue Then
                       Ui.Member(Of ToolStripMenuItem)(frm, "mnuAnalyseStarten").PerformClick()
                   Else
                       CType(Ui.Find(frm, "cmdAuswerten"), Button).PerformClick()
                   End If
               End Sub)
        Return Ui.Eval(Function() frm.globDS)
    End Function

    ''' <summary>The rows of a result table, each as its values joined by "|".</summary>
    Private Shared Function Zeilen(ds As ZalmeTro.ds, tabelle As String, ParamArray spalten As String()) As String()
        Return ds.Tables(tabelle).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", spalten.Select(Function(s) r(s).ToString))).ToArray()
    End Function

    <Fact>
    Public Sub GanzeBestaendeMitAllenAnalysen()
        Dim db As String() = Bestaende()
        Dim ds As ZalmeTro.ds = Auswerten(db(0), db(1), alle)
        Assert.Equal(1, Ui.Messages.Count) ' only the question before Zukünftige Rentner
        Dim vj As String = CStr(#12/31/2023#), akt As String = CStr(#12/31/2024#)
        Assert.Equal({"Bestand1|" & db(0), "Bestand2|" & db(1), "Akt|" & akt, "Vj|" & vj}, Zeilen(ds, "syspar", "code", "wert").Take(4))
        Assert.Equal({"analyse2023.mdb|6.0.3", "analyse2024.accdb|6.0.3"}, Zeilen(ds, "Metadaten", "Name", "Version"))
        Assert.Equal({"Stadt Adorf|Zins|1.82|1.9", "Gemeinde Bedorf|Zins|1.82|1.9", "Amt Cedorf|||entfallen", "400 Stadt Dedorf|||hinzugekommen"},
                     Zeilen(ds, "Mandant", "Mandantname", "parameter", "Vj", "Akt"))
        Assert.Equal({"100 Stadt Adorf|1750000|1580000", "200 Gemeinde Bedorf|310000|360000", "300 Amt Cedorf|180000|0", "400 Stadt Dedorf|0|50000"},
                     Zeilen(ds, "mandantBW", "mandantname", "vj", "akt"))
        Assert.Equal({"Aktive|1.5|0||", "Aktive|2.5|3||", "Versorgungsempfänger|2.5|0||", "Beide|||ab Stichtag|ab Folgejahr", "Versorgungsempfänger|0|2||"},
                     Zeilen(ds, "prognose", "personengruppe", "Vj", "Akt", "abstichtagVj", "abstichtagAkt"))
        Assert.Equal({"Stichtag|" & vj & "|" & akt, "Zins %|1.82|1.9", "Gehaltstrend %|2.5|3"}, Zeilen(ds, "Rechengrundlagen", "parameter", "vj", "akt"))
        Assert.Equal({"B3|Kein Gehalt erfasst|" & #12/31/2023#.ToString, "D2|Keine Rente erfasst|" & #12/31/2024#.ToString}, Zeilen(ds, "Fehler", "persnr", "fehlertext", "stichtag"))
        Assert.Equal({"Aktive(r)|Zugang|A4", "Aktive(r)|Zugang|D1", "Aktive(r)|Abgang|A3", "Aktive(r)|Abgang|C1", "Rentner(in)|Zugang|A3", "Rentner(in)|Abgang|R1", "Witwe(r)|Zugang|D2"},
                     Zeilen(ds, "BestandsBewegung", "personengruppe", "bewegung", "persNr"))
        Assert.Contains("Aktive(r)|7|7|2|2|1820000|1235000", Zeilen(ds, "Person", "personengruppe", "anzVJ", "anzAkt", "abgang", "zugang", "RkStVJ", "RkStAkt"))
        Assert.Contains("A1|350000|400000", Zeilen(ds, "Personverbrauch", "persNr", "vj", "akt"))
        Assert.Equal({"A1|Besoldungsgruppe|A11|A12", "A1|Hinweis||befördert", "B4|Teilzeitfaktor|1|0.75"}, Zeilen(ds, "Personendaten", "persnr", "parameter", "vj", "akt"))
        Assert.Contains("75|1|", Zeilen(ds, "Altersstruktur", "age", "anzVJ", "anzAkt"))
        Assert.Contains("76||1", Zeilen(ds, "Altersstruktur", "age", "anzVJ", "anzAkt"))
        Assert.Equal({"370000|1045000", "390000|420000"}, Zeilen(ds, "BWVerlauf", "twvj", "twAkt"))
        Assert.Equal({"A1|Teilwert um 14.29% gestiegen", "A1|ArWert um 10% gestiegen", "B1|Teilwert um 15% gestiegen", "B4|Teilwert um -22.22% gesunken", "B4|HrWert um -25% gesunken"},
                     Zeilen(ds, "Besonderheiten", "persnr", "Besonderheit").Take(5))
        Assert.Contains("A4|Zugang der Person im laufenden Jahr.", Zeilen(ds, "Besonderheiten", "persnr", "Besonderheit"))
        ' Claus, Carla retires in 2025 and is a pensioner in the later inventory already; Bauer, Bernd from 2027 in both.
        Assert.Equal("A3|" & #12/31/2025#.ToString & "|" & Date.MinValue.ToString, Zeilen(ds, "TechnRentner", "PersNr", "StichtagVJ", "StichtagAkt").First)
        Assert.Contains("A2|" & #12/31/2027#.ToString & "|" & #12/31/2027#.ToString, Zeilen(ds, "TechnRentner", "PersNr", "StichtagVJ", "StichtagAkt"))
        ' A code set again keeps one row, with the new value.
        ZalmeTro.auswSyspar.setSysparDS(ds, "Akt", "neu")
        Assert.Equal({"Akt|neu"}, Zeilen(ds, "syspar", "code", "wert").Where(Function(z) z.StartsWith("Akt|")))
    End Sub

    <Fact>
    Public Sub MandantGegenMandant()
        Dim db As String() = Bestaende()
        ' By name, from the menu: only Stadt Adorf and its persons.
        Dim ds As ZalmeTro.ds = Auswerten(db(0), db(1), alle, "Name", "Stadt Adorf", "Stadt Adorf", menue:=True)
        Assert.Equal(1, Ui.Messages.Count)
        Assert.Equal({"Stadt Adorf|Zins"}, Zeilen(ds, "Mandant", "Mandantname", "parameter"))
        Assert.Equal({"100 Stadt Adorf|1750000|1580000"}, Zeilen(ds, "mandantBW", "mandantname", "vj", "akt"))
        Assert.Equal({"Zugang|A4", "Abgang|A3", "Zugang|A3", "Abgang|R1"}, Zeilen(ds, "BestandsBewegung", "bewegung", "persNr"))
        Assert.Empty(ds.Tables("Fehler").Rows)
        Assert.Equal(4, ds.Tables("Altersstruktur").Rows.Cast(Of DataRow).Sum(Function(r) CInt("0" & r("anzVJ").ToString)))
        Assert.Equal(2, ds.Tables("BWVerlauf").Rows.Count)

        ' By number, with the button: Gemeinde Bedorf, whose persons all stay.
        ds = Auswerten(db(0), db(1), alle, "Nummer", "200", "200")
        Assert.Equal({"Gemeinde Bedorf|Zins"}, Zeilen(ds, "Mandant", "Mandantname", "parameter"))
        Assert.Equal({"200 Gemeinde Bedorf|310000|360000"}, Zeilen(ds, "mandantBW", "mandantname", "vj", "akt"))
        Assert.Empty(ds.Tables("BestandsBewegung").Rows)
        Assert.Equal({"B3"}, Zeilen(ds, "Fehler", "persnr"))
        Assert.Equal({"B4|Teilzeitfaktor"}, Zeilen(ds, "Personendaten", "persnr", "parameter"))
        Assert.Equal(4, ds.Tables("Altersstruktur").Rows.Cast(Of DataRow).Sum(Function(r) CInt("0" & r("anzAkt").ToString)))
        Assert.Equal({"B1", "B4", "B4"}, Zeilen(ds, "Besonderheiten", "persnr"))
    End Sub

    <Fact>
    Public Sub SpaeteresInventarIstAktUndDoppeltePersonen()
        Dim db As String() = Bestaende()
        ' Entered the other way round, the 2024 inventory is still "akt" and Bestand1 the earlier one.
        Dim ds As ZalmeTro.ds = Auswerten(db(1), db(0), {4})
        Assert.Equal({"Bestand1|" & db(0), "Bestand2|" & db(1), "Akt|" & CStr(#12/31/2024#), "Vj|" & CStr(#12/31/2023#)}, Zeilen(ds, "syspar", "code", "wert").Take(4))
        Assert.Contains("Zugang|A4", Zeilen(ds, "BestandsBewegung", "bewegung", "persNr"))
        Assert.Contains("Abgang|C1", Zeilen(ds, "BestandsBewegung", "bewegung", "persNr"))

        ' A person twice in one inventory (same birth date, number and group) is reported as Doppelt: Ising, Ida in 2024
        ' and Fink, Frank in both years, with his values. Result rows have ids of their own; Ernst, Eva shares her
        ' number with a new person of another client; Bauer, Bernd has no pension type; Graf, Gerd no 2024 result;
        ' Stadt Dedorf no main value; one client parameter, a prognosis date and fluctuation are missing in 2023.
        Const Fink As String = "INSERT INTO Person (id, mid, Mitglied, PersNr, Name, GebDat, Personengruppe, Versorgungsart, Status) VALUES (14, 2, '200', 'B2', 'Fink, Frank (2)', '1948-02-29', 'Witwe(r)', 'Beamtenversorgung', 'OK'); " &
            "UPDATE PersErg SET id = id + {0}; INSERT INTO PersErg (persid, ErgTeilwertVorsorge) VALUES (14, {1}); UPDATE Person SET Versorgungsart = NULL WHERE id = 2;"
        Dim vorjahr As String = Inventar.Erzeuge("doppelt2023.mdb", "bestand2023.sql", String.Format(Fink, 100, 120000) &
            " ALTER TABLE Mandant DROP COLUMN bewertungsverfahren; UPDATE Rechengrundlagen SET FBegGrundlage = NULL, flukPension = NULL; INSERT INTO Prognose (gueltig, aktive, la, wert, abStichtag) VALUES ('2023-12-31', 0, 1, 2.5, 1);")
        Dim doppelt As String = Inventar.Erzeuge("doppelt2024.accdb", "bestand2024.sql", String.Format(Fink, 200, 115000) &
            " INSERT INTO Person (id, mid, Mitglied, PersNr, Name, GebDat, Personengruppe, Versorgungsart, Status, KuerzErrechnen) VALUES (13, 4, '400', 'A4', 'Ising, Ida', '1990-04-04', 'Aktive(r)', 'Beamtenversorgung', 'OK', 0), " &
            "(15, 1, '100', 'B1', 'Berg, Bea', '1988-08-08', 'Aktive(r)', 'Beamtenversorgung', 'OK', 0); INSERT INTO PersErg (persid, ErgTeilwertVorsorge) VALUES (15, 999000); " &
            "DELETE FROM PersErg WHERE persid = 7; UPDATE PersErg SET ErgTeilwertVorsorge = NULL WHERE persid = 10; UPDATE Mandant SET bewertungsverfahren = 'BilMoG' WHERE id = 2; " &
            "INSERT INTO PersDyn (persid, ArWert, HrWert) VALUES (6, 0, 1000), (15, 5000, 0); UPDATE PersDyn SET IrWert = 1000 WHERE persid = 1; " &
            "UPDATE Rechengrundlagen SET FBegGrundlage = 'individuell', FBeginn = '01.01.2000', flukPension = 1, flWert = 2.5;")
        ds = Auswerten(vorjahr, doppelt, alle)
        Assert.Equal(1, Ui.Messages.Count)
        Dim bewegung As String() = Zeilen(ds, "BestandsBewegung", "bewegung", "persNr", "RkstVJ", "RkstAkt")
        Assert.Contains("Doppelt|A4||", bewegung)
        Assert.Equal({"Doppelt|B2|120000|115000", "Doppelt|B2|120000|115000"}, bewegung.Where(Function(z) z.StartsWith("Doppelt|B2")))
        Assert.Contains("Witwe(r)|2|2|240000|230000|2268", Zeilen(ds, "Person", "personengruppe", "anzVJ", "anzAkt", "RkStVJ", "RkStAkt", "zinsAnteil"))
        Assert.Contains("B3|Anzahl Zahlungen p.a.|12|", Zeilen(ds, "Personendaten", "persnr", "parameter", "vj", "akt"))
        Assert.Contains("Gemeinde Bedorf|Bewertungsverfahren||BilMoG", Zeilen(ds, "Mandant", "Mandantname", "parameter", "Vj", "Akt"))
        Assert.Contains("400 Stadt Dedorf|0|300", Zeilen(ds, "mandantBW", "mandantname", "vj", "akt"))
        Assert.Equal(5, ds.Tables("prognose").Rows.Count)
        Dim rg As String() = Zeilen(ds, "Rechengrundlagen", "parameter", "vj", "akt")
        Assert.Contains("Finanzierungsbeginn||01.01.2000", rg)
        Assert.Contains("Fluktuation||Ja", rg)
        ' Albers, Anna: two components beyond the threshold; Ernst, Eva compared with her own 2024 values.
        Dim besonders As String() = Zeilen(ds, "Besonderheiten", "persnr", "Besonderheit")
        Assert.Equal({"A1|ArWert um 10% gestiegen", "A1|IrWert um 25% gestiegen"}, besonders.Where(Function(z) z.StartsWith("A1|") AndAlso z.Contains("Wert um")))
        Assert.Equal({"B1|Teilwert um 15% gestiegen"}, besonders.Where(Function(z) z.StartsWith("B1|")))
    End Sub

    <Fact>
    Public Sub VorlagenEinesNorrerio5Bestands()
        ' The earlier inventory as NORRERIO 5: its template BilMoG (aktVorlage) with its bases in RGVorlagen.
        Dim n5 As String = Inventar.Erzeuge("norrerio5_2023.mdb", "bestand2023.sql",
            "DELETE FROM Syspar WHERE Code = 'aktVorlage60'; INSERT INTO Syspar (Code, Wert) VALUES ('aktVorlage', 'BilMoG'); " &
            "INSERT INTO RGVorlagen (Vorlage, Code, Wert) VALUES ('BilMoG', 'RechnungsZinsVers', '1.5'), ('BilMoG', 'FBegGrundlage', 'Diensteintritt');")
        Dim ds As ZalmeTro.ds = Auswerten(n5, Bestaende()(1), {3})
        Dim rg As String() = Zeilen(ds, "Rechengrundlagen", "parameter", "vj", "akt")
        Assert.Equal("Bewertungsverfahren|BilMoG|HGB Teilwertverfahren", rg.First)
        Assert.Contains("Zins %|1.5|1.9", rg)
        ' BilMoG values with present values (Barwert); the later template follows the check box (off).
        Assert.Equal({"useBWAkt|False", "useBWVj|True"}, Zeilen(ds, "syspar", "code", "wert").Skip(4))
    End Sub

    <Fact>
    Public Sub PersonengruppenFiltern()
        Dim db As String() = Bestaende()
        ' Without "Rentner" (item 3) no pensioner is looked at; widows still are.
        Ui.Run(Sub() frm.clbPersonengruppe.SetItemChecked(3, False))
        Dim ds As ZalmeTro.ds = Auswerten(db(0), db(1), {4, 5})
        Assert.Equal({"Aktive(r)", "Witwe(r)"}, Zeilen(ds, "BestandsBewegung", "personengruppe").Distinct())
        Assert.Equal({"B3", "D2"}, Zeilen(ds, "Fehler", "persnr"))
        ' Without "Witwen" (item 4) the widow is gone and the pensioners are back.
        Ui.Run(Sub()
                   frm.clbPersonengruppe.SetItemChecked(3, True)
                   frm.clbPersonengruppe.SetItemChecked(4, False)
               End Sub)
        ds = Auswerten(db(0), db(1), {4, 5})
        Assert.Equal({"Aktive(r)", "Rentner(in)"}, Zeilen(ds, "BestandsBewegung", "personengruppe").Distinct())
        Assert.Equal({"B3"}, Zeilen(ds, "Fehler", "persnr"))
    End Sub

    <Fact>
    Public Sub SchwelleUndFehlendeAngaben()
        Dim db As String() = Bestaende()
        ' Besonderheiten lists only changes beyond the threshold: at 20 % the rises of 14 and 15 % drop out.
        Ui.Run(Sub() frm.txtSchwelle.Text = "20")
        Dim ds As ZalmeTro.ds = Auswerten(db(0), db(1), {15})
        Assert.Equal({"B4|Teilwert um -22.22% gesunken", "B4|HrWert um -25% gesunken"},
                     Zeilen(ds, "Besonderheiten", "persnr", "Besonderheit").Where(Function(z) z.Contains("%")))

        ' A threshold that is no number stops the run with its message and leaves no result.
        Ui.Run(Sub() frm.txtSchwelle.Text = "zehn")
        Assert.Null(Auswerten(db(0), db(1), {15}))
        Assert.StartsWith("Fehler in Zeile 80 ", Assert.Single(Ui.Messages))

        ' No first inventory: the run stops before anything is opened.
        Ui.Run(Sub() frm.txtSchwelle.Text = "10")
        Auswerten("", db(1), {0})
        Assert.Equal({"Bestand 1 wurde nicht angegeben"}, Ui.Messages)
    End Sub

End Class

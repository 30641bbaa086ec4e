Imports System.Reflection

''' <summary>
''' Zukünftige Rentner (analysis 16) by the Bundesland of the calculation bases, and the dates of the rule sets that
''' differ: the shared federal one, Niedersachsen, Nordrhein-Westfalen and Sachsen-Anhalt.
''' </summary>
Public Class BundeslandTests

    <Fact>
    Public Sub ZukuenftigeRentnerJeBundesland()
        ' Retirement by the age rule "G", so that the Bundesland decides when Albers, Anna (born 15.03.1962) retires.
        Const G As String = "UPDATE RechengrundlagenAllgemein SET RenteAb = 'G'; UPDATE Mandant SET RenteAb = 'G'; UPDATE Person SET RenteAb = 'G';"
        Dim db As String() = {Inventar.Erzeuge("land2023.mdb", "bestand2023.sql", G), Inventar.Erzeuge("land2024.accdb", "bestand2024.sql", G)}
        Dim zuordnung As MethodInfo = GetType(ZalmeTro.Bund).Assembly.GetType("ZalmeTro.auswZukuenftigeRentner").GetMethod("stringToBundesland", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Dim frage As Boolean
        Ui.Run(Sub()
                   frage = ZalmeTro.My.Settings.chkZukuenftigeRentner
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = True
                   Ui.Find(frm, "txtDB1").Text = db(0)
                   Ui.Find(frm, "txtDB2").Text = db(1)
                   CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
                   For i As Integer = 0 To 16
                       frm.clbOptionen.SetItemChecked(i, i = 16)
                   Next
                   frm.txtZukuenftigeRentner.Text = "5"
               End Sub)
        Try
            For Each land As String In {"Bund", "Baden-Württemberg", "Bayern", "Berlin", "Brandenburg", "Bremen", "Hamburg", "Hessen", "Mecklenburg-Vorpommern",
                                        "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland", "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"}
                Dim regeln As ZalmeTro.Bundesland = CType(zuordnung.Invoke(Nothing, {land}), ZalmeTro.Bundesland)
                Assert.Equal(land, regeln.getName().Trim)
                For Each d As String In db
                    Inventar.Sqlite(d, "UPDATE RechengrundlagenAllgemein SET BundesLand = '" & land & "';")
                Next
                Ui.ClearMessages()
                Ui.Click("cmdAuswerten")
                ' The first of the five year ends (31.12.2025 to 2029) by which she has retired: at 66 in Sachsen-Anhalt, 65 in
                ' Berlin, 67 elsewhere.
                Dim erwartet As New Date(Math.Max(2025, 1962 + regeln.getRentenEintrittsDatumGerundet(#3/15/1962#)), 12, 31)
                Assert.Equal(erwartet, Ui.Eval(Function() frm.globDS.Tables("TechnRentner").Select("PersNr = 'A1'").First()("StichtagVJ")))
                Assert.Equal(If(land = "Sachsen-Anhalt", 2028, If(land = "Berlin", 2027, 2029)), erwartet.Year)
                Assert.Equal(1, Ui.Messages.Count)
            Next
            ' The blank entry (no rule set) with the rule of 45 service years on: the fixed age by birth year, 67 for her.
            For Each d As String In db
                Inventar.Sqlite(d, "UPDATE RechengrundlagenAllgemein SET BundesLand = ' ', rente45DJ = 1;")
            Next
            Ui.ClearMessages()
            Ui.Click("cmdAuswerten")
            Assert.Equal(#12/31/2029#, Ui.Eval(Function() frm.globDS.Tables("TechnRentner").Select("PersNr = 'A1'").First()("StichtagVJ")))
            Assert.Equal(1, Ui.Messages.Count)
        Finally
            Ui.Run(Sub() ZalmeTro.My.Settings.chkZukuenftigeRentner = frage)
        End Try
    End Sub

    <Fact>
    Public Sub RegelwerkeJeBundesland()
        Dim geb As Date = #3/15/1960#
        For Each land As ZalmeTro.Bundesland In {New ZalmeTro.Bund, New ZalmeTro.Bremen, New ZalmeTro.Hamburg, New ZalmeTro.Hessen, New ZalmeTro.MeckPom,
                                                  New ZalmeTro.RheinlandPfalz, New ZalmeTro.Saarland, New ZalmeTro.Sachsen, New ZalmeTro.SH, New ZalmeTro.Thueringen}
            Assert.Equal(#8/1/2026#, land.getRentenEintrittsDatumEcht(geb, "", False))
            Assert.Equal(#8/1/2021#, land.getRentenEintrittsDatumEcht(geb, "Feuerwehrzulage", False))
            Assert.Equal(67, land.getRentenEintrittsDatumGerundet(#3/15/1962#))
        Next
        ' Niedersachsen: the shared general table, firefighters at 60 flat.
        Dim nds As ZalmeTro.Bundesland = New ZalmeTro.NDS
        Assert.Equal(#8/1/2026#, nds.getRentenEintrittsDatumEcht(geb, "", False))
        Assert.Equal(#4/1/2020#, nds.getRentenEintrittsDatumEcht(geb, "Feuerwehrzulage", False))
        ' Nordrhein-Westfalen: firefighters at 60, raised by 3 months a year from 1968 to 61 from 1971.
        Dim nrw As ZalmeTro.Bundesland = New ZalmeTro.NRW
        Assert.Equal(#8/1/2026#, nrw.getRentenEintrittsDatumEcht(geb, "", False))
        Assert.Equal(#4/1/2020#, nrw.getRentenEintrittsDatumEcht(geb, "Feuerwehrzulage", False))
        Assert.Equal(#1/1/2031#, nrw.getRentenEintrittsDatumEcht(#3/15/1970#, "Feuerwehrzulage", False))
        Assert.Equal({60, 61}, {nrw.getRenteAbFeuerwehr("", CStr(#3/15/1969#)), nrw.getRenteAbFeuerwehr("", CStr(#3/15/1970#))})
        ' Sachsen-Anhalt: 65 plus 2 months a year from 1954, 67 from 1964; firefighters at 60 flat.
        Dim sa As ZalmeTro.Bundesland = New ZalmeTro.SachsenAnhalt
        Assert.Equal(#6/1/2026#, sa.getRentenEintrittsDatumEcht(geb, "", False))
        Assert.Equal(#4/1/2020#, sa.getRentenEintrittsDatumEcht(geb, "Feuerwehrzulage", False))
        Assert.Equal({65, 66, 67}, {sa.getRentenEintrittsDatumGerundet(#6/1/1956#), sa.getRentenEintrittsDatumGerundet(#3/15/1962#), sa.getRentenEintrittsDatumGerundet(#1/1/1963#)})
        ' Firefighters born from 1964 retire at 62 (1963: 61 years 10 months); 45 service years from the age of 17 allow
        ' retirement at 65, not at 62.
        For Each land As ZalmeTro.Bundesland In {New ZalmeTro.BadenWuerttemberg, New ZalmeTro.Bayern, New ZalmeTro.Berlin, New ZalmeTro.Brandenburg, New ZalmeTro.Bremen}
            Assert.Equal(#4/1/2026#, land.getRentenEintrittsDatumEcht(#3/15/1964#, "Feuerwehrzulage", False))
            Assert.Equal(65, ZalmeTro.auswZukuenftigeRentner.getRente45Dienstjahre(CStr(#9/1/1979#), CStr(#3/15/1962#), 67, False, 0, Nothing, ZalmeTro.auswZukuenftigeRentner.GRUPPE_AKTIVE, "", True, land, True))
        Next
    End Sub

End Class

''' <summary>
''' For each person group ticked in the main form's list, this loads prior-year and current-year
''' evaluation data and records notable cases as rows in the Besonderheiten table of the passed ds.
''' doAuswBesonderheiten calls check once per group. check pairs each prior-year person with a
''' current one by PersNr and Mitglied and reads each year's Teilwert or Barwert through getVal. It
''' then hands the pair to the individual tests, and zugangAbgang adds arrivals and departures
''' afterwards. The same ds object is threaded through and returned by every function, and a failure
''' inside a test becomes an "Ausnahme" row instead of ending the run. The shared schwelle sets the
''' percentage band used by both change tests.
''' </summary>
Module auswBesonderheiten
    Friend vglBesonders As Boolean
    ''' <summary>
    ''' Percentage band shared by both change tests. A change is reported when it reaches schwelle
    ''' percent up or down, so with 5 a change of exactly 5% is reported and one of 4.99% is not.
    ''' </summary>
    Friend schwelle As Integer = 5

    ''' <summary>
    ''' Runs check once for each ticked list entry, in the order Aktive, ehemalige Aktive, Rentner,
    ''' Versorgungsempfänger, Witwen, Invalide, Waise, lebenslange Waise. Rows accumulate in ds
    ''' across the groups.
    ''' </summary>
    Friend Function doAuswBesonderheiten(ByVal ds As ds, ByVal connVj As clsConn, ByVal connAkt As clsConn, ByVal vj As Date,
                                         ByVal akt As Date, ByVal mandantVj As String, ByVal mandantAkt As String) As ds

        Try
            ' List entries are addressed by position, not text: 0 Aktive, 1 ehemalige Aktive, 2
            ' Invalide, 3 Rentner, 4 Witwen, 5 Waise, 6 lebenslange Waise, as the calls below map
            ' them.
            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(0).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Aktive(r)", "Aktive", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(1).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "ehem. Aktive(r)", "ehemalig Aktive", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(3).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Rentner(in)", "Rentner", ds, vj, akt)

            End If

            ' List entry 3 (Rentner) drives both "Rentner(in)" and "Versorgungsempfänger", so ticking it
            ' runs both groups.
            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(3).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Versorgungsempfänger", "Versorgungsempfänger", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(4).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Witwe(r)", "Witwen", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(2).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Invalide", "Invalide", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(5).ToString) Then


                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Waise", "Waise", ds, vj, akt)

            End If


            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(6).ToString) Then

                ds = check(connVj, connAkt, mandantVj, mandantAkt, "Waise (lebensl. Zahlung)", "Waise (lebenslang)", ds, vj, akt)

            End If

        Catch ex As Exception


            ' Any exception stops the remaining groups. ds is still returned with the rows written
            ' by the groups that finished before the error.
            MsgBox("Fehler in Zeile 42: " + ex.Message + vbCrLf + ex.StackTrace)

        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Runs all per-person tests for one group. persGruppe is passed to openAuswDB, while persText
    ''' only feeds the status label. Prior-year persons drive the loop, so persons who exist only in
    ''' the current year are reached solely by zugangAbgang after the loop.
    ''' </summary>
    Private Function check(ByVal connVj As clsConn, ByVal connAkt As clsConn,
                           ByVal mandantVj As String, ByVal mandantAkt As String,
                           ByVal persGruppe As String, ByVal persText As String, ByVal ds As ds, ByVal vj As Date,
                           ByVal akt As Date) As ds

        Baustein.frmMain.lblnfo.Text = "Analysiere Besonderheiten " + persText
        ' Lets the form repaint the label before the database loads block the UI thread.
        Application.DoEvents()

        ' Both years are opened with the same arguments except the last flag, which is False for
        ' the prior year and True for the current one.
        Dim mdsVJ As clsMultiDS = dbVergleich.openAuswDB(persGruppe, connVj, mandantVj, True, False)
        Dim mdsAkt As clsMultiDS = dbVergleich.openAuswDB(persGruppe, connAkt, mandantAkt, True, True)

        ' The default views are reused for every person, and each iteration replaces their
        ' RowFilter.
        Dim dvpAkt As DataView = mdsAkt.DataTable("Person").DefaultView
        Dim dvpdAkt As DataView = mdsAkt.DataTable("PersDyn").DefaultView

        Dim dvpdVJ As DataView = mdsVJ.DataTable("PersDyn").DefaultView
        Dim drpAkt As DataRow
        Dim drpVJ As DataRow
        Dim perskey As String
        For Each drpVJ In mdsVJ.DataTable("Person").Rows

            perskey = drpVJ("Mitglied")
            ' A PersNr can occur more than once in the current year, so the loop below narrows the
            ' match by Mitglied.
            dvpAkt.RowFilter = "PersNr='" & drpVJ("PersNr") & "'"

            'wurde die Person selbigen gefunden?
            If dvpAkt.Count = 0 Then Continue For
            ' If no current row shares the Mitglied value, drpAkt stays Nothing. fruehrentner and
            ' invalide then end in an Ausnahme row.
            drpAkt = Nothing
            Dim drwAkt As DataRowView

            For Each drwAkt In dvpAkt
                ' There is no Exit For, so if several rows share the Mitglied value, the last one
                ' wins.
                If drwAkt("Mitglied") = perskey Then drpAkt = drwAkt.Row
            Next

            Dim valAkt As Single
            Dim valVJ As Single

            ' The current value comes from the row that matched on Mitglied, or from the first
            ' PersNr match when none did.
            valAkt = getVal(mdsAkt, If(drpAkt, dvpAkt(0).Row).Item("id"))
            ' getVal gives 0 when the person has no PersErg row, and
            ' aussergewoehnlicheVeraenderung then skips the person.
            valVJ = getVal(mdsVJ, drpVJ("id"))

            'Früh-Rentnerin / Früh-Rentner (eher Prüfung auf Stimmigkeit)
            ds = fruehrentner(drpAkt, drpVJ, valAkt, valVJ, ds)

            'Person ist Invalide geworden
            ds = invalide(drpAkt, drpVJ, valAkt, valVJ, ds)

            'Ausreißer
            ds = aussergewoehnlicheVeraenderung(drpAkt, drpVJ, valAkt, valVJ, ds)

            'PersDyn herausfinden
            dvpdAkt.RowFilter = "PersId=" & If(drpAkt, dvpAkt(0).Row).Item("id")
            ' PersDyn rows are keyed by each year's own person id, not by PersNr.
            dvpdVJ.RowFilter = "PersId=" & drpVJ("id")

            ' If either year lacks a PersDyn row, the component comparison is skipped. Otherwise
            ' only the first PersDyn row of each year is compared.
            If dvpdAkt.Count = 0 Or dvpdVJ.Count = 0 Then Continue For

            ds = aussergewoehnlicheAnwartschaft(drpAkt, dvpdAkt(0).Row, dvpdVJ(0).Row, valAkt, valVJ, ds)

        Next

        'Zugänge / Abgänge
        ds = zugangAbgang(mdsAkt, mdsVJ, ds)


        Return ds

    End Function

    ''' <summary>
    ''' Concatenating with "" turns DBNull into an empty string. A Nothing row or a missing column
    ''' raises an exception, which is caught and also yields "", so callers get a blank name instead
    ''' of an error.
    ''' </summary>
    Private Function getItem(ByVal dr As DataRow, ByRef key As String) As String
        Try
            Return ("" & dr(key)).ToString.Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the exception message as a row of Typ "Ausnahme". The table is changed in place, so
    ''' callers can ignore the returned ds.
    ''' </summary>
    Private Function printExceptionInRow(ByVal ex As Exception, ByVal ds As ds, ByVal name As String, ByVal persNr As String) As ds

        Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow

        myRow.persname = name
        myRow.persnr = persNr
        myRow.Besonderheit = ex.Message
        myRow.Typ = "Ausnahme"
        ds.Besonderheiten.Rows.Add(myRow)

        Return ds

    End Function



    ''' <summary>
    ''' Flags a move from Aktive(r) to Rentner(in) or Versorgungsempfänger when GebDat plus RenteAb
    ''' years lies after dbVergleich.rgBerechnungsStichTag. Example: a person aged 62 at the
    ''' Stichtag with RenteAb 65 reaches pension age three years later, so a row is written; with
    ''' RenteAb 60 no row is written.
    ''' </summary>
    Private Function fruehrentner(ByVal persRowAkt As DataRow, ByVal persRowVJ As DataRow, ByVal valAkt As Single, ByVal valVJ As Single, ds As ds) As ds


        Dim name As String = getItem(persRowAkt, "Name")
        Dim persnr As String = getItem(persRowAkt, "PersNr")
        Dim pgAkt As String
        Dim pgVJ As String
        Dim renteAb As Integer
        Dim geburtsdatum As Date
        Try
            pgAkt = ("" & persRowAkt("personengruppe")).ToString.Trim
            pgVJ = ("" & persRowVJ("personengruppe")).ToString.Trim
            ' The & operator builds a string first, so DBNull becomes "0" and 65 becomes "065".
            ' These convert to the Integer values 0 and 65.
            renteAb = 0 & persRowVJ("RenteAb")
            geburtsdatum = persRowVJ("GebDat")

            If pgVJ = "Aktive(r)" And (pgAkt = "Rentner(in)" Or pgAkt = "Versorgungsempfänger") Then

                'Überprüfen, ob fruehrentner
                Dim rentenbeginn As Date = geburtsdatum.AddYears(renteAb)

                If rentenbeginn > dbVergleich.rgBerechnungsStichTag Then
                    Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow
                    myRow.persname = name
                    myRow.persnr = persnr
                    myRow.Besonderheit = "Person ist vor dem eigentlichen Renteneintrittsdatum zum Rentner geworden."
                    myRow.BWTWLJ = CType(valAkt, Decimal)
                    myRow.BWTWVJ = CType(valVJ, Decimal)
                    myRow.Typ = "Person ist vor dem eigentlichen Renteneintrittsdatum zum Rentner geworden."
                    ds.Besonderheiten.Rows.Add(myRow)

                End If

            End If
        Catch ex As Exception
            printExceptionInRow(ex, ds, name, persnr)
        End Try


        Return ds


    End Function

    ''' <summary>
    ''' Reports every change of group from Aktive(r) to Invalide, with no date condition, and
    ''' records both years' values for comparison.
    ''' </summary>
    Private Function invalide(ByVal persRowAkt As DataRow, ByVal persRowVJ As DataRow, ByVal valAkt As Single, ByVal valVJ As Single, ds As ds) As ds

        Dim name As String = getItem(persRowAkt, "Name")
        Dim persnr As String = getItem(persRowAkt, "PersNr")
        Dim pgAkt As String
        Dim pgVJ As String
        Dim renteAb As Integer
        Dim geburtsdatum As Date
        Try
            pgAkt = ("" & persRowAkt("personengruppe")).ToString.Trim
            pgVJ = ("" & persRowVJ("personengruppe")).ToString.Trim
            renteAb = 0 & persRowVJ("RenteAb")
            geburtsdatum = persRowVJ("GebDat")

            If pgVJ = "Aktive(r)" And pgAkt = "Invalide" Then

                'diese Person hat sich von aktiv-> Invalide gewandelt

                Dim rentenbeginn As Date = geburtsdatum.AddYears(renteAb)

                Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow
                myRow.persname = name
                myRow.persnr = persnr
                myRow.Besonderheit = "Person ist invalide geworden."
                myRow.BWTWLJ = CType(valAkt, Decimal)
                myRow.BWTWVJ = CType(valVJ, Decimal)
                myRow.Typ = "Person ist invalide geworden."
                ds.Besonderheiten.Rows.Add(myRow)


            End If
        Catch ex As Exception
            printExceptionInRow(ex, ds, name, persnr)
        End Try


        Return ds

    End Function


    ''' <summary>
    ''' Compares the two yearly totals. The label reads Barwert or Teilwert according to the same
    ''' checkbox getVal uses to choose its column, so the text always matches the compared value.
    ''' </summary>
    Private Function aussergewoehnlicheVeraenderung(ByVal persRowAkt As DataRow, ByVal persRowVJ As DataRow, ByVal valAkt As Single, ByVal valVJ As Single, ds As ds) As ds

        Dim name As String = getItem(persRowAkt, "Name")
        Dim persnr As String = getItem(persRowAkt, "PersNr")
        Dim bezeichnung As String
        Dim prozAenderung As Single
        Dim ueberschrift As String

        Try

            bezeichnung = "Teilwert"

            If Baustein.frmMain.chkNurBW.Checked Then
                bezeichnung = "Barwert"
            End If

            ' A zero in either year means there is no comparable result, since getVal gives 0 when
            ' a result is missing. This check also keeps the division below from having a zero
            ' divisor.
            If valAkt = 0 Or valVJ = 0 Then Return ds

            If valAkt = valVJ Then Return ds

            ' Example: valVJ 1000 and valAkt 1060 give 1060 / 10 - 100 = 6, which is outside the
            ' band, so "gestiegen". valAkt 940 gives -6 and "gesunken", and valAkt 1030 gives 3
            ' and no row.
            prozAenderung = valAkt / (valVJ / 100) - 100

            If prozAenderung > -1 * schwelle And prozAenderung < schwelle Then Return ds

            ueberschrift = ""
            ' Values inside the band have already returned, so any value below schwelle here is at
            ' most -schwelle. Exactly -5 therefore reads "gesunken" and exactly 5 reads
            ' "gestiegen".
            If prozAenderung < schwelle Then
                ueberschrift = "gesunken"
            Else
                ueberschrift = "gestiegen"
            End If

            Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow

            myRow.persname = name
            myRow.persnr = persnr
            myRow.Besonderheit = bezeichnung & " um " & CStr(General.runden(prozAenderung, 2)) & "% " & ueberschrift
            myRow.BWTWLJ = CType(valAkt, Decimal)
            myRow.BWTWVJ = CType(valVJ, Decimal)
            ' Typ holds a fixed category text for each measure, while Besonderheit carries the
            ' actual rounded percentage.
            myRow.Typ = bezeichnung + " um mehr als " + CStr(schwelle) + "% gestiegen/gesunken!"
            ds.Besonderheiten.Rows.Add(myRow)


        Catch ex As Exception
            printExceptionInRow(ex, ds, name, persnr)
        End Try


        Return ds


    End Function

    ''' <summary>
    ''' Compares the individual PersDyn components. The prepared row is a template: isBesonders
    ''' adds a copy of it for each component that passes the threshold.
    ''' </summary>
    Private Function aussergewoehnlicheAnwartschaft(ByVal persRowAkt As DataRow, ByVal persDynRowAkt As DataRow, ByVal persDynRowVJ As DataRow, ByVal valAkt As Single, ByVal valVJ As Single, ds As ds) As ds

        Dim name As String = getItem(persRowAkt, "Name")
        Dim persnr As String = getItem(persRowAkt, "PersNr")

        Try

            ' Name, number and both totals are set once on the template. isBesonders then only
            ' rewrites the text for each component.
            Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow

            myRow.persname = name
            myRow.persnr = persnr
            myRow.BWTWLJ = CType(valAkt, Decimal)
            myRow.BWTWVJ = CType(valVJ, Decimal)

            ' If the totals are equal, the detached template is discarded and nothing is recorded.
            If valAkt = valVJ Then Return ds

            'Arbeitnehmeranteil (Aktiv)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "ArWert", myRow, ds)

            'Arbeitnehmeranteil (Ruhestand)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "ArhWert", myRow, ds)

            'Ehegattenanteil (IR)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "IrWert", myRow, ds)

            'Ehegattenanteil (IRH)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "IrhWert", myRow, ds)

            'Hinterbliebenenanteil (HR)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "HrWert", myRow, ds)

            'Steigerungsanteil (STG)
            ds = isBesonders(persDynRowAkt, persDynRowVJ, "StgWert", myRow, ds)

        Catch ex As Exception
            printExceptionInRow(ex, ds, name, persnr)
        End Try

        Return ds


    End Function


    ''' <summary>
    ''' Compares the two Person tables of one group by PersNr only. A number present only in the
    ''' current year is an arrival, and one present only in the prior year is a departure. The value
    ''' for the missing year is written as 0.
    ''' </summary>
    Private Function zugangAbgang(ByVal mdsAkt As clsMultiDS, ByVal mdsVJ As clsMultiDS, ByVal ds As ds) As ds

        Dim dvpVJ As DataView = mdsVJ.DataTable("Person").DefaultView
        Dim dvpAkt As DataView = mdsAkt.DataTable("Person").DefaultView

        Dim name, persnr As String
        Dim drp As DataRow

        'Zugänge?
        For Each drp In mdsAkt.DataTable("Person").Rows

            name = getItem(drp, "Name")
            persnr = getItem(drp, "PersNr")

            Try

                ' Each person has its own Try block, so a failing row adds an Ausnahme entry and
                ' the loop continues with the next person.
                dvpVJ.RowFilter = "PersNr='" & drp("PersNr") & "'"

                'eine Person kann noch dazugekommen sein ;-)
                If dvpVJ.Count = 0 Then

                    Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow

                    myRow.persname = name
                    myRow.persnr = persnr
                    myRow.Besonderheit = "Zugang der Person im laufenden Jahr."
                    myRow.Typ = "Zugang der Person im laufenden Jahr."
                    ' The arrival's value comes from getVal, so it follows the same
                    ' Barwert/Teilwert choice as the other tests.
                    myRow.BWTWLJ = CType(getVal(mdsAkt, drp("id")), Decimal)
                    myRow.BWTWVJ = 0
                    ds.Besonderheiten.Rows.Add(myRow)

                End If

            Catch ex As Exception
                printExceptionInRow(ex, ds, name, persnr)
            End Try

        Next

        'Abgänge?
        For Each drp In mdsVJ.DataTable("Person").Rows

            name = getItem(drp, "Name")
            persnr = getItem(drp, "PersNr")


            Try

                ' The same PersNr filter is applied in the other direction: a prior-year person
                ' with no current match has left.
                dvpAkt.RowFilter = "PersNr='" & drp("PersNr") & "'"

                'eine Person kann gestorben / weg sein ;-)
                If dvpAkt.Count = 0 Then

                    Dim myRow As ds.BesonderheitenRow = ds.Besonderheiten.NewRow

                    myRow.persname = name
                    myRow.persnr = persnr
                    myRow.Besonderheit = "Abgang der Person im laufenden Jahr."
                    myRow.BWTWLJ = 0
                    myRow.BWTWVJ = CType(getVal(mdsVJ, drp("id")), Decimal)
                    myRow.Typ = "Abgang der Person im laufenden Jahr."
                    ds.Besonderheiten.Rows.Add(myRow)

                End If

            Catch ex As Exception
                printExceptionInRow(ex, ds, name, persnr)
            End Try
        Next


        Return ds

    End Function


    ''' <summary>
    ''' Compares one PersDyn column between the years with the same percentage rule as
    ''' aussergewoehnlicheVeraenderung. When the change is outside the band, it adds a copy of
    ''' besRow. An exception here adds neither a row nor an Ausnahme entry.
    ''' </summary>
    Private Function isBesonders(ByVal persDynRowAkt As DataRow, ByVal persDynRowVJ As DataRow, ByVal column As String, ByVal besRow As ds.BesonderheitenRow, ByVal ds As ds) As ds

        Dim prozAenderung As Single
        Dim ueberschrift As String

        Try

            Dim valVJ As Single = 0 & persDynRowVJ(column)
            Dim valAkt As Single = 0 & persDynRowAkt(column)

            ' Only the case where both values are zero is skipped. If just the prior-year value is
            ' zero, Single division gives an infinite percentage. That lands outside the band and
            ' reads "gestiegen", or "gesunken" for a negative current value.
            If valVJ = 0 And valAkt = 0 Then Return ds
            If valVJ = valAkt Then Return ds

            prozAenderung = valAkt / (valVJ / 100) - 100

            If prozAenderung > -1 * schwelle And prozAenderung < schwelle Then Return ds

            ueberschrift = ""
            If prozAenderung < schwelle Then
                ueberschrift = "gesunken"
            Else
                ueberschrift = "gestiegen"
            End If

            'Meldung formatieren
            besRow.Besonderheit = column & " um " & CStr(General.runden(prozAenderung, 2)) & "% " & ueberschrift
            besRow.Typ = "Anwartschaft um mehr als " + CStr(schwelle) + "% gestiegen/gesunken"
            ' Adding ItemArray creates a new row from the values and leaves besRow detached. The
            ' next column can then overwrite its text and be added again.
            ds.Besonderheiten.Rows.Add(besRow.ItemArray)

        Catch ex As Exception

        End Try

        Return ds
    End Function


    ''' <summary>
    ''' Reads the first PersErg row for the id. It uses ErgBarwertVorsorge when chkNurBW is ticked
    ''' and ErgTeilwertVorsorge otherwise. A missing row or a DBNull value yields 0.
    ''' </summary>
    Private Function getVal(ByVal mds As clsMultiDS, ByVal persId As Integer) As Single
        Dim dv As DataView = mds.DataTable("PersErg").DefaultView

        dv.RowFilter = "PersId=" + CStr(persId)

        Dim val As Single = 0

        If dv.Count <> 0 Then
            If Baustein.frmMain.chkNurBW.Checked Then
                val = 0 & dv(0).Item("ErgBarwertVorsorge")
            Else
                val = 0 & dv(0).Item("ErgTeilwertVorsorge")
            End If

        End If

        Return val

    End Function

End Module

''' <summary>
''' For each person group ticked in the main form's list, this collects the persons whose Status is
''' not 'OK' from the prior-year and current-year data and copies them into the Fehler table of the
''' passed ds. doAuswFehler maps list entries to group values the same way auswBesonderheiten does
''' and calls doAuswFehlerAkt once per group. Rows accumulate in ds across groups, and each row is
''' stamped with the Stichtag of the year it came from.
''' </summary>
Module auswFehler

    Friend vglNichtBerechnet As Boolean

    ''' <summary>
    ''' Groups run in the same order and with the same list positions as in auswBesonderheiten.
    ''' Entry 3 again covers both "Rentner(in)" and "Versorgungsempfänger".
    ''' </summary>
    Friend Function doAuswFehler(ByVal ds As ds, ByVal connVj As clsConn, ByVal connAkt As clsConn, ByVal vj As Date, ByVal akt As Date, ByVal mandantVj As String, ByVal mandantAkt As String) As ds

        Try

            'Zunächst für alle ausgewählten Personengruppen die Fehlerströme aufrufen
            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(0).ToString) Then 'AktiveFehler
                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Aktive(r)", "Aktive", ds, vj, akt)
            End If


            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(1).ToString) Then 'ehemAktiveFehler
                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "ehem. Aktive(r)", "ehemalig Aktive", ds, vj, akt)
            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(3).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Rentner(in)", "Rentner", ds, vj, akt)

            End If

            ' As in auswBesonderheiten, list entry 3 (Rentner) covers both "Rentner(in)" and
            ' "Versorgungsempfänger".
            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(3).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Versorgungsempfänger", "Versorgungsempfänger", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(4).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Witwe(r)", "Witwen", ds, vj, akt)

            End If


            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(2).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Invalide", "Invalide", ds, vj, akt)

            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(5).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Waise", "Waise", ds, vj, akt)


            End If

            If Baustein.frmMain.clbPersonengruppe.CheckedItems.Contains(Baustein.frmMain.clbPersonengruppe.Items(6).ToString) Then

                ds = doAuswFehlerAkt(connVj, connAkt, mandantVj, mandantAkt, "Waise (lebensl. Zahlung)", "Waise (lebenslang)", ds, vj, akt)


            End If


            Return ds

        Catch ex As Exception

            ' On any exception the user sees the stack trace and the caller receives Nothing
            ' instead of the partly filled ds, so callers must be ready for a Nothing result.
            MsgBox("Fehler in Zeile 22: " + ex.StackTrace)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Copies the rows with errors for one group into the Fehler table, writing prior-year rows
    ''' first and then current-year rows. persGruppe both selects the data through openAuswDB and
    ''' appears in the status label.
    ''' </summary>
    Private Function doAuswFehlerAkt(ByVal connVj As clsConn, ByVal connAkt As clsConn, ByVal mandantVj As String, ByVal mandantAkt As String, ByVal persGruppe As String, ByVal persText As String, ByVal ds As ds, ByVal vj As Date, ByVal akt As Date) As ds

        Dim drDsFehler As DataRow
        Dim dtFehler As DataTable = ds.Tables("Fehler")
        Dim drFehlerVJ() As DataRow
        Dim drFehlerAkt() As DataRow
        Baustein.frmMain.lblnfo.Text = "Analysiere Fehler " + persGruppe

        'zunächst das Vorjahr
        Dim mdsVJ As clsMultiDS = dbVergleich.openAuswDB(persGruppe, connVj, mandantVj, False, False)
        Dim dtpVJ As DataTable = mdsVJ.DataTable("Person")
        ' Only the selected rows are kept, so the rest of the method works on the two arrays
        ' rather than on the loaded tables.
        drFehlerVJ = dtpVJ.Select("Status <> 'OK'")
        dtpVJ = Nothing

        'dann aktuelles Jahr
        Dim mdsAkt As clsMultiDS = dbVergleich.openAuswDB(persGruppe, connAkt, mandantAkt, False, True)
        Dim dtpAkt As DataTable = mdsAkt.DataTable("Person")
        drFehlerAkt = dtpAkt.Select("Status <> 'OK'")
        dtpAkt = Nothing
        mdsAkt = Nothing

        Baustein.frmMain.pgInfo.Value = 0
        ' The bar's maximum is the total of both arrays, and each copied row advances it by one,
        ' so the bar is full exactly when the group is done. Value is reset first because the bar
        ' is shared by every group.
        Baustein.frmMain.pgInfo.Maximum = drFehlerVJ.Length + drFehlerAkt.Length

        'Daten schreiben
        For i As Integer = 0 To drFehlerVJ.Length - 1

            Baustein.frmMain.pgInfo.Value += 1
            Application.DoEvents()
            ' Fehler columns are filled by name from the Person row; the source column "name" goes
            ' into "persname".
            drDsFehler = dtFehler.NewRow
            drDsFehler.Item("personengruppe") = drFehlerVJ(i).Item("personengruppe")
            drDsFehler.Item("fehlertext") = drFehlerVJ(i).Item("fehlertext")
            drDsFehler.Item("persnr") = drFehlerVJ(i).Item("persnr")
            drDsFehler.Item("persname") = drFehlerVJ(i).Item("name")
            drDsFehler.Item("gebdat") = drFehlerVJ(i).Item("gebdat")
            drDsFehler.Item("status") = drFehlerVJ(i).Item("status")
            ' stichtag records which year the error came from: vj for these rows and akt for the
            ' current-year loop below.
            drDsFehler.Item("stichtag") = vj
            dtFehler.Rows.Add(drDsFehler)

        Next
        drFehlerVJ = Nothing

        For i As Integer = 0 To drFehlerAkt.Length - 1

            Baustein.frmMain.pgInfo.Value += 1
            Application.DoEvents()
            drDsFehler = dtFehler.NewRow
            drDsFehler.Item("personengruppe") = drFehlerAkt(i).Item("personengruppe")
            drDsFehler.Item("fehlertext") = drFehlerAkt(i).Item("fehlertext")
            drDsFehler.Item("persnr") = drFehlerAkt(i).Item("persnr")
            drDsFehler.Item("persname") = drFehlerAkt(i).Item("name")
            drDsFehler.Item("gebdat") = drFehlerAkt(i).Item("gebdat")
            drDsFehler.Item("status") = drFehlerAkt(i).Item("status")
            ' Current-year rows carry the akt date, so a person with errors in both years appears
            ' twice and the two rows differ by stichtag.
            drDsFehler.Item("stichtag") = akt
            dtFehler.Rows.Add(drDsFehler)

        Next
        Return ds

    End Function

End Module

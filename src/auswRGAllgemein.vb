''' <summary>
''' Compares calculation parameters from two databases and writes each difference as a row with
''' parameter, vj and akt into the "Rechengrundlagen" table of ds. doAuswRechengrundlagen fills the
''' module-level collections colSysParVJ and colsSysParAkt, which vergleiche reads, so they must be
''' loaded before the first vergleiche call; they are cleared again in Finally. openAuswDBRG
''' supplies the ergbundesland values of both sides. getBesoldungsTabelle reports any ergbundesland
''' found on only one side, and addDataRow writes each row, showing "True" and "False" as "Ja" and
''' "Nein".
''' </summary>
Module auswRGAllgemein

    Private colSysParVJ As Collection
    Private colsSysParAkt As Collection

    ''' <summary>
    ''' Returns the same ds, or Nothing after a message box if any step fails. Rows appear in the
    ''' order of the calls below. The isNORRERIO6 flags choose which getter reads each side's
    ''' parameters.
    ''' </summary>
    Friend Function doAuswRechengrundlagen(ByVal connVj As clsConn, ByVal connAkt As clsConn,
                                         ByVal ds As ds,
                                         ByVal mandantVj As String, ByVal mandantAkt As String,
                                         ByVal isNORRERIO6Akt As Boolean, ByVal isNORRERIO6VJ As Boolean,
                                         ByVal aktVorlageVj As String, ByVal AktVorlageAkt As String) As ds
        Dim dtPersErgVJ As DataTable
        Dim dtPersErgAkt As DataTable


        Dim dtDS As DataTable

        dtDS = ds.Tables("Rechengrundlagen")

        Try

            dtPersErgVJ = openAuswDBRG(connVj, mandantVj, False).DataTable("PersErg")
            dtPersErgAkt = openAuswDBRG(connAkt, mandantAkt, True).DataTable("PersErg")


            ' Each side's read is preceded by pointing GlobalVars.norrerio5Conn at that side's
            ' connection. After both reads it stays on connAkt.
            GlobalVars.norrerio5Conn = connVj
            If isNORRERIO6VJ = True Then
                colSysParVJ = Norrerio5Kompatibel.getSysParRGAllItems60(aktVorlageVj, connVj, dbVergleich.sqlBestandVJ)
            Else
                colSysParVJ = Norrerio5Kompatibel.getSysParRGAllItems(aktVorlageVj, connVj, dbVergleich.sqlBestandVJ)
            End If
            GlobalVars.norrerio5Conn = connAkt
            If isNORRERIO6Akt = True Then
                colsSysParAkt = Norrerio5Kompatibel.getSysParRGAllItems60(AktVorlageAkt, connAkt, dbVergleich.sqlBestandAKT)
            Else
                colsSysParAkt = Norrerio5Kompatibel.getSysParRGAllItems(AktVorlageAkt, connAkt, dbVergleich.sqlBestandAKT)
            End If

            Baustein.frmMain.lblnfo.Text = "Analysiere Rechengrundlagen"
            Application.DoEvents()
            ' Differing template names give a "Bewertungsverfahren" row, which is always the first
            ' row written.
            If AktVorlageAkt <> aktVorlageVj Then
                Dim drDS As DataRow
                drDS = dtDS.NewRow
                drDS("parameter") = "Bewertungsverfahren"
                drDS("vj") = aktVorlageVj
                drDS("akt") = AktVorlageAkt
                dtDS.Rows.Add(drDS)

            End If

            ds = vergleiche(ds, "Stichtag", "Stichtag")
            ds = getBesoldungsTabelle(ds, dtPersErgVJ, dtPersErgAkt)
            ds = vergleiche(ds, "BilMon", "Bilanzmonat")
            ds = vergleiche(ds, "RechnungsZinsVers", "Zins %")
            ds = vergleiche(ds, "MindestVersbeachten", "mindest Versorgung")
            ds = vergleiche(ds, "BundesLand", "Bundesland")
            ds = vergleiche(ds, "SVAnrechEUR", "SV Anrech EUR")
            ds = vergleiche(ds, "AnrSVProzent", "Anr SV Prozent")
            ds = vergleiche(ds, "HrWert", "HBL Wert %")
            ds = vergleiche(ds, "ErmittlungGRV", "Ermittlung GRV")
            ds = vergleiche(ds, "DomiAnr", "Dominanz Anrechnung")
            ds = vergleiche(ds, "DomiZus", "Dominanz Zusage")
            ds = vergleiche(ds, "FBegGrundlage", "Finanzierung Grundlage")
            ' Either year may lack the financing basis, as it may lack fluctuation below.
            If (colSysParVJ.Contains("FBegGrundlage") AndAlso colSysParVJ.Item("FBegGrundlage") = "individuell") Or (colsSysParAkt.Contains("FBegGrundlage") AndAlso colsSysParAkt.Item("FBegGrundlage") = "individuell") Then

                ds = vergleiche(ds, "FBeginn", "Finanzierungsbeginn")
            End If
            ds = vergleiche(ds, "RDynZeitpunkt", "Zeitp. Rentendynamik")
            ds = vergleiche(ds, "AnspGewErstJ", "Anspr. 1.Jahr")
            ds = vergleiche(ds, "Altersgenauigkeit", "Altersgenauigkeit")
            ds = vergleiche(ds, "RenteAb", "Rente ab")
            ds = vergleiche(ds, "WaisenEndAlter", "Waisenendalter")
            ds = vergleiche(ds, "RenteAbFWB", "Rente ab FWB")
            ds = vergleiche(ds, "Richttafel", "Richttafel")
            ds = vergleiche(ds, "AnzZahlungen", "Anz. Zahlungen p.a.")
            ' The third argument stands in for a missing key. Example: Rententrend absent in Vj
            ' and "0" in Akt adds no row, but "1.5" in Akt adds a row with vj "0" and akt "1.5".
            ds = vergleiche(ds, "Rententrend", "Rententrend %", "0")
            ds = vergleiche(ds, "Gehaltstrend", "Gehaltstrend %", "0")
            ds = vergleiche(ds, "TrendMitDynamik", "Trend mit Dynamik")
            ds = vergleiche(ds, "mntelVerfahren", "m/n-tel Verfahren")
            ds = vergleiche(ds, "bilmogRatierlich", "ratierlich")
            ds = vergleiche(ds, "degressivesmntel", "Degressives m/n-tel")
            ds = vergleiche(ds, "altersVerschiebung", "Altersverschiebung Jahre", "0")
            ds = vergleiche(ds, "RTmodqxaa", "Faktor qxaa", "1")
            ds = vergleiche(ds, "RTmodIX", "Faktor IX", "1")
            ds = vergleiche(ds, "RTmodsx", "Faktor sx", "1")
            ds = vergleiche(ds, "RTmodhx", "Faktor hx", "1")
            ds = vergleiche(ds, "RTmodqxr", "Faktor qxr", "1")
            ds = vergleiche(ds, "RTmodqxw", "Faktor qxw", "1")
            ds = vergleiche(ds, "RTmodyx", "Faktor yx", "0")
            ds = vergleiche(ds, "RTmodqxi", "Faktor qxi", "1")
            ds = vergleiche(ds, "RTmodTrendJahre", "Anz. Jahre kurzfr. Trend ", "10")
            ' Fluctuation missing in one year counts as off there.
            If colSysParVJ.Contains("flukPension") Or colsSysParAkt.Contains("flukPension") Then
                If (colSysParVJ.Contains("flukPension") AndAlso colSysParVJ.Item("flukPension") = "True") Or (colsSysParAkt.Contains("flukPension") AndAlso colsSysParAkt.Item("flukPension") = "True") Then
                    ds = vergleiche(ds, "flEndAlter", "Fluktuation bis")
                    ds = vergleiche(ds, "flWert", "Fluktuation Wert%")
                    ds = vergleiche(ds, "FluktuationVariante", "Fluktuation Variante")
                    ds = vergleiche(ds, "flukPension", "Fluktuation")
                End If
            End If
            ' With the default "False", a side that lacks the key matches a side holding "False",
            ' so no row is added.
            ds = vergleiche(ds, "rente45Dj", "Renteneintritt nach 45 Dienstjahren", "False")
            ds = vergleiche(ds, "RentenEinIR", "Anhebung Renteneintritt wg. Dienstunfähigkeit", "False")
            Return ds
        Catch ex As Exception
            MsgBox("Fehler in Zeile 85: " & ex.Message, MsgBoxStyle.Information, Baustein.header)
            Return Nothing
        Finally
            colSysParVJ = Nothing
            colsSysParAkt = Nothing
        End Try

    End Function

    ''' <summary>
    ''' With a mandant, first finds the id of the first Mandant matching by name or by mitglied,
    ''' depending on displayMember. It then loads persid and ergbundesland for that Mandant's
    ''' persons in the two Personengruppen with Status 'OK'. Without a mandant it loads those
    ''' columns for all such persons. isAkt selects which sqlBestand filter applies, and -1 or below
    ''' means no filter.
    ''' </summary>
    Private Function openAuswDBRG(ByVal conn As clsConn, ByVal mandant1 As String, ByVal isAkt As Boolean) As clsMultiDS
        Dim mds As clsMultiDS
        Dim mid As Long
        Dim whereSqlBestand As String
        If mandant1 <> "" Then
            If isAkt = True Then
                If dbVergleich.sqlBestandAKT > -1 Then
                    whereSqlBestand = " AND SQLBestand = " & dbVergleich.sqlBestandAKT
                Else
                    whereSqlBestand = ""
                End If
            Else
                If dbVergleich.sqlBestandVJ > -1 Then
                    whereSqlBestand = " AND SQLBestand = " & dbVergleich.sqlBestandVJ
                Else
                    whereSqlBestand = ""
                End If
            End If
            Select Case dbVergleich.displayMember
                Case "MandantName"
                    mds = New clsMultiDS("select top 1 id from mandant where mandantname='" & Replace(mandant1, "'", "''") & "'" & whereSqlBestand, "mandant", conn, False, Nothing, True)
                Case Else
                    mds = New clsMultiDS("select top 1 id from mandant where mitglied='" & Replace(mandant1, "'", "''") & "'" & whereSqlBestand, "mandant", conn, False, Nothing, True)
            End Select
            ' If no Mandant matches, Rows(0) raises, and the error is caught and shown by
            ' doAuswRechengrundlagen.
            mid = mds.DataTable("mandant").Rows(0)("id")
            mds.Add("select persid ,ergbundesland from perserg where persid in (select id from person where mid=" & mid & " AND (Personengruppe='ehem. Aktive(r)' OR Personengruppe='Aktive(r)' ) AND Status = 'OK' )", "Perserg", False, Nothing, False)
        Else
            If isAkt = True Then
                If dbVergleich.sqlBestandAKT > -1 Then
                    whereSqlBestand = " AND mid in(SELECT id FROM Mandant WHERE SQLBestand =" & dbVergleich.sqlBestandAKT & ")"
                Else
                    whereSqlBestand = ""
                End If
            Else
                If dbVergleich.sqlBestandVJ > -1 Then
                    whereSqlBestand = " AND mid in(SELECT id FROM Mandant WHERE SQLBestand =" & dbVergleich.sqlBestandVJ & ")"
                Else
                    whereSqlBestand = ""
                End If
            End If
            mds = New clsMultiDS("select persid,ergbundesland from perserg where persid in (select id from person where (Personengruppe='ehem. Aktive(r)' OR Personengruppe='Aktive(r)' ) AND Status = 'OK'" & whereSqlBestand & ")", "Perserg", conn, False, Nothing, True)
        End If

        Return mds

    End Function

    ''' <summary>
    ''' Collects the distinct non-null ergbundesland values of each side, removes those present on
    ''' both, and writes one row listing what is left. Example: Vj {A, B} and Akt {B, C} give a row
    ''' with vj "A" and akt "C", each followed by a newline. When both sets are equal, nothing is
    ''' written.
    ''' </summary>
    Private Function getBesoldungsTabelle(ds As ds, dtPersErgVJ As DataTable, dtPersErgAkt As DataTable) As ds
        Dim colBLAKt As New Collection
        Dim colBLVJ As New Collection
        Dim colBLBeide As New Collection
        Dim drArr() As DataRow

        drArr = dtPersErgAkt.Select("not ergbundesland is null")
        For i = 0 To drArr.Length - 1
            ' The value serves as both item and key, and the Contains check keeps a repeated value
            ' from raising a duplicate-key error.
            If colBLAKt.Contains(drArr(i)("ergbundesland")) = False Then
                colBLAKt.Add(drArr(i)("ergbundesland"), drArr(i)("ergbundesland"))
            End If
        Next


        drArr = dtPersErgVJ.Select("not ergbundesland is null")
        For i = 0 To drArr.Length - 1
            If colBLVJ.Contains(drArr(i)("ergbundesland")) = False Then
                colBLVJ.Add(drArr(i)("ergbundesland"), drArr(i)("ergbundesland"))
            End If
        Next

        For i = 1 To colBLVJ.Count
            If colBLAKt.Contains(colBLVJ.Item(i)) Then
                colBLBeide.Add(colBLVJ.Item(i), colBLVJ.Item(i))

            End If
        Next

        For i = 1 To colBLAKt.Count
            ' The Contains check on colBLBeide stops a value already added by the loop above from
            ' being added twice, which would raise.
            If colBLVJ.Contains(colBLAKt.Item(i)) AndAlso colBLBeide.Contains(colBLAKt.Item(i)) = False Then
                colBLBeide.Add(colBLAKt.Item(i), colBLAKt.Item(i))
            End If
        Next

        ' Removes values by key. Every key in colBLBeide was added only when present in both
        ' collections, so both Remove calls find it.
        For i = 1 To colBLBeide.Count
            colBLVJ.Remove(colBLBeide.Item(i))
            colBLAKt.Remove(colBLBeide.Item(i))
        Next

        If colBLAKt.Count > 0 Or colBLVJ.Count > 0 Then
            Dim dtDs As DataTable = ds.Tables("rechengrundlagen")
            Dim drDS As DataRow
            drDS = dtDs.NewRow
            drDS("parameter") = "Änderung Besoldungstabelle"
            drDS("vj") = ""
            For i = 1 To colBLVJ.Count
                drDS("vj") = drDS("vj") & colBLVJ.Item(i) & vbNewLine
            Next
            drDS("akt") = ""
            For i = 1 To colBLAKt.Count
                drDS("akt") = drDS("akt") & colBLAKt.Item(i) & vbNewLine
            Next
            dtDs.Rows.Add(drDS)
        End If


        Return ds
    End Function

    ''' <summary>
    ''' Reads the module-level collections filled by doAuswRechengrundlagen, and a missing key takes
    ''' defaultValue, which is empty when not given. The test is an exact string comparison, so "1"
    ''' and "1.0" count as different.
    ''' </summary>
    Private Function vergleiche(ByVal ds As ds, ByVal param As String, ByVal paramText As String, Optional ByVal defaultValue As String = "") As ds
        Dim akt As String
        Dim vj As String
        If colsSysParAkt.Contains(param) Then
            ' Concatenating with "" turns a Nothing item into an empty string before the
            ' comparison.
            akt = "" & colsSysParAkt.Item(param)
        Else
            akt = defaultValue
        End If
        If colSysParVJ.Contains(param) Then
            vj = "" & colSysParVJ.Item(param)
        Else
            vj = defaultValue
        End If

        If akt <> vj Then
            ds = addDataRow(ds, paramText, vj, akt)
        End If
        Return ds
    End Function

    ''' <summary>
    ''' Only the exact strings "True" and "False" become "Ja" and "Nein"; any other value, including
    ''' other casings, is written unchanged.
    ''' </summary>
    Private Function addDataRow(ByVal ds As ds, ByVal paramText As String, ByVal vj As String, ByVal akt As String) As ds
        Dim dtDs As DataTable = ds.Tables("rechengrundlagen")
        Dim drDS As DataRow
        drDS = dtDs.NewRow
        drDS("parameter") = paramText
        Select Case vj
            Case "True"
                vj = "Ja"
            Case "False"
                vj = "Nein"
        End Select
        Select Case akt
            Case "True"
                akt = "Ja"
            Case "False"
                akt = "Nein"
        End Select
        drDS("vj") = vj
        drDS("akt") = akt
        dtDs.Rows.Add(drDS)
        Return ds
    End Function

End Module

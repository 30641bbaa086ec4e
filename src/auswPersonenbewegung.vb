''' <summary>
''' Compares two years of person data for each person group and fills the shared DS with movement
''' rows, per-person value rows, parameter-change rows and summary rows. doAuswPersBewegung runs
''' auswPersBewPG once for each group ticked in frmMain.clbPersonengruppe and hands the same DS
''' along, so every pass appends to it. auswPersBewPG reads both years and builds a key from birth
''' date, Persnr and group. It matches these keys to mark each person as duplicate, new, gone or
''' present in both years, and passes matched persons to vergleichePersonDatenAufAenderung and
''' vergleichePersonTZAufAenderung. The module-level vgl switches choose which outputs are written,
''' and the caption collections, filled once by fillColCaption, decide which columns are compared
''' and how they are labelled.
''' </summary>
Module auswPersonenbewegung
    ''' <summary>
    ''' Switches read by the passes below. vglBewegungJePerson gates the Doppelt, Zugang and Abgang
    ''' rows, and vglWerteVerbrauch gates the Personverbrauch rows. vglPersonenDaten and vglTeilzeit
    ''' gate the two per-person comparisons, and vglVerdichtet gates the summary row.
    ''' vglUnverfallbar and vglHBLWert let the result comparison include ErgUnverfallbar and
    ''' ErgHrWertBeamte.
    ''' </summary>
    Friend vglMetaDaten As Boolean
    Friend vglVerdichtet As Boolean
    Friend vglBewegungJePerson As Boolean
    Friend vglPersonenDaten As Boolean
    Friend vglTeilzeit As Boolean 'Teilzeitfaktor
    Friend vglRstMandant As Boolean
    Friend vglUnverfallbar As Boolean
    Friend vglWerteVerbrauch As Boolean
    Friend vglKonstantePraemie As Boolean
    Friend vglHBLWert As Boolean
    Friend vglWertAnalyse As Boolean
    Friend vglZukuentigeRentner As Boolean
    ''' <summary>
    ''' Lookup tables keyed by column name, each holding the label shown in the parameter column.
    ''' They stay Nothing until the first doAuswPersBewegung call fills them, and are shared by all
    ''' later calls.
    ''' </summary>
    Private colPersonCaption As Collection = Nothing
    Private colRenHblCaption As Collection = Nothing
    Private colErgCaption As Collection = Nothing
    Private colErgCaptionLE As Collection = Nothing

    ''' <summary>
    ''' Returns the DS that the group passes have appended rows to. If anything throws here, the
    ''' message box shows the stack trace and the caller gets Nothing rather than the partly filled
    ''' DS.
    ''' </summary>
    Friend Function doAuswPersBewegung(ByVal connVJ As clsConn, ByVal connAkt As clsConn, ByVal mandantVj As String, ByVal mandantAkt As String, ByVal ds As DS) As DS
        ' The check on colPersonCaption alone is enough because fillColCaption creates all four
        ' collections together.
        If colPersonCaption Is Nothing Then fillColCaption()
        Try

            ' Items(3), Rentner, runs both the Rentner and the Versorgungsempfänger pass. Every pass appends
            ' to the same ds, so the order of these calls is the order of the result rows.
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(0).ToString) Then
                ' A group runs only when the text of its list item is among the checked items. The
                ' first string argument is the group value that the rows carry and that later
                ' Select Case blocks test.
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Aktive(r)", "Aktive", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(1).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "ehem. Aktive(r)", "ehemalig Aktive", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(3).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Rentner(in)", "Rentner", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(3).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Versorgungsempfänger", "Versorgungsempfänger", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(4).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Witwe(r)", "Witwen", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(2).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Invalide", "Invalide", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(5).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Waise", "Waise", ds)
            End If
            If frmMain.clbPersonengruppe.CheckedItems.Contains(frmMain.clbPersonengruppe.Items(6).ToString) Then
                ds = auswPersBewPG(connVJ, connAkt, mandantVj, mandantAkt, "Waise (lebensl. Zahlung)", "Waise (lebenslang)", ds)
            End If
            Return ds
        Catch ex As Exception
            MsgBox("Fehler in Zeile 22: " & ex.StackTrace)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills a zero reserve value from the ATZ or anniversary result when the regular value is 0,
    ''' and tags the group text so the source is visible. On Personverbrauch rows the target column
    ''' is vj or akt; on any other table it is RkstVJ or RkstAkt. bw picks ErgBarwertATZ over
    ''' ErgTeilwertJub. For example, RkstAkt 0 and ErgBarwertATZ 5000 give RkstAkt 5000 and change
    ''' personengruppe from Aktive(r) to ATZ Aktive(r).
    ''' </summary>
    Private Sub getATZOrJub(ByRef drBewegung As DataRow, ByVal drErg As DataRow, ByVal vj As Boolean, ByVal bw As Boolean)
        Dim feld As String = ""
        If vj Then
            If drBewegung.Table.TableName = "Personverbrauch" Then
                feld = "vj"
            Else
                feld = "RkstVJ"
            End If
        Else
            If drBewegung.Table.TableName = "Personverbrauch" Then
                feld = "akt"
            Else
                feld = "RkstAkt"
            End If
        End If
        ' A value that is already non-zero is left alone, so a regular reserve always wins over
        ' the ATZ or anniversary value. This conversion is outside the Try blocks, so a value that
        ' cannot become a Long propagates to the caller.
        If CLng(drBewegung(feld)) = 0 Then
            If bw Then
                Try
                    ' Prefixing "0" turns DBNull or an empty value into "0" and so into 0, and
                    ' leaves numbers unchanged, for example 1234 becomes "01234" and then 1234. If
                    ' the conversion fails, the empty Catch leaves the row untouched.
                    Dim ergBW As Long = CLng("0" & CLng("0" & drErg("ErgBarwertATZ")))
                    If ergBW <> 0 Then
                        drBewegung(feld) = ergBW
                        drBewegung("personengruppe") = "ATZ " & drBewegung("personengruppe")
                    End If
                Catch ex As Exception
                End Try
            Else
                Try
                    Dim ergBW As Long = CLng("0" & CLng("0" & drErg("ErgTeilwertJub")))
                    If ergBW <> 0 Then
                        drBewegung(feld) = ergBW
                        drBewegung("personengruppe") = "Jubiläum " & drBewegung("personengruppe")
                    End If
                Catch ex As Exception
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs one person group through both years and returns the same DS with its rows added. It
    ''' works in four steps: a prior-year pass and a current-year pass collect keys, ids and person
    ''' and result rows; a loop over current keys finds new and unchanged persons; a loop over prior
    ''' keys finds persons who left; then the optional summary row is written. Duplicate rows count
    ''' in anzVj and anzAkt and in the reserve totals, but not in the key collections.
    ''' </summary>
    Private Function auswPersBewPG(ByVal connVJ As clsConn, ByVal connAkt As clsConn, ByVal mandantVj As String, ByVal mandantAkt As String, ByVal persGruppe As String, ByVal textPG As String, ByVal ds As DS) As DS
        Dim keysVJ As Collection
        Dim colInfoVJTmpCol As New Collection
        Dim persInfo As person
        Dim idVJ As Collection
        Dim colInfoAkTmpCol As New Collection
        Dim keysAkt As Collection
        Dim idAkt As Collection

        Dim drPersonVj As DataRow = Nothing
        Dim drPersonAkt As DataRow
        Dim drPerson As DataRow
        Dim drPersVerbrauch As DataRow
        Dim drPersonLst() As DataRow

        Dim tbBwVJ As Long
        Dim tbBwAkt As Long
        Dim dtBewegung As DataTable
        Dim dtPersVerbrauch As DataTable
        Dim vj As Integer
        Dim zinsAk As Single
        Dim zinsVj As Single


        dtBewegung = ds.Tables("BestandsBewegung")


        dtPersVerbrauch = ds.Tables("Personverbrauch")
        Dim sp() As String

        Dim persKey As String
        Dim persNr As String
        Dim anzVj As Integer
        Dim anzAkt As Integer
        Dim anzGleich As Integer
        Dim zugang As Integer
        Dim abgang As Integer
        Dim zinsAnteil As Single


        Try
            Dim dtPersonenAkt As DataTable
            Dim dtPersonErgAkt As DataTable
            Dim dvPersVerbrauch As DataView
            Dim dvPersDynAkt As DataView
            Dim dvMandantAkt, dvMandantVj As DataView
            Dim multidsHelper As clsMultiDS

            ' The two openAuswDB calls differ only in connection, mandant and two flags. Only the
            ' current year supplies Persdyn, which feeds the interest share, and both years supply
            ' Mandant for mandant names.
            multidsHelper = openAuswDB(persGruppe, connAkt, mandantAkt, True, True)
            dtPersonenAkt = multidsHelper.DataTable("Person")
            dtPersonErgAkt = multidsHelper.DataTable("Perserg")


            dvPersDynAkt = multidsHelper.DataTable("Persdyn").DefaultView
            dvMandantAkt = multidsHelper.DataTable("Mandant").DefaultView
            multidsHelper = openAuswDB(persGruppe, connVJ, mandantVj, False, False)
            Dim dtPersonVJ As DataTable = multidsHelper.DataTable("Person")
            Dim dtPersonErgVJ As DataTable = multidsHelper.DataTable("Perserg")
            dvMandantVj = multidsHelper.DataTable("Mandant").DefaultView
            multidsHelper = Nothing
            frmMain.lblnfo.Text = "Analysiere " & persGruppe
            anzAkt = dtPersonenAkt.Rows.Count
            anzVj = dtPersonVJ.Rows.Count
            frmMain.pgInfo.Value = 0
            ' Each person row advances the bar once in its year's pass, and each key advances it
            ' once more in the comparison loops. Those loops check against Maximum, because
            ' duplicate rows add to the count without adding keys.
            frmMain.pgInfo.Maximum = (anzVj + anzAkt) * 2
            Application.DoEvents()
            zinsAnteil = 0

            keysVJ = New Collection
            keysAkt = New Collection
            idVJ = New Collection
            idAkt = New Collection
            anzGleich = 0
            zugang = 0
            abgang = 0
            ' Prior-year pass. For each row it either writes a Doppelt row or registers the key.
            ' In both cases it then adds the row's result value to tbBwVJ.
            For vj = 0 To anzVj - 1
                persInfo = Nothing
                drPersVerbrauch = Nothing
                frmMain.pgInfo.Value += 1
                Application.DoEvents()
                Try
                    drPersonVj = dtPersonVJ.Rows(vj)
                    ' The key joins the gebdat text with dots replaced, Persnr and personengruppe,
                    ' separated by Chr(23). For gebdat text 01.02.1960, Persnr 4711 and group
                    ' Aktive(r), the key is 01X02X1960, Chr(23), 4711, Chr(23), Aktive(r). The
                    ' same person in two groups gives two keys.
                    persKey = drPersonVj("gebdat").ToString.Replace(".", "X") & Chr(23) & drPersonVj("Persnr") & Chr(23) & drPersonVj("personengruppe")
                    ' A key seen again in the same year is reported as "Doppelt". Only the first
                    ' occurrence goes into keysVJ, idVJ and the person collections used for the
                    ' later comparison.
                    If keysVJ.Contains(persKey) Then
                        ' Without per-person movements a duplicate is skipped here, but the code
                        ' after End Try still runs and adds its value to tbBwVJ. persInfo and
                        ' drPersVerbrauch stay Nothing, so nothing else is recorded for it.
                        If Not vglBewegungJePerson Then Exit Try
                        drPerson = dtBewegung.NewRow
                        dtBewegung.Rows.Add(drPerson)
                        drPerson("personengruppe") = persGruppe
                        drPerson("bewegung") = "Doppelt"
                        drPerson("persNr") = drPersonVj("persnr") & ""
                        drPerson("persname") = drPersonVj("name") & ""
                        drPerson("gebdat") = drPersonVj("gebdat")
                        drPerson("DatumErstZugang") = drPersonVj("DatumErstZugang")
                        drPerson("MandantName") = getMandantName(CLng(drPersonVj("mid")), dvMandantVj)
                        drPerson("Hinweis") = drPersonVj("Bemerkungen")
                        drPersonLst = dtPersonErgVJ.Select("persid=" & drPersonVj("id"))
                        If drPersonLst.Length > 0 Then
                            drPersonVj = drPersonLst(0)
                            ' useBWVJ chooses the present value (ErgBarwertVorsorge) over the
                            ' partial value (ErgTeilwertVorsorge) for every reserve shown in this
                            ' module, except the current-year total below.
                            If useBWVJ Then
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                            End If
                            getATZOrJub(drPerson, drPersonVj, True, useBWVJ)
                        End If
                        ' drPersonVj now points at a result row, so the person id is read from the
                        ' person row itself, here and for the total below.
                        drPersonLst = dtPersonErgAkt.Select("persid=" & dtPersonVJ.Rows(vj)("id"))
                        If drPersonLst.Length > 0 Then
                            drPersonVj = drPersonLst(0)
                            If useBWVJ Then
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                            End If
                            getATZOrJub(drPerson, drPersonVj, False, useBWVJ)
                        End If
                        Exit Try
                    Else
                        ' The Contains check above guarantees the key is new here, so these Add
                        ' calls cannot fail on a duplicate key. keysVJ maps key to key for ordered
                        ' iteration, and idVJ maps key to person id for the later lookup of Abgang
                        ' rows.
                        keysVJ.Add(persKey, persKey)
                        idVJ.Add(drPersonVj("id"), persKey)
                        persInfo = New person
                        persInfo.drPerson = drPersonVj
                        ' The Personverbrauch row is created only for the first occurrence of a
                        ' key. Its values are filled after End Try, once the result row is known.
                        If vglWerteVerbrauch Then
                            drPersVerbrauch = dtPersVerbrauch.NewRow
                            drPersVerbrauch("name") = drPersonVj("name") & ""
                            drPersVerbrauch("persNr") = drPersonVj("persnr") & ""
                            drPersVerbrauch("geschl") = drPersonVj("geschlecht") & ""
                            drPersVerbrauch("gebdat") = drPersonVj("gebdat")
                            drPersVerbrauch("Personengruppe") = persGruppe
                            drPersVerbrauch("Mitglied") = drPersonVj("Mitglied")
                            dtPersVerbrauch.Rows.Add(drPersVerbrauch)
                        End If

                    End If
                Catch ex As Exception
                End Try
                ' Runs for every prior-year row, duplicates included, and always uses the first
                ' result row for the person id. tbBwVJ is a Long, so adding the "0"-prefixed text
                ' converts it back to a number, for example 1000 plus "0250" gives 1250.
                drPersonLst = dtPersonErgVJ.Select("persid=" & dtPersonVJ.Rows(vj)("id"))
                If drPersonLst.Length > 0 Then
                    drPersonVj = drPersonLst(0)
                    If useBWVJ Then
                        tbBwVJ += "0" & CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                    Else
                        tbBwVJ += "0" & CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                    End If
                    If Not drPersVerbrauch Is Nothing Then
                        If useBWVJ Then
                            drPersVerbrauch("vj") = CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                        Else
                            drPersVerbrauch("vj") = CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                        End If
                        ' The current-year columns start at 0, so a person missing in the current
                        ' year shows 0 there. The current-year pass overwrites them when it finds
                        ' the same Persnr and Mitglied.
                        drPersVerbrauch("akt") = 0
                        drPersVerbrauch("vjKP") = "0" & drPersonVj("ErgKoPraemieVorsorge")
                        drPersVerbrauch("aktKP") = 0
                        drPersVerbrauch("vjGehalt") = "0" & drPersonVj("ErgRgfGehalt")
                        drPersVerbrauch("vsatz") = "0" & drPersonVj("ErgVersorgungssatz")
                        getATZOrJub(drPersVerbrauch, drPersonVj, True, useBWVJ)
                    End If
                    ' drErg stays Nothing when the person has no result row, and both comparison
                    ' methods test for that.
                    If Not persInfo Is Nothing Then persInfo.drErg = drPersonVj
                End If


                ' The person is stored after the result lookup so that drErg is already set. It
                ' uses the same key as keysVJ, so the comparison loop can fetch both years'
                ' entries by key.
                If Not persInfo Is Nothing Then colInfoVJTmpCol.Add(persInfo, persKey)
            Next

            ' Current-year pass. It mirrors the prior-year pass and also accumulates the interest
            ' share zinsAnteil from each person's first result row.
            For ak = 0 To dtPersonenAkt.Rows.Count - 1
                frmMain.pgInfo.Value += 1
                Application.DoEvents()
                persInfo = Nothing
                drPersVerbrauch = Nothing
                Application.DoEvents()
                zinsAk = 0 'Zinsanteil Bestandsumbuchung
                Try
                    drPersonAkt = dtPersonenAkt.Rows(ak)
                    ' Built exactly as the prior-year key, so a person matches only if gebdat
                    ' text, Persnr and group are all unchanged.
                    persKey = drPersonAkt("gebdat").ToString.Replace(".", "X") & Chr(23) & drPersonAkt("Persnr") & Chr(23) & drPersonAkt("personengruppe")

                    If keysAkt.Contains(persKey) Then
                        If Not vglBewegungJePerson Then Exit Try
                        drPerson = dtBewegung.NewRow
                        dtBewegung.Rows.Add(drPerson)
                        drPerson("personengruppe") = persGruppe
                        drPerson("bewegung") = "Doppelt"
                        drPerson("persNr") = drPersonAkt("persnr") & ""
                        drPerson("persname") = drPersonAkt("name") & ""
                        If IsDate(drPersonAkt("gebdat")) Then drPerson("gebdat") = drPersonAkt("gebdat") & ""
                        drPerson("MandantName") = getMandantName(CLng(drPersonAkt("mid")), dvMandantAkt)
                        drPerson("DatumErstZugang") = drPersonAkt("DatumErstZugang")
                        drPerson("Hinweis") = drPersonAkt("Bemerkungen")

                        ' For a current-year duplicate, the prior-year reserve is looked up in the
                        ' prior-year results using the current-year person id.
                        drPersonLst = dtPersonErgVJ.Select("persid=" & drPersonAkt("id"))
                        If drPersonLst.Length > 0 Then
                            drPersonAkt = drPersonLst(0)
                            If useBWVJ Then
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                            End If
                            getATZOrJub(drPerson, drPersonAkt, True, useBWVJ)
                        End If
                        ' As in the prior-year pass, the person id comes from the person row itself.
                        drPersonLst = dtPersonErgAkt.Select("persid=" & dtPersonenAkt.Rows(ak)("id"))
                        If drPersonLst.Length > 0 Then
                            drPersonAkt = drPersonLst(0)
                            If useBWVJ Then
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                            End If
                            getATZOrJub(drPerson, drPersonAkt, False, useBWVJ)
                        End If
                        Exit Try
                    Else
                        keysAkt.Add(persKey, persKey)
                        idAkt.Add(drPersonAkt("id"), persKey)
                        persInfo = New person
                        persInfo.drPerson = drPersonAkt
                        If vglWerteVerbrauch Then
                            ' The filter matches on Persnr and Mitglied only, so it finds a row
                            ' written by the prior-year pass of this group or of any group
                            ' processed earlier in the same run. Single quotes are doubled so
                            ' names with apostrophes keep the filter expression valid.
                            dvPersVerbrauch = dtPersVerbrauch.DefaultView
                            dvPersVerbrauch.RowFilter = "Persnr='" & CStr(drPersonAkt("persnr") & "").Replace("'", "''") & "' AND Mitglied='" & CStr(drPersonAkt("Mitglied") & "").Replace("'", "''") & "'"
                            If vglWerteVerbrauch Then
                                ' With no earlier row, the person is new to Personverbrauch and
                                ' gets 0 for the prior-year value and premium. Otherwise the
                                ' existing row is reused, so one row holds both years.
                                If dvPersVerbrauch.Count = 0 Then
                                    drPersVerbrauch = dtPersVerbrauch.NewRow
                                    drPersVerbrauch("name") = drPersonAkt("name") & ""
                                    drPersVerbrauch("persNr") = drPersonAkt("persnr") & ""
                                    drPersVerbrauch("geschl") = drPersonAkt("geschlecht") & ""
                                    drPersVerbrauch("gebdat") = drPersonAkt("gebdat")
                                    drPersVerbrauch("vj") = 0
                                    drPersVerbrauch("vjKP") = 0
                                    drPersVerbrauch("Personengruppe") = drPersonAkt("personengruppe")
                                    dtPersVerbrauch.Rows.Add(drPersVerbrauch)
                                Else
                                    drPersVerbrauch = dvPersVerbrauch(0).Row
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try

                ' Runs for every current-year row, duplicates included, so tbBwAkt and zinsAnteil
                ' also count duplicate rows.
                drPersonLst = dtPersonErgAkt.Select("persid=" & dtPersonenAkt.Rows(ak)("id"))
                If drPersonLst.Length > 0 Then
                    drPersonAkt = drPersonLst(0)
                    If Not persInfo Is Nothing Then persInfo.drErg = drPersonAkt

                    ' The current-year total uses useBWAkt, and the same value becomes the
                    ' starting point for this person's interest share.
                    If useBWAkt Then
                        tbBwAkt += CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                        zinsAk = CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                    Else
                        tbBwAkt += CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                        zinsAk = CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                    End If

                    If Not drPersVerbrauch Is Nothing Then
                        If useBWVJ Then
                            drPersVerbrauch("akt") = CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                        Else
                            drPersVerbrauch("akt") = CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                        End If
                        drPersVerbrauch("aktKP") = "0" & drPersonAkt("ErgKoPraemieVorsorge")
                        drPersVerbrauch("aktGehalt") = "0" & drPersonAkt("ErgRgfGehalt")
                        drPersVerbrauch("vsatz") = "0" & drPersonAkt("ErgVersorgungssatz")
                        getATZOrJub(drPersVerbrauch, drPersonAkt, False, useBWVJ)
                    End If

                    ' The rate is given in percent, so a value of 4 becomes "04" and then 0.04. An
                    ' empty rate gives 0.
                    zinsVj = ("0" & drPersonAkt("ergzinsvorsorge")) / 100

                    ' Keeps the part of the value that is above its discounted amount. For a value
                    ' of 10400 at 0.04: 10400 minus 10400/1.04 = 10400 minus 10000 = 400.
                    zinsAk = zinsAk - zinsAk / (1 + zinsVj)
                    ' persid comes from the result row, which matches the person id used to find
                    ' it. The filter persists on the view and is set again for each person.
                    dvPersDynAkt.RowFilter = "persid=" & drPersonAkt("persid")
                    Dim drRfO As DataRow
                    Dim bwRfO As Single
                    If dvPersDynAkt.Count > 0 Then
                        drRfO = dvPersDynAkt(0).Row
                        ' Only pension-receiving groups get a yearly payment amount: the relevant
                        ' rate field times ErgAnzZahlungen. Active and former active persons, and
                        ' persons without a Persdyn row, get 0.
                        Select Case persGruppe
                            Case "Rentner(in)", "Versorgungsempfänger"
                                bwRfO = ("0" & drRfO("ArWert")) * ("0" & drPersonAkt("ErgAnzZahlungen"))
                            Case "Invalide"
                                bwRfO = ("0" & drRfO("IrWert")) * ("0" & drPersonAkt("ErgAnzZahlungen"))
                            Case "Witwe(r)", "Waise", "Waise (lebensl. Zahlung)"
                                bwRfO = ("0" & drRfO("HrWert")) * ("0" & drPersonAkt("ErgAnzZahlungen"))
                            Case Else
                                bwRfO = 0
                        End Select
                    Else
                        bwRfO = 0
                    End If


                    ' Continuing the example with bwRfO 12000 and rate 0.04: 0.5416667 times 12000
                    ' times 0.04 gives 260, so zinsAk becomes 660. CLng rounds it to a whole
                    ' number before adding it to zinsAnteil.
                    zinsAk += 0.5416666666666666 * bwRfO * zinsVj
                    zinsAnteil += CLng(zinsAk)
                End If


                If Not persInfo Is Nothing Then
                    colInfoAkTmpCol.Add(persInfo, persKey)
                End If
            Next
            'Bewegungen
            'Zugang und Änderungen
            For p = 1 To keysAkt.Count

                If frmMain.pgInfo.Maximum > frmMain.pgInfo.Value + 1 Then
                    frmMain.pgInfo.Value += 1
                    Application.DoEvents()
                End If

                If keysVJ.Contains(keysAkt(p)) Then
                    'Person im VJ gefunden prüfen 
                    anzGleich += 1
                    ' Both comparisons read the person and result rows stored under the shared
                    ' key, and append their rows to Personendaten in the DS that they return.
                    If vglPersonenDaten Then ds = vergleichePersonDatenAufAenderung(ds, colInfoVJTmpCol(keysAkt(p)), colInfoAkTmpCol(keysAkt(p)))
                    If vglTeilzeit Then ds = vergleichePersonTZAufAenderung(ds, colInfoVJTmpCol(keysAkt(p)), colInfoAkTmpCol(keysAkt(p)))
                    Continue For
                Else
                    zugang += 1
                    If vglBewegungJePerson Then
                        'Person nur im Akt gefunden => Zugang
                        drPerson = dtBewegung.NewRow
                        dtBewegung.Rows.Add(drPerson)
                        drPerson("personengruppe") = persGruppe
                        drPerson("bewegung") = "Zugang"
                        ' idAkt holds the id of the first row with this key, so the Zugang row
                        ' always describes that row.
                        drPersonLst = dtPersonenAkt.Select("id=" & idAkt(keysAkt(p)))

                        drPersonAkt = drPersonLst(0)
                        drPerson("persNr") = drPersonAkt("persnr") & ""
                        drPerson("persname") = drPersonAkt("name") & ""
                        drPerson("gebdat") = drPersonAkt("gebdat") & ""
                        drPerson("MandantName") = getMandantName(CLng(drPersonAkt("mid")), dvMandantAkt)
                        drPerson("DatumErstZugang") = drPersonAkt("DatumErstZugang")
                        drPerson("Hinweis") = drPersonAkt("Bemerkungen")
                        drPersonLst = dtPersonErgAkt.Select("persid=" & drPersonAkt("id"))
                        If drPersonLst.Length > 0 Then
                            Dim drPersonErgAkt As DataRow = drPersonLst(0)
                            If useBWVJ Then
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonErgAkt("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstAkt") = "0" & CLng("0" & drPersonErgAkt("ErgTeilwertVorsorge"))
                            End If

                            getATZOrJub(drPerson, drPersonErgAkt, False, useBWVJ)
                        End If
                    End If
                    ' Splitting the key on Chr(23) gives gebdat text, Persnr and group, so sp(1)
                    ' is the Persnr.
                    sp = keysAkt(p).ToString.Split(Chr(23))
                    persNr = sp(1)
                End If
            Next
            ' Abgang loop. Every prior-year key without a current-year match counts as a departure
            ' and, if enabled, gets an Abgang row holding only the prior-year reserve.
            For p = 1 To keysVJ.Count
                If frmMain.pgInfo.Maximum > frmMain.pgInfo.Value + 1 Then
                    frmMain.pgInfo.Value += 1
                    Application.DoEvents()
                End If
                If keysAkt.Contains(keysVJ(p)) Then
                Else
                    abgang += 1
                    If vglBewegungJePerson Then
                        'Person nur im vj gefunden => Abgang
                        drPerson = dtBewegung.NewRow
                        dtBewegung.Rows.Add(drPerson)
                        drPerson("personengruppe") = persGruppe
                        drPerson("bewegung") = "Abgang"
                        drPersonLst = dtPersonVJ.Select("id=" & idVJ(keysVJ(p)))

                        drPersonVj = drPersonLst(0)
                        drPerson("persNr") = drPersonVj("persnr") & ""
                        drPerson("persname") = drPersonVj("name") & ""
                        drPerson("gebdat") = drPersonVj("gebdat") & ""
                        drPerson("MandantName") = getMandantName(CLng(drPersonVj("mid")), dvMandantVj)
                        drPerson("DatumErstZugang") = drPersonVj("DatumErstZugang")
                        drPerson("Hinweis") = drPersonVj("Bemerkungen")
                        drPersonLst = dtPersonErgVJ.Select("persid=" & drPersonVj("id"))

                        If drPersonLst.Length > 0 Then
                            drPersonVj = drPersonLst(0)
                            If useBWVJ Then
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                            Else
                                drPerson("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                            End If
                            getATZOrJub(drPerson, drPersonVj, True, useBWVJ)
                        End If
                    End If
                    sp = keysVJ(p).ToString.Split(Chr(23))
                    persNr = sp(1)
                End If
            Next

            ' One summary row per group, written to the DS table Person. Row counts include
            ' duplicates, but zugang and abgang count keys. For example, 10 prior rows with one
            ' duplicate give 9 keys; 11 unique current rows with 8 matches then give zugang 3 and
            ' abgang 1, while anzVj shows 10.
            If vglVerdichtet Then

                dtPersVerbrauch = ds.Tables("Person")
                drPerson = dtPersVerbrauch.NewRow
                drPerson("personengruppe") = persGruppe
                drPerson("anzVJ") = anzVj
                drPerson("anzAkt") = anzAkt
                drPerson("abgang") = abgang
                drPerson("zugang") = zugang
                drPerson("RkStVJ") = tbBwVJ
                drPerson("RkStAkt") = tbBwAkt
                drPerson("zinsAnteil") = zinsAnteil
                dtPersVerbrauch.Rows.Add(drPerson)


            End If
        Catch ex As Exception
            ' On failure, the rows added so far stay in ds and the same ds is returned. Unlike the
            ' outer method, it does not return Nothing.
            MsgBox("Fehler in Zeile 211 :" & ex.Message, MsgBoxStyle.Information, header)

        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Writes one Personendaten row for each differing value, first over person columns and then
    ''' over result columns. Only the first row written for a person also carries both reserves,
    ''' because aenderung stays set across both loops. Values are compared as text after setDefault
    ''' has replaced empty values, so DBNull and 0 count as equal in numeric columns.
    ''' </summary>
    Private Function vergleichePersonDatenAufAenderung(ByVal ds As DS, ByVal personVj As person, ByVal personAkt As person) As DS

        Dim colErgAkt As Collection
        Dim dtPersonendaten As DataTable = ds.Tables("Personendaten")
        Dim drPersonErgVj As DataRow = personVj.drErg
        Dim drPersonErgAkt As DataRow = personAkt.drErg
        Dim beamtenversorgung As Boolean
        Dim drPersonDatenNew As DataRow
        Dim aenderung As Boolean = False
        Dim drPersonVj, drPersonAkt As DataRow
        Dim colPersonCaptionAkt As Collection
        Dim persNrVj, nameVj, nameAkt, persNrAkt, PersGruppe As String
        drPersonVj = personVj.drPerson
        drPersonAkt = personAkt.drPerson
        nameVj = drPersonVj("name") & ""
        persNrVj = drPersonVj("persnr") & ""
        nameAkt = drPersonAkt("name") & ""
        persNrAkt = drPersonAkt("persnr") & ""
        PersGruppe = drPersonAkt("personengruppe") & ""
        Dim versArt As String = drPersonAkt("Versorgungsart") & ""
        ' Non-active groups use colRenHblCaption, which fillColCaption leaves empty, so for them
        ' only result columns are compared.
        Select Case PersGruppe
            Case "Aktive(r)", "ehem. Aktive(r)"
                colPersonCaptionAkt = colPersonCaption
            Case Else
                colPersonCaptionAkt = colRenHblCaption
        End Select
        If versArt = "Beamtenversorgung" Then
            beamtenversorgung = True
        Else
            beamtenversorgung = False
        End If
        ' Columns come from the prior-year table, and the same caption is read from the
        ' current-year row. If that row lacks the column, the read throws and the empty Catch
        ' skips the column.
        For Each c As DataColumn In drPersonVj.Table.Columns
            If colPersonCaptionAkt.Contains(c.Caption) Then
                Try
                    ' setDefault writes 0 or "" into the loaded rows themselves, so these rows
                    ' stay changed for any later use in this run.
                    setDefault(drPersonVj, drPersonAkt, c)
                    If drPersonVj(c.Caption) & "" <> drPersonAkt(c.Caption) & "" Then

                        drPersonDatenNew = dtPersonendaten.NewRow
                        drPersonDatenNew("persnr") = persNrAkt
                        drPersonDatenNew("name") = nameAkt
                        drPersonDatenNew("parameter") = colPersonCaptionAkt(c.Caption)
                        drPersonDatenNew("vj") = drPersonVj(c.Caption) & ""
                        drPersonDatenNew("akt") = drPersonAkt(c.Caption) & ""
                        dtPersonendaten.Rows.Add(drPersonDatenNew)
                        ' The reserves go on the first change row only, so summing RkstVJ or
                        ' RkstAkt over Personendaten counts each person once.
                        If Not aenderung Then
                            aenderung = True
                            If drPersonErgVj Is Nothing Then
                                drPersonDatenNew("RkstVJ") = "0"
                            ElseIf useBWVJ Then
                                drPersonDatenNew("RkstVJ") = "0" & CLng("0" & drPersonErgVj("ErgBarwertVorsorge"))
                            Else
                                drPersonDatenNew("RkstVJ") = "0" & CLng("0" & drPersonErgVj("ErgTeilwertVorsorge"))
                            End If

                            If drPersonErgAkt Is Nothing Then
                                drPersonDatenNew("RkstAkt") = "0"
                            ElseIf useBWVJ Then
                                drPersonDatenNew("RkstAkt") = "0" & CLng("0" & drPersonErgAkt("ErgBarwertVorsorge"))
                            Else
                                drPersonDatenNew("RkstAkt") = "0" & CLng("0" & drPersonErgAkt("ErgTeilwertVorsorge"))
                            End If

                        End If
                    End If
                Catch ex As Exception
                End Try

            End If
        Next
        ' Second phase: the same variables now hold the result rows, and either one may be
        ' Nothing.
        drPersonVj = personVj.drErg
        drPersonAkt = personAkt.drErg

        Select Case PersGruppe
            Case "Aktive(r)", "ehem. Aktive(r)"
                colErgAkt = colErgCaption
            Case Else
                colErgAkt = colErgCaptionLE
        End Select

        If Not drPersonVj Is Nothing Then
            For Each c As DataColumn In drPersonVj.Table.Columns
                ' Trend and ErgAnrSVJahre columns get empty values replaced by 0 whatever their
                ' type. ErgKuerzfaktor is never compared here, and ErgUnverfallbar and
                ' ErgHrWertBeamte only when their switches are on. The other listed captions do
                ' nothing in this block.
                Select Case c.Caption
                    Case "Rententrent", "Gehaltstrent", "ErgAnrSVJahre"
                        If Not drPersonVj Is Nothing Then
                            If IsDBNull(drPersonVj(c.Caption)) OrElse drPersonVj(c.Caption).ToString.Trim = "" Then drPersonVj(c.Caption) = 0
                        End If
                        If Not drPersonAkt Is Nothing Then
                            If IsDBNull(drPersonAkt(c.Caption)) OrElse drPersonAkt(c.Caption).ToString.Trim = "" Then drPersonAkt(c.Caption) = 0
                        End If

                    Case "ErgUnverfallbar"
                        If Not vglUnverfallbar Then Continue For
                    Case "ErgKuerzfaktor"
                        Continue For
                    Case "ErgHrWertBeamte"
                        If c.Caption = "ErgHrWertBeamte" Then
                            If Not vglHBLWert Then Continue For
                        End If
                    Case "ErgRenteBis"
                    Case "ErgRenteAb"
                    Case "ErgEndalter"
                    Case "ergFlukEndAlter"
                    Case "ErgKuerzfaktor"
                    Case "ErgAnrSVProzent"
                    Case "Rententrent"
                End Select

                ' Only columns that have a caption and also exist in the current-year table are
                ' compared; without a current-year result row each of them is listed with its
                ' prior-year value.
                If colErgAkt.Contains(c.Caption) AndAlso (drPersonAkt Is Nothing OrElse drPersonAkt.Table.Columns.Contains(c.Caption)) Then
                    setDefault(drPersonVj, drPersonAkt, c)
                    ' A difference is skipped only when both rows exist and the text matches. A
                    ' missing current-year row always produces a row.
                    If Not drPersonVj Is Nothing Then
                        If Not drPersonAkt Is Nothing Then
                            If drPersonVj(c.Caption) & "" = drPersonAkt(c.Caption) & "" Then Continue For
                        End If

                    End If
                    drPersonDatenNew = dtPersonendaten.NewRow
                    drPersonDatenNew("persnr") = persNrAkt
                    drPersonDatenNew("name") = nameAkt
                    ' For Beamtenversorgung, the unverfallbar value is labelled with the
                    ' ErgUnverfallbarBeamt entry (Mindestdienstzeit) instead of Unverfallbar. The
                    ' collection for non-active groups has no ErgUnverfallbar key, so only active
                    ' groups reach this branch.
                    If String.Compare(c.Caption, "ergUnverfallbar", True) = 0 Then
                        If beamtenversorgung Then
                            drPersonDatenNew("parameter") = colErgAkt(c.Caption & "Beamt")
                        Else
                            drPersonDatenNew("parameter") = colErgAkt(c.Caption)
                        End If
                    Else
                        drPersonDatenNew("parameter") = colErgAkt(c.Caption)
                    End If

                    If Not aenderung Then
                        aenderung = True
                        If drPersonAkt Is Nothing Then
                            drPersonDatenNew("RkstAkt") = "0"
                        ElseIf useBWVJ Then
                            drPersonDatenNew("RkstAkt") = "0" & CLng("0" & drPersonAkt("ErgBarwertVorsorge"))
                        Else
                            drPersonDatenNew("RkstAkt") = "0" & CLng("0" & drPersonAkt("ErgTeilwertVorsorge"))
                        End If
                        If drPersonVj Is Nothing Then
                            drPersonDatenNew("RkstVJ") = "0"
                        ElseIf useBWVJ Then
                            drPersonDatenNew("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgBarwertVorsorge"))
                        Else
                            drPersonDatenNew("RkstVJ") = "0" & CLng("0" & drPersonVj("ErgTeilwertVorsorge"))
                        End If
                    End If
                    ' A side without a result row leaves its column unset, so the output shows
                    ' only the year that has a value.
                    If Not drPersonVj Is Nothing Then drPersonDatenNew("vj") = drPersonVj(c.Caption) & ""
                    If Not drPersonAkt Is Nothing Then drPersonDatenNew("akt") = drPersonAkt(c.Caption) & ""
                    dtPersonendaten.Rows.Add(drPersonDatenNew)
                End If
            Next
        End If
        Return ds

    End Function

    ''' <summary>
    ''' Reports a changed Kuerzfaktor as Teilzeitfaktor, but only for persons who are Aktive(r) in
    ''' both years and whose prior-year Versorgungsart is Beamtenversorgung. A missing factor is
    ''' written into the row as 1, so 0.75 against an empty value gives vj 0.75 and akt 1.
    ''' </summary>
    Private Function vergleichePersonTZAufAenderung(ByVal ds As DS, ByVal personVj As person, ByVal personAkt As person) As DS
        Dim dtPersonendaten As DataTable = ds.Tables("Personendaten")
        Dim drPersonDatenNew As DataRow
        Dim drPersonVj, drPersonAkt As DataRow

        drPersonVj = personVj.drPerson
        drPersonAkt = personAkt.drPerson
        If drPersonVj("personengruppe") <> "Aktive(r)" Then Return ds
        If drPersonAkt("personengruppe") <> "Aktive(r)" Then Return ds
        If drPersonVj("versorgungsart") & "" <> "Beamtenversorgung" Then Return ds
        If drPersonVj("Kuerzfaktor") Is DBNull.Value Then drPersonVj("Kuerzfaktor") = 1
        If drPersonAkt("Kuerzfaktor") Is DBNull.Value Then drPersonAkt("Kuerzfaktor") = 1

        ' The raw values are compared as text, and both values are passed through runden with 4
        ' places only for display.
        If drPersonVj("Kuerzfaktor") & "" <> drPersonAkt("Kuerzfaktor") & "" Then
            drPersonDatenNew = dtPersonendaten.NewRow
            drPersonDatenNew("persnr") = drPersonVj("persnr") & ""
            drPersonDatenNew("name") = drPersonVj("name") & ""
            drPersonDatenNew("parameter") = "Teilzeitfaktor"
            drPersonDatenNew("vj") = runden(CSng(drPersonVj("Kuerzfaktor")), 4) & ""
            drPersonDatenNew("akt") = runden(CSng(drPersonAkt("Kuerzfaktor")), 4) & ""
            dtPersonendaten.Rows.Add(drPersonDatenNew)
        End If

        Return ds
    End Function

    ''' <summary>
    ''' Collection.Add takes the item first and the key second, so each entry maps a column name
    ''' (key) to its display label (item). Keys of a Visual Basic Collection are case-insensitive,
    ''' which lets lookups by column caption ignore case.
    ''' </summary>
    Private Sub fillColCaption()
        colPersonCaption = New Collection
        colPersonCaption.Add("Eintrittsdatum", "DatumErstZugang")
        colPersonCaption.Add("Anrechnungsbeginn", "DatumAnrBeg")
        colPersonCaption.Add("Abgang BV", "AbgangAusBv")
        colPersonCaption.Add("Familienzuschlag", "Familienzuschlag")
        colPersonCaption.Add("Laufbahn", "Laufbahn")
        colPersonCaption.Add("Besoldungsgruppe", "Besoldungsgruppe")
        colPersonCaption.Add("Zulage", "Zulage")
        colPersonCaption.Add("Hinweis", "Bemerkungen")
        colPersonCaption.Add("Beteiligungsfaktor", "Beteiligung")
        ' Left empty, which means persons outside the active groups get no person-column
        ' comparison.
        colRenHblCaption = New Collection

        colErgCaption = New Collection

        colErgCaption.Add("Anr. SV Jahre", "ErgAnrSVJahre")
        colErgCaption.Add("Anr. SV %", "ErgAnrSVProzent")
        colErgCaption.Add("Anzahl Zahlungen p.a.", "ErgAnzZahlungen")
        colErgCaption.Add("Rentendynamik", "ErgDynZeitpunkt")
        colErgCaption.Add("Unverfallbar", "ErgUnverfallbar")
        ' This entry is not a compared column of its own. It supplies the Beamtenversorgung label
        ' that the result comparison picks for ErgUnverfallbar.
        colErgCaption.Add("Mindestdienstzeit", "ErgUnverfallbarBeamt")
        colErgCaption.Add("Aktivenendalter", "ErgEndalter")
        colErgCaption.Add("HBL Wert %", "ErgHrWertBeamte")
        colErgCaption.Add("Rente bis", "ErgRenteBis")
        colErgCaption.Add("Rententrend", "Rententrent")
        colErgCaption.Add("Nur als Aktiver", "ErgArNurAktiver")
        colErgCaption.Add("Trend mit Dynamik", "trendMitDynamik")
        colErgCaption.Add("Ermittlung ges. Rente", "ErgAnrGRVVerfahren")
        colErgCaption.Add("Ruhestand nach 45 Dj. erreicht", "rente45DJ")

        ' Subset for non-active groups. It has no unverfallbar, SV or end-age entries, so those
        ' columns are never reported for these groups.
        colErgCaptionLE = New Collection
        colErgCaptionLE.Add("Anzahl Zahlungen p.a.", "ErgAnzZahlungen")
        colErgCaptionLE.Add("Rentendynamik", "ErgDynZeitpunkt")
        colErgCaptionLE.Add("HBL Wert %", "ErgHrWertBeamte")
        colErgCaptionLE.Add("Rente bis", "ErgRenteBis")
        colErgCaptionLE.Add("Rententrend", "Rententrent")
        colErgCaptionLE.Add("Trend mit Dynamik", "trendMitDynamik")
    End Sub

    ''' <summary>
    ''' Sets the row filter on the shared view and leaves it set, so every call must set its own
    ''' filter. An unknown id returns an empty string.
    ''' </summary>
    Private Function getMandantName(ByVal mid As Long, ByVal dvMandant As DataView) As String
        dvMandant.RowFilter = "id=" & mid
        If dvMandant.Count > 0 Then
            Return dvMandant(0)("MandantName")
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Replaces empty values in column c on both rows with a neutral value so that the text
    ''' comparison treats them alike. Numeric types listed by name get 0 for DBNull or blank text,
    ''' and String gets "" for DBNull. Boolean, DateTime and type names not listed are left as they
    ''' are. Either row may be Nothing.
    ''' </summary>
    Private Sub setDefault(ByVal drPersonVj As DataRow, ByVal drPersonAkt As DataRow, ByVal c As DataColumn)
        Select Case c.DataType.Name
            Case "Single", "Double", "Integer", "Int16", "Int32", "Decimal", "Float"
                If Not drPersonVj Is Nothing Then
                    If IsDBNull(drPersonVj(c.Caption)) OrElse drPersonVj(c.Caption).ToString.Trim = "" Then drPersonVj(c.Caption) = 0
                End If
                If Not drPersonAkt Is Nothing Then
                    If IsDBNull(drPersonAkt(c.Caption)) OrElse drPersonAkt(c.Caption).ToString.Trim = "" Then drPersonAkt(c.Caption) = 0
                End If
            Case "Boolean"
            Case "String"
                If Not drPersonVj Is Nothing Then
                    If IsDBNull(drPersonVj(c.Caption)) Then drPersonVj(c.Caption) = ""
                End If
                If Not drPersonAkt Is Nothing Then
                    If IsDBNull(drPersonAkt(c.Caption)) Then drPersonAkt(c.Caption) = ""
                End If
            Case "DateTime"
        End Select

    End Sub
    ''' <summary>
    ''' Pairs a person row with its first result row. drErg is Nothing when the person has no result
    ''' row.
    ''' </summary>
    Private Class person
        Friend drPerson, drErg As DataRow
    End Class


End Module

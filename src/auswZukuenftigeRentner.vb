''' <summary>
''' Works out which active persons reach retirement age on each of the next anzJahre yearly
''' reference dates, once against the previous-year database and once against the current one, and
''' writes one TechnRentner row per previous-year hit, noting the first current-year date on which
''' the same ID also retires. Control runs from doAuswZukuenftigeRentner through getBundesland and
''' stringToBundesland to technRentnerToVersEmpfaenger, which fills the shared buf_ktab via
''' fn_buf_ktab for each person and asks getRenteAbmitAnhebung for a retirement age. That age comes
''' from getRenteAbFeuerwehr or a statutory or state table, and is then passed through
''' getRente45Dienstjahre. bundesLand must be filled, which doAuswZukuenftigeRentner does first,
''' before stringToBundesland can match anything.
''' </summary>
Module auswZukuenftigeRentner
    Public Const GRUPPE_AKTIVE = "Aktive(r)"
    Public Const GRUPPE_EHEM_AKTIVE = "ehem. Aktive(r)"
    Public Const GRUPPE_VERS_EMPF = "Versorgungsempfänger"
    Public Const GRUPPE_WAISE = "Waise"
    Public Const GRUPPE_WAISE_L = "Waise (lebensl. Zahlung)"
    Public Const GRUPPE_WITWE = "Witwe(r)"
    Public Const GRUPPE_INV = "Invalide"
    Public Const GRUPPE_RENTNER = "Rentner(in)"
    Public Const prZulFeu = "Feuerwehrzulage"
    Public Const prOZulFeu = "Feuerwehrbeamter ohne Feuerwehrzulage"

    Dim buf_rente45Dienstjahre As Integer = 99
    ''' <summary>
    ''' Shared table of 117 slots indexed by age (calendar year minus birth year). fn_buf_ktab
    ''' overwrites it for every person before it is handed to getRenteAbmitAnhebung.
    ''' </summary>
    Dim buf_ktab(116) As Double
    ''' <summary>
    ''' State names in a fixed order whose indexes stringToBundesland relies on; index 14 is a blank
    ''' entry that maps to no state object.
    ''' </summary>
    Friend bundesLand(17) As String

    Friend Function doAuswZukuenftigeRentner(ds As ds, connVJ As clsConn, connAkt As clsConn, mandantVj As String, mandantAkt As String, anzJahre As Integer) As ds
        bundesLand(0) = "Bund"
        bundesLand(1) = "Baden-Württemberg"
        bundesLand(2) = "Bayern"
        bundesLand(3) = "Berlin"
        bundesLand(4) = "Brandenburg"
        bundesLand(5) = "Bremen"
        bundesLand(6) = "Hamburg"
        bundesLand(7) = "Hessen"
        bundesLand(8) = "Mecklenburg-Vorpommern"
        bundesLand(9) = "Niedersachsen"
        bundesLand(10) = "Nordrhein-Westfalen"
        bundesLand(11) = "Rheinland-Pfalz"
        bundesLand(12) = "Saarland"
        bundesLand(13) = "Sachsen"
        bundesLand(14) = " "
        bundesLand(15) = "Sachsen-Anhalt"
        bundesLand(16) = "Schleswig-Holstein"
        bundesLand(17) = "Thüringen"

        Dim stichtagAkt As Date = dbVergleich.getStichtag(connAkt)
        Dim stichtagVj As Date = dbVergleich.getStichtag(connVJ)

        Dim bundeslandAkt As String = getBundesland(connAkt)
        Dim bundeslandVJ As String = getBundesland(connVJ)
        Dim land As Bundesland = stringToBundesland(bundeslandAkt)
        Dim land_vj As Bundesland = stringToBundesland(bundeslandVJ)
        Dim dict_vj As New Dictionary(Of Date, List(Of Integer))
        Dim dict_akt As New Dictionary(Of Date, List(Of Integer))

        ' Both databases are evaluated against the same dates, derived from the current reference
        ' date plus 1, 2, … anzJahre years, so the two dictionaries share identical keys.
        For ctr As Integer = 1 To anzJahre
            Dim curStichtagAkt As Date = stichtagAkt.AddYears(ctr)
            frmMain.lblnfo.Text = "Techn Rentner aktuell zum " & curStichtagAkt
            ' Lets the status label repaint during the long per-year evaluation.
            Application.DoEvents()
            Dim liste_akt As List(Of Integer) = technRentnerToVersEmpfaenger(curStichtagAkt, land, connAkt)
            dict_akt.Add(curStichtagAkt, liste_akt)
            frmMain.lblnfo.Text = "Techn Rentner vorjahr zum " & curStichtagAkt
            Application.DoEvents()
            Dim liste_vj As List(Of Integer) = technRentnerToVersEmpfaenger(curStichtagAkt, land_vj, connVJ)
            dict_vj.Add(curStichtagAkt, liste_vj)
        Next

        ' For each previous-year retiree, look for the same person ID in any current-year list;
        ' the first matching key in enumeration order becomes stichtagAkt2.
        For Each key1 In dict_vj.Keys
            For Each idVj As Integer In dict_vj(key1)
                ' Nothing for a Date is its minimum value, which marks "ID not found in the
                ' current data" for the checks below.
                Dim stichtagAkt2 As Date = Nothing
                'sehen, ob die ID ueberhaupt im akt Dict vorhanden war...
                For Each key2 In dict_akt.Keys
                    For Each idAkt As Integer In dict_akt(key2)
                        If idAkt = idVj Then
                            stichtagAkt2 = key2
                            ' GoTo leaves both nested loops at once as soon as a match is found.
                            GoTo exitloopAkt2
                        End If
                    Next
                    If stichtagAkt2 <> Nothing Then GoTo exitloopAkt2
                Next
exitloopAkt2:

                Dim ds_perserg As clsMultiDS
                ' Persons absent from the current results are read from the previous-year
                ' connection; found persons are read from the current one.
                If stichtagAkt2 = Nothing Then
                    ds_perserg = New clsMultiDS("SELECT P.Name, P.PersNr, M.MandantName, M.Mitglied, E.ErgBarwertVorsorge, E.ErgTeilwertVorsorge " &
                                    "FROM (Person P " &
                                    "INNER JOIN Mandant M " &
                                    "ON M.id=P.MID) " &
                                    "INNER JOIN PersErg E " &
                                    "ON E.PersId=P.Id " &
                                    "WHERE P.id=" & idVj, "Person", connVJ, False)
                Else
                    ds_perserg = New clsMultiDS("SELECT P.Name, P.PersNr, M.MandantName, M.Mitglied, E.ErgBarwertVorsorge, E.ErgTeilwertVorsorge " &
                                    "FROM (Person P " &
                                    "INNER JOIN Mandant M " &
                                    "ON M.id=P.MID) " &
                                    "INNER JOIN PersErg E " &
                                    "ON E.PersId=P.Id " &
                                    "WHERE P.id=" & idVj, "Person", connAkt, False)
                End If
                ' The inner joins return no row when the person has no Mandant or PersErg record,
                ' so such IDs produce no output row.
                If ds_perserg.DataTable("Person").Rows.Count = 0 Then Continue For

                With ds_perserg.DataTable("Person").Rows(0)
                    Dim objRow As ds.TechnRentnerRow
                    Try
                        objRow = ds.TechnRentner.NewRow()
                        objRow.ID = idVj
                        ' Concatenating with "" turns DBNull into an empty string instead of
                        ' failing the assignment.
                        objRow.MandantName = "" & .Item("MandantName")
                        objRow.MandantMitglied = "" & .Item("Mitglied")
                        objRow.Name = "" & .Item("Name")
                        objRow.PersNr = "" & .Item("PersNr")
                        ' "0 & value" builds a string such as "0" for DBNull or "0" followed by
                        ' the digits, which converts back to the number when assigned.
                        objRow.Barwert = 0 & .Item("ErgBarwertVorsorge")
                        objRow.Teilwert = 0 & .Item("ErgTeilwertVorsorge")
                        objRow.StichtagVJ = key1
                        ' Holds the minimum Date value when the person was not found among the
                        ' current-year retirees.
                        objRow.StichtagAkt = stichtagAkt2
                        ds.TechnRentner.Rows.Add(objRow)
                    Catch ex As Exception
                        Continue For
                    End Try
                End With

            Next

        Next

        Return ds
    End Function

    ''' <summary>
    ''' Maps a state name to its Bundesland object by comparing against the bundesLand array. The
    ''' blank entry yields Nothing, which later forces the fixed 65/66/67 ages and skips the
    ''' 45-service-year rule; any unknown text falls back to Bund.
    ''' </summary>
    Private Function stringToBundesland(land As String) As Bundesland
        Dim ret As Bundesland = Nothing
        Select Case land
            Case bundesLand(0)
                ret = New Bund
            Case bundesLand(1)
                ret = New BadenWuerttemberg
            Case bundesLand(2)
                ret = New Bayern
            Case bundesLand(3)
                ret = New Berlin
            Case bundesLand(4)
                ret = New Brandenburg
            Case bundesLand(5)
                ret = New Bremen
            Case bundesLand(6)
                ret = New Hamburg
            Case bundesLand(7)
                ret = New Hessen
            Case bundesLand(8)
                ret = New MeckPom
            Case bundesLand(9)
                ret = New NDS
            Case bundesLand(10)
                ret = New NRW
            Case bundesLand(11)
                ret = New RheinlandPfalz
            Case bundesLand(12)
                ret = New Saarland
            Case bundesLand(13)
                ret = New Sachsen
            Case bundesLand(14)
                'nix
            Case bundesLand(15)
                ret = New SachsenAnhalt
            Case bundesLand(16)
                ret = New SH
            Case bundesLand(17)
                ret = New Thueringen
            Case Else
                ret = New Bund
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' Reads the state name from the first RechengrundlagenAllgemein row; on any error it returns
    ''' the value from Settings.getSysPar instead.
    ''' </summary>
    Friend Function getBundesland(privConn As clsConn) As String
        Try
            Dim dsRechengrundlagenAllgemein As New clsMultiDS("SELECT Bundesland " &
                                                              "FROM RechengrundlagenAllgemein",
                                            "RechengrundlagenAllgemein", privConn)
            getBundesland = dsRechengrundlagenAllgemein.DataTable("RechengrundlagenAllgemein").Rows(0)("Bundesland")
        Catch ex As Exception
            getBundesland = Settings.getSysPar("Stichtag", PrConst.defStichtag)
        End Try
    End Function

    ''' <summary>
    ''' Returns the IDs of persons in the Aktive group whose computed retirement date falls on or
    ''' before stichtag. With id other than -1, persons are filtered by MID and Mandant by id, so
    ''' the same number serves as the Mandant key in both filters.
    ''' </summary>
    Private Function technRentnerToVersEmpfaenger(stichtag As Date, bundesland As Bundesland, conn As clsConn, Optional id As Integer = -1) As List(Of Integer)
        Dim addMid As String = ""
        Dim addId As String = ""
        If id <> -1 Then
            addMid = " WHERE MID=" & id
            addId = " WHERE id=" & id
        End If
        Dim ds As New clsMultiDS("SELECT * FROM Person WHERE Personengruppe='" & GRUPPE_AKTIVE & "'" & addMid, "Person", conn)
        ds.Add("SELECT ID, RenteAb FROM Mandant" & addId, "Mandant")
        ds.Add("SELECT * FROM RechengrundlagenAllgemein", "RechengrundlagenAllgemein")

        Dim retVal As New List(Of Integer)

        ' Read once per call; a missing or invalid value shows a message and is treated as False
        ' by get45DJ.
        Dim rente45DJ As Boolean = get45DJ(ds)
        Dim stichtagRente As Date = stichtag

        ' Both defaults come from the first RechengrundlagenAllgemein row. DBNull becomes an empty
        ' string, which later matches neither a number nor "G".
        Dim renteAbRechengrundlagen As String = "" & ds.DataTable("RechengrundlagenAllgemein").Rows(0).Item("RenteAb")
        Dim renteAbFeuerwehr As String = "" & ds.DataTable("RechengrundlagenAllgemein").Rows(0).Item("RenteAbFWB")
        Dim dataRowKuerzGrp() As DataRow
        Dim gebDat As Date
        Dim isBeamter As Boolean

        Dim sd_dv As String
        Dim personengruppe As String
        Dim zulage As String

        For Each drPerson As DataRow In ds.DataTable("Person").Rows
            ' Persons without a birth date are skipped entirely, since every age calculation below
            ' starts from it.
            If drPerson("GebDat") Is DBNull.Value Then Continue For
            gebDat = drPerson("gebdat")
            zulage = "" & drPerson.Item("zulage")
            sd_dv = "" & drPerson.Item("versorgungsart")

            personengruppe = drPerson.Item("personengruppe")
            isBeamter = sd_dv.Trim.ToLower.StartsWith("beamt")

            ' PersTZ is loaded per person, and its rows are copied into an array before the table
            ' is deleted. This lets the next person's Add create a fresh PersTZ table.
            ds.Add("SELECT * FROM PersTZ WHERE PersId=" & drPerson("id"), "PersTZ")
            dataRowKuerzGrp = Nothing
            If ds.DataTable("PersTZ").Rows.Count <> 0 Then
                ReDim dataRowKuerzGrp(ds.DataTable("PersTZ").Rows.Count - 1)
                For ctr = 0 To ds.DataTable("PersTZ").Rows.Count - 1
                    dataRowKuerzGrp(ctr) = ds.DataTable("PersTZ").Rows(ctr)
                Next

            End If

            ds.DeleteTable("PersTZ")

            ' Rebuilds buf_ktab for this person. For persons who are not civil servants and have a
            ' zero Kuerzfaktor, it also writes 1 back into drPerson, so the Kuerzfaktor read on
            ' the getRenteAbmitAnhebung call below sees 1.
            Call fn_buf_ktab(drPerson, dataRowKuerzGrp, gebDat, 0 & drPerson.Item("Kuerzfaktor"), "" & drPerson.Item("KuerzErrechnen"), isBeamter)

            Dim mid As Integer = drPerson.Item("MID")
            Dim dv As DataView = ds.DataTable("Mandant").DefaultView
            ' dv(0) expects exactly the person's Mandant to remain after filtering; it supplies
            ' the Mandant-level RenteAb.
            dv.RowFilter = "ID = " & mid
            Dim renteAbMandant As String = "" & dv(0).Item("RenteAb")

            If personengruppe.Trim.ToLower.StartsWith("aktiv") Then
                Dim yearsToAdd As Integer = getRenteAbmitAnhebung(drPerson.Item("RenteAb") & "", drPerson.Item("MID") & "", drPerson.Item("gebdat") & "", drPerson.Item("Personengruppe") & "", drPerson.Item("zulage") & "", drPerson.Item("DatumErstZugang") & "", drPerson.Item("laufbahn") & "", buf_ktab, drPerson.Item("KuerzErrechnen"), 0 & drPerson.Item("Kuerzfaktor"), isBeamter, stichtag, renteAbRechengrundlagen, renteAbFeuerwehr, bundesland, rente45DJ, renteAbMandant)
                ' The retirement age is a whole number of years added to the birth date. For
                ' example, age 67 turns a birth date into the 67th birthday, and the person is
                ' counted when that day is not after stichtag.
                Dim eintrMitAnhebung As Date = gebDat.AddYears(yearsToAdd)
                If eintrMitAnhebung.CompareTo(stichtagRente) <= 0 Then
                    retVal.Add(drPerson.Item("ID"))
                End If
            End If
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' Uses the text before the first ":" as the Mitglied value, so "1234: Name" looks up "1234",
    ''' with quotes doubled for SQL. Returns 0 after showing a message if no row is found.
    ''' </summary>
    Public Function getIDOfMandant(mandant As String, mds As clsMultiDS) As Integer
        Dim mid As Integer = 0
        Try
            mds.Add("SELECT Id FROM Mandant WHERE Mitglied='" & mandant.Split(":")(0).Trim.Replace("'", "''") & "'", "Mandant")
            mid = mds.DataTable("Mandant").Rows(0).Item("Id")
            mds.DeleteTable("Mandant")
        Catch ex As Exception
            MsgBox("Fehler beim Holen der Mandanten-ID!")
        End Try

        Return mid
    End Function

    Private Function get45DJ(mds As clsMultiDS) As Boolean
        Dim rente45_dj As Boolean = False
        Try
            'RechengrundlagenAllgemein
            rente45_dj = mds.DataTable("RechengrundlagenAllgemein").Rows(0).Item("rente45DJ")
        Catch ex As Exception
            MsgBox("Fehler beim Holen der Rechengrundlagen!")
        End Try

        Return rente45_dj

    End Function

    ''' <summary>
    ''' Picks a retirement age in years, in this order. A numeric personal value above 20 is
    ''' returned unchanged. A firefighter allowance combined with civil-servant provision uses the
    ''' fire-service age. A numeric Mandant value above 20 comes next. A "G" setting uses the
    ''' statutory table. Otherwise the default text itself is returned.
    ''' </summary>
    Friend Function getRenteAbmitAnhebung(renteAbPerson As String, mid As String, gebDat As Date, buf_personengruppe As String, buf_zulage As String, _
                       buf_eintritt As String, laufBahn As String, _
                        buf_ktab() As Double, buf_kuerzErrechnen As Boolean, buf_kuerzungsfaktor As Integer, isBeamtenVersorgung As Boolean, _
                        stichtag As Date, renteAbRG As String, renteAbFWB As String, bundesland As Bundesland, rente45DJ As Boolean, renteAbMandant As String) As Integer

        If IsNumeric(renteAbPerson) Then
            ' Values of 20 or below, such as 0, are treated as unset and fall through to the later
            ' rules.
            If renteAbPerson > 20 Then Return renteAbPerson
        End If

        ' Both firefighter and Mandant ages still pass through getRente45Dienstjahre, which may
        ' lower them for long service.
        If buf_zulage.StartsWith("Feuer") And isBeamtenVersorgung Then
            Return getRente45Dienstjahre(buf_eintritt, gebDat, getRenteAbFeuerwehr(renteAbPerson, laufBahn, gebDat, renteAbFWB, bundesland), buf_kuerzErrechnen, buf_kuerzungsfaktor, buf_ktab, buf_personengruppe, buf_zulage, isBeamtenVersorgung, bundesland, rente45DJ)
        ElseIf IsNumeric(mid) AndAlso IsNumeric(renteAbMandant) AndAlso renteAbMandant > 20 Then
            Return getRente45Dienstjahre(buf_eintritt, gebDat, renteAbMandant, buf_kuerzErrechnen, buf_kuerzungsfaktor, buf_ktab, buf_personengruppe, buf_zulage, isBeamtenVersorgung, bundesland, rente45DJ)
        End If

        Dim gebJahr As Integer 'Geburtsjahr Person
        Dim rentenEintr As Integer 'Rentenalter aufgrund Faktendatum oder Kalenderjahr

        ' "G" on either the general defaults or the person selects the birth-year based statutory
        ' age.
        If renteAbRG.ToUpper = "G" Or renteAbPerson.ToUpper = "G" Then
            If Not IsDate(gebDat) Then Return 0
            gebJahr = gebDat.Year 'Qualifiziertes Geburtsdatum
            If bundesland Is Nothing Then
                ' Without a state object, fixed thresholds apply: born before 1953 → 65, 1953–1961
                ' → 66, later → 67. For example, birth year 1958 gives 66.
                If gebJahr < 1953 Then
                    rentenEintr = 65
                ElseIf gebJahr < 1962 Then
                    rentenEintr = 66
                Else
                    rentenEintr = 67
                End If
            Else
                rentenEintr = bundesland.getRentenEintrittsDatumGerundet(gebDat)
            End If

            rentenEintr = getRente45Dienstjahre(buf_eintritt, gebDat, rentenEintr, buf_kuerzErrechnen, buf_kuerzungsfaktor, buf_ktab, buf_personengruppe, buf_zulage, isBeamtenVersorgung, bundesland, rente45DJ)
        Else
            ' Any non-"G" general default is returned as the age directly, with no 45-year
            ' adjustment.
            Return renteAbRG
        End If
        Return rentenEintr
    End Function

    ''' <summary>
    ''' Lowers the regular age when the minimum service years are reached earlier. This applies only
    ''' to active or former active persons with civil-servant provision, the rente45DJ flag set, a
    ''' state object present and valid entry and birth dates; in every other case regelAltersgrenze
    ''' is returned.
    ''' </summary>
    Friend Function getRente45Dienstjahre(eintrittDat As String, gebDat As String, regelAltersgrenze As Integer, _
                        buf_kuerzErrechnen As Boolean, buf_kuerzungsfaktor As Integer, buf_ktab() As Double, _
                        buf_personengruppe As String, buf_zulage As String, isBeamtenVersorgung As Boolean, bundesland As Bundesland, rente45DJ As Boolean) As Integer
        Dim ret As Integer = regelAltersgrenze

        If (buf_personengruppe <> GRUPPE_AKTIVE) And (buf_personengruppe <> GRUPPE_EHEM_AKTIVE) Then Return ret

        ' Without a state object (the blank entry) there are no minimum service years or ages,
        ' so the regular age stands.
        If isBeamtenVersorgung And rente45DJ AndAlso Not bundesland Is Nothing Then
            If IsDate(eintrittDat) And IsDate(gebDat) Then

                Dim rentenEintr As Single
                Dim eintrittMit45Jahren As Date
                Dim rentenEintMinJahAlter As Integer 'z.B. 62, wenn FW mit 17 Jahren eintr
                ' Either firefighter allowance text selects the fire-service minimums; a state
                ' returning non-numeric minimums leaves the regular age in place.
                If buf_zulage = prZulFeu Or buf_zulage = prOZulFeu Then 'Feuerwehrzulage ist vorhanden
                    If IsNumeric(bundesland.mindestDienstjahreFWB45()) And IsNumeric(bundesland.mindestAlterFWB45()) Then
                        eintrittMit45Jahren = DateAdd(DateInterval.Year, bundesland.mindestDienstjahreFWB45(), CDate(eintrittDat))
                        ' DateDiff with Year counts calendar-year boundaries, not completed years.
                        ' For example, someone born in year B who entered in B+17 reaches 45
                        ' service years in B+62, giving 62.
                        rentenEintr = DateDiff(DateInterval.Year, CDate(gebDat), eintrittMit45Jahren)
                        rentenEintMinJahAlter = bundesland.mindestAlterFWB45()
                    Else
                        Return ret
                    End If
                Else
                    If IsNumeric(bundesland.mindestDienstjahre45()) And IsNumeric(bundesland.mindestAlter45()) Then
                        eintrittMit45Jahren = DateAdd(DateInterval.Year, bundesland.mindestDienstjahre45(), CDate(eintrittDat))
                        rentenEintr = DateDiff(DateInterval.Year, CDate(gebDat), eintrittMit45Jahren)
                        rentenEintMinJahAlter = bundesland.mindestAlter45()
                    Else
                        Return ret
                    End If
                End If

                ' The age from service years is raised to the state's minimum age. In the example,
                ' a minimum of 60 leaves 62, and with a regular age of 65 the result becomes 62.
                If rentenEintr < rentenEintMinJahAlter Then rentenEintr = rentenEintMinJahAlter
                If (regelAltersgrenze > rentenEintr) Then
                    ret = rentenEintr
                    ' Records the lowered age in the module field; 99 is stored when the regular
                    ' age stands.
                    buf_rente45Dienstjahre = ret
                Else
                    ret = regelAltersgrenze
                    buf_rente45Dienstjahre = 99
                End If
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Converts a fractional age into a date. The integer part adds years to the birth date, and
    ''' the fraction adds that share of 365 days, so 65.5 adds 65 years and about 182 days.
    ''' </summary>
    Friend Function getRentenEintrittsDatum(renteAb As Single, gebDat As Date) As Date
        Dim rEJahr As Single 'Jahr
        Dim rETag As Single 'Tag

        rEJahr = Fix(renteAb)
        rETag = ((renteAb - rEJahr) * 365)

        getRentenEintrittsDatum = DateAdd(DateInterval.Year, rEJahr, gebDat)
        If rETag > 0 Then getRentenEintrittsDatum = DateAdd(DateInterval.Day, rETag, getRentenEintrittsDatum)
        ' Birthdays not on the 1st move to the first day of the following month. For example, a
        ' 65th birthday on the 15th becomes the 1st of the next month, while a birthday on the 1st
        ' keeps its date.
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatum = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatum)
            getRentenEintrittsDatum = DateSerial(getRentenEintrittsDatum.Year, getRentenEintrittsDatum.Month, 1)
        End If
    End Function

    ''' <summary>
    ''' Fire-service age precedence: a positive numeric personal value, then a positive numeric
    ''' fire-service default, then the state's table by career path and birth date for "G".
    ''' Otherwise the fire-service default text is returned as is.
    ''' </summary>
    Friend Function getRenteAbFeuerwehr(renteAbPerson As String, laufbahn As String, gebdat As String, renteAbFW As String, bundesland As Bundesland) As Integer
        If IsNumeric(renteAbPerson) Then
            If renteAbPerson > 0 Then Return renteAbPerson
        End If
        If IsNumeric(renteAbFW) Then
            If renteAbFW > 0 Then Return renteAbFW
        End If
        If renteAbFW.ToUpper = "G" Then
            Return bundesland.getRenteAbFeuerwehr(laufbahn, gebdat)
        Else
            Return renteAbFW
        End If
    End Function

    ''' <summary>
    ''' Fills buf_ktab with -1 in every slot, then stores per-year factors only when KuerzErrechnen
    ''' is set and the person is not a civil servant and has a valid birth date. The return value is
    ''' always an empty string.
    ''' </summary>
    Private Function fn_buf_ktab(drPerson As DataRow, drsTZ() As DataRow, gebdat As String, buf_kuerzungsfaktor As Integer, _
                                         buf_kuerzErrechnen As Boolean, beamt As Boolean) As String
        Dim drTZ As DataRow
        Dim ctr As Integer
        Dim gebJahr As Integer = 0
        If IsDate(gebdat) Then gebJahr = CDate(gebdat).Year
        Dim jahr As Integer

        If beamt Or gebJahr = 0 Then
            buf_kuerzungsfaktor = 0
            buf_kuerzErrechnen = True
            For ctr = 0 To 116
                buf_ktab(ctr) = -1
            Next
        ElseIf drPerson("KuerzErrechnen") Then
            buf_kuerzungsfaktor = 0
            buf_kuerzErrechnen = True
            For ctr = 0 To 116
                buf_ktab(ctr) = -1
            Next
            If Not drsTZ Is Nothing Then
                For ctr = 0 To drsTZ.Length - 1
                    drTZ = drsTZ(ctr)
                    If drTZ.RowState = DataRowState.Deleted Then Continue For

                    ' Only rows with a four-character year and a non-empty factor are used; rows
                    ' already marked deleted are ignored.
                    If ((drTZ("Jahr") & "").ToString.Length <> 4) Then Continue For
                    If drTZ("Faktor").ToString.Length = 0 Then Continue For
                    jahr = drTZ("Jahr")
                    ' The slot index is the age in that year and must lie in 1..116. For example,
                    ' birth year 1980 and a row for 2010 with factor 0.5 set buf_ktab(30) to 0.5,
                    ' while a year equal to or before the birth year is skipped.
                    If jahr - gebJahr > 0 And jahr - gebJahr <= UBound(buf_ktab) Then
                        buf_ktab(jahr - gebJahr) = drTZ("Faktor").ToString
                    End If
                Next
            End If

        Else 'Vermoegensverwaltung, Kuerzung aufgrund Strafe oder aufgrund Kuerzgruppe Person
            ' A missing or zero Kuerzfaktor becomes 1, both locally and in the person's DataRow,
            ' so later reads of that column in the same dataset see 1.
            buf_kuerzungsfaktor = "0" & drPerson("Kuerzfaktor")
            If buf_kuerzungsfaktor = 0 Then
                buf_kuerzungsfaktor = 1
                drPerson("Kuerzfaktor") = 1
            End If
            buf_kuerzErrechnen = False
            For ctr = 0 To 116
                buf_ktab(ctr) = -1
            Next

        End If

        Return ""
    End Function

End Module

''' <summary>
''' Reads rates and pay-table values from the system database file under the program-data folder,
''' and caches them for the life of the process. openConn must run first. It opens the shared
''' connection and creates the shared clsMultiDS mds. The value lookups and isAbgekoppelt use mds by
''' adding a query under a table name, reading the resulting DataTable and then deleting that table.
''' Most lookups keep a Static Collection keyed by a string built from their inputs, query only on a
''' cache miss, and return 0 when no single row is found or the query fails. Where state tables
''' exist, isAbgekoppelt decides for each state and date whether the state's tables replace the
''' federal ones.
''' </summary>
Module systemTabellenPRINOVIK

    ''' <summary>
    ''' Connection to the system database, set by openConn from clsLogin.GetConn. getAnpassungen
    ''' builds its own clsMultiDS objects on it, and closeConn closes it.
    ''' </summary>
    Friend norrerio5SystemConn As clsConn
    ''' <summary>
    ''' Holds the Release column of the first Properties row, read while openConn runs.
    ''' </summary>
    Private release As String

    ''' <summary>
    ''' Shared query container, created in openConn with Properties as its first table. Every lookup
    ''' except getAnpassungen adds a named table here, reads it and deletes it again, so lookups
    ''' depend on openConn having succeeded first.
    ''' </summary>
    Private mds As clsMultiDS


    ''' <summary>
    ''' Cache for isAbgekoppelt, keyed by the state name followed by the date's string form, holding
    ''' True or False.
    ''' </summary>
    Friend colIsAbgekoppeltBLand As New Collection

    ''' <summary>
    ''' Returns True only when the file path was found, the login produced a connection and the
    ''' Properties table yielded a Release value. On any failure it writes the reason into the given
    ''' label and returns False.
    ''' </summary>
    Friend Function openConn(ByRef lblDatabaseErrorMessage As System.Windows.Forms.Label) As Boolean
        Dim login As clsLogin
        Dim dr As DataRow
        Dim dt As DataTable
        Dim dsbv As String
        Try
            ' The path is resolved in its own Try, so a failure to locate the program-data folder
            ' gets a different message from a failure to open the file.
            dsbv = getProgramData() & "\Daten\norrerio5System.mdb"

        Catch ex As Exception
            lblDatabaseErrorMessage.Text = "Fehler beim Suchen der Systemdatenbank: " & ex.Message
            Return False
        End Try

        Try
            ' Opens the .mdb as the admin user, with the password from hppw and a provider chosen
            ' by getProvider for that file path.
            login = New clsLogin("admin", hppw(), "", dsbv, getProvider(dsbv), "", False, False)
            norrerio5SystemConn = login.GetConn

            ' mds starts out holding the Properties table. The lookups below later add and remove
            ' their own tables in it.
            mds = New clsMultiDS("Select * from Properties", "Properties", norrerio5SystemConn)
            dt = mds.DataTable("Properties")
            ' An empty Properties table makes Rows(0) throw. That lands in the Catch, so openConn
            ' returns False.
            dr = dt.Rows(0)
            release = CStr(dr("Release"))

            openConn = True
        Catch ex As Exception
            lblDatabaseErrorMessage.Text = "Die Datei '" & dsbv & "' kann nicht geöffnet werden: " & ex.Message
            openConn = False
        End Try
    End Function

    Friend Sub closeConn()
        ' Does nothing when openConn never set the connection or when it is already closed, so it
        ' can be called more than once.
        If Not norrerio5SystemConn Is Nothing Then
            If Not norrerio5SystemConn.isClosed Then norrerio5SystemConn.CloseConn()
        End If
    End Sub

    ''' <summary>
    ''' Returns the Bemessungsgrenze value for a year and for the Ost or West region, cached per
    ''' region and year.
    ''' </summary>
    Friend Function getBBG(Jahr As Integer, Bundesland As String) As Single
        'Holt aus der Systemdatenbank den Wert von ..... zum Stichtag ..
        Dim dr As DataRow
        Dim dt As DataTable
        Dim region As String

        ' Any state listed in PrConst.bundesLandOst reads the Ost column. Every other name,
        ' including Bund, reads West.
        If PrConst.bundesLandOst.Contains(Bundesland) Then
            region = "Ost"
        Else
            region = "West"
        End If
        ' Static, so the cache survives between calls for the whole process, and a value once read
        ' is never queried again.
        Static aBBG As Collection = New Collection
        ' Years before 1967 are queried and keyed as 1967. For example, Jahr 1960 for a western
        ' state is cached under West1967.
        If Jahr < 1967 Then Jahr = 1967
        ' The key is region plus year, e.g. Ost2010 or West2003.
        If Not aBBG.Contains(region & Jahr) Then
            Try
                mds.add("select * from Bemessungsgrenze Where Jahr=" & CStr(Jahr), "Bemessungsgrenze")
                dt = mds.DataTable("Bemessungsgrenze")
                For Each dr In dt.Rows
                    ' The cache key uses the row's own Jahr column, which the WHERE clause makes
                    ' equal to the requested year, so the Contains check below finds it.
                    If Jahr < 2002 Then
                        ' Rows for years before 2002 are divided by 1.95583 before caching, so a
                        ' stored 1955.83 is cached as 1000. From 2002 on, the stored value is
                        ' taken as is.
                        aBBG.Add(dr(region) / 1.95583, region & dr("Jahr"))
                    Else
                        aBBG.Add(dr(region), region & dr("Jahr"))
                    End If
                Next
                ' An empty result caches nothing, so the check after the Try returns 0 and the
                ' next call queries again.
                If dt.Rows.Count = 0 Then MsgBox("Die System Datenbank ist nicht aktuell")
                ' The query table is dropped from mds once its rows are cached, so the name can be
                ' added again on the next miss.
                mds.deleteTable("Bemessungsgrenze")
            Catch ex As Exception
                MsgBox("Die System Datenbank ist nicht aktuell")
                ' When the query fails, or the year has no row, 0 is returned and nothing is
                ' cached, so the next call queries again.
                Return 0
            End Try
        End If
        If Not aBBG.Contains(region & Jahr) Then Return 0
        ' Collection items come back as Object, and the return converts them to Single.
        Return aBBG(region & Jahr)
    End Function


    ''' <summary>
    ''' Returns the Ost or West value from the Rentenwert row with the latest Stichtag not after the
    ''' given date, cached per region and date.
    ''' </summary>
    Friend Function getRentenwert(Stichtag As Date, Bundesland As String) As Single
        Dim dt As DataTable
        Dim region As String
        ' Keyed by region followed by the date's string form. A date carrying a time of day
        ' therefore produces a different key from the same date at midnight.
        Static aRentenwert As Collection = New Collection
        If PrConst.bundesLandOst.Contains(Bundesland) Then
            region = "Ost"
        Else
            region = "West"
        End If
        If Not aRentenwert.Contains(region & Stichtag) Then

            Try
                ' Each Stichtag is turned into an eight-digit year-month-day string with
                ' zero-padded month and day, so 5 March 2015 becomes 20150305. It is compared with
                ' the requested date formatted the same way. Ordering by Stichtag descending and
                ' taking the top row gives the latest entry on or before the date.
                Dim sql As String = "SELECT top 1 * FROM Rentenwert WHERE year(Rentenwert.Stichtag) & right('00' & month(Rentenwert.Stichtag), 2) & right('00' & day(Rentenwert.Stichtag), 2) <=" & Format(Stichtag, "yyyyMMdd") & "  order by Stichtag desc;"
                mds.add(sql, "Rentenwert")
                dt = mds.DataTable("Rentenwert")
                ' Any row count other than one shows a message and caches nothing, so the call
                ' returns 0.
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    ' No currency conversion is applied to Rentenwert, unlike the DM checks in the
                    ' pay-table lookups.
                    aRentenwert.Add(dt.Rows(0)(region), region & Stichtag)
                End If
                mds.deleteTable("Rentenwert")
            Catch ex As Exception
                MsgBox("Die System Datenbank ist nicht aktuell")
                Return 0
            Finally

            End Try
        End If
        If Not aRentenwert.Contains(region & Stichtag) Then Return 0
        Return aRentenwert(region & Stichtag)
    End Function


    ''' <summary>
    ''' Follows getBBG for the Durchschnittsentgelt table, including the Ost/West choice and the
    ''' 2002 division. It does not raise early years to 1967, so a year without a row returns 0.
    ''' </summary>
    Friend Function getGD(Jahr As Integer, Bundesland As String) As Single
        'Holt aus der Systemdatenbank den Wert von ..... zum Stichtag ..
        Dim dr As DataRow
        Dim dt As DataTable
        Dim region As String

        Static aGD As Collection = New Collection
        If PrConst.bundesLandOst.Contains(Bundesland) Then
            region = "Ost"
        Else
            region = "West"
        End If
        ' Key is region plus year, e.g. West1995.
        If Not aGD.Contains(region & Jahr) Then
            Try
                mds.add("select * from Durchschnittsentgelt Where Jahr=" & CStr(Jahr), "Durchschnittsentgelt")
                dt = mds.DataTable("Durchschnittsentgelt")
                For Each dr In dt.Rows
                    ' Before 2002 the row value is divided by 1.95583, as in getBBG. A stored
                    ' 39116.6 is cached as 20000.
                    If Jahr < 2002 Then
                        aGD.Add(dr(region) / 1.95583, region & dr("Jahr"))
                    Else
                        aGD.Add(dr(region), region & dr("Jahr"))
                    End If
                Next
                If dt.Rows.Count = 0 Then MsgBox("Die System Datenbank ist nicht aktuell")
                mds.deleteTable("Durchschnittsentgelt")
            Catch ex As Exception
                MsgBox("Die System Datenbank ist nicht aktuell")
                Return 0
            Finally

            End Try
        End If
        If Not aGD.Contains(region & Jahr) Then Return 0
        Return aGD(region & Jahr)
    End Function

    ''' <summary>
    ''' Returns an AmtZu value in force on a date, for two Laufbahn entries only. It takes the state
    ''' table when isAbgekoppelt reports the state as decoupled on that date.
    ''' </summary>
    Friend Function getAmtZu(Datum As Date, laufBahn As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String
        Dim ZulageArtName As String

        Static aAmtZu As Collection = New Collection
        ' The Laufbahn picks the column: Tab_LBS(5) reads Zulageart21 and Tab_LBS(6) reads
        ' Zulageart31. Any other Laufbahn returns 0 before the cache or the database is touched.
        Select Case laufBahn
            Case PrConst.Tab_LBS(5)
                ZulageArtName = "Zulageart21"
            Case PrConst.Tab_LBS(6)
                ZulageArtName = "Zulageart31"
            Case Else
                Return 0
        End Select

        ' Key is Laufbahn, date string and state concatenated, so the same date gives separate
        ' entries for each state.
        If Not aAmtZu.Contains(laufBahn & Datum & Bundesland) Then
            ' tblName starts as the federal name and is switched to the state name in the
            ' decoupled branch. The Finally therefore deletes whichever table was actually added.
            tblName = "AmtZu"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    ' Picks the state's row with the latest Ab on or before the date. Single
                    ' quotes in the state name are doubled so the SQL string literal stays intact.
                    sql = "SELECT top 1 * FROM AmtZuBundesland WHERE year(AmtZuBundesland.Ab) & right('00' & month(AmtZuBundesland.Ab), 2) & right('00' & day(AmtZuBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "AmtZuBundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' State rows are cached without any currency check.
                        aAmtZu.Add(dt.Rows(0)(ZulageArtName), laufBahn & Datum & Bundesland)
                    End If
                Else
                    ' The federal query has no state filter: every non-decoupled state, and Bund,
                    ' shares the same row for a date.
                    sql = "SELECT top 1 * FROM Amtzu WHERE year(Amtzu.Ab) & right('00' & month(Amtzu.Ab), 2) & right('00' & day(Amtzu.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' Federal rows whose Waehrung reads DM, in any letter case, are divided by
                        ' 1.95583 and rounded with runden to two places, so 100 becomes 51.13.
                        ' Other rows are taken as stored.
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            aAmtZu.Add(runden(dt.Rows(0)(ZulageArtName) / 1.95583, 2), laufBahn & Datum & Bundesland)
                        Else
                            aAmtZu.Add(dt.Rows(0)(ZulageArtName), laufBahn & Datum & Bundesland)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Errors are shown and swallowed. Nothing is cached, so the call returns 0 and the
                ' next call queries again.
                MsgBox("Fehler in Zeile 64: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not aAmtZu.Contains(laufBahn & Datum & Bundesland) Then Return 0
        Return aAmtZu(laufBahn & Datum & Bundesland)

    End Function

    ''' <summary>
    ''' Returns the Zulage column in force on a date. It reads from the state table when
    ''' isAbgekoppelt is True for the state and date, and from the federal table otherwise.
    ''' </summary>
    Friend Function getFeuerWehrZulage(Datum As Date, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static aFeuerWehrZulage As Collection = New Collection

        ' Key is the letter d, the date string and the state concatenated.
        If Not aFeuerWehrZulage.Contains("d" & Datum & Bundesland) Then
            tblName = "FeuerWehrZulage"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    ' Same date comparison as the other queries: latest Ab on or before the date,
                    ' limited to this state.
                    sql = "SELECT top 1 * FROM FeuerWehrZulageBundesland WHERE year(FeuerWehrZulageBundesland.Ab) & right('00' & month(FeuerWehrZulageBundesland.Ab), 2) & right('00' & day(FeuerWehrZulageBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "FeuerWehrZulageBundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' State rows are cached as stored.
                        aFeuerWehrZulage.Add(dt.Rows(0)("Zulage"), "d" & Datum & Bundesland)
                    End If
                Else
                    sql = "SELECT top 1 * FROM FeuerWehrZulage WHERE year(FeuerWehrZulage.Ab) & right('00' & month(FeuerWehrZulage.Ab), 2) & right('00' & day(FeuerWehrZulage.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' Federal rows marked DM are converted and rounded to two places as in
                        ' getAmtZu.
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            aFeuerWehrZulage.Add(runden(dt.Rows(0)("Zulage") / 1.95583, 2), "d" & Datum & Bundesland)
                        Else
                            aFeuerWehrZulage.Add(dt.Rows(0)("Zulage"), "d" & Datum & Bundesland)
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 88: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not aFeuerWehrZulage.Contains("d" & Datum & Bundesland) Then Return 0
        Return aFeuerWehrZulage("d" & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' prüft, ob ein Bundesland abgekoppelt ist
    ''' </summary>
    ''' <param name="bundesland"></param>
    ''' <param name="BerechnungsStichttag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isAbgekoppelt(bundesland As String, BerechnungsStichttag As Date) As Boolean
        '20170206 Abgekoppelte Bundesländer
        Dim dt As DataTable

        ' Bund is never decoupled. Without glob_haslandesabo no state is decoupled either. Both
        ' cases return False without touching the database or the cache.
        If bundesland = "Bund" Then Return False
        If Not glob_haslandesabo Then
            Return False
        End If

        ' The result is cached per state and date string in colIsAbgekoppeltBLand, so each
        ' combination queries Abgekoppelt at most once.
        If Not colIsAbgekoppeltBLand.Contains(bundesland & BerechnungsStichttag) Then
            ' This block has no Try, so an exception from the query reaches the caller. getBsgC
            ' and getBsgA call this function before entering their own Try blocks.
            mds.add("Select * from Abgekoppelt where Bundesland='" & Replace(bundesland, "'", "''") & "'", "Abgekoppelt")
            dt = mds.DataTable("Abgekoppelt")

            For Each dr As DataRow In dt.Rows
                ' True as soon as any Abgekoppelt row for the state has Ab on or before the date.
                ' With a single row Ab 1 January 2017, a date in 2016 gives False and a date in
                ' March 2017 gives True.
                If BerechnungsStichttag >= CDate(dr("Ab")) Then
                    Call colIsAbgekoppeltBLand.Add(True, bundesland & BerechnungsStichttag)
                    Exit For
                End If
            Next
            ' No matching row is cached as False, including for a state with no rows at all.
            If Not colIsAbgekoppeltBLand.Contains(bundesland & BerechnungsStichttag) Then
                colIsAbgekoppeltBLand.Add(False, bundesland & BerechnungsStichttag)
            End If
            mds.deleteTable("Abgekoppelt")
        End If

        ' The cached Object is returned as Boolean.
        Return colIsAbgekoppeltBLand(bundesland & BerechnungsStichttag)
    End Function

    ''' <summary>
    ''' Returns the value from the column named by besoldungsGruppe, in the BsgC or BsgCBundesland
    ''' row in force on a date.
    ''' </summary>
    Friend Function getBsgC(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static bsgC As Collection = New Collection


        ' Key is group, date string and state.
        If Not bsgC.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "BsgC"
            ' Table and SQL are chosen before the Try, so an exception from isAbgekoppelt is not
            ' caught here.
            If isAbgekoppelt(Bundesland, Datum) Then
                ' Both Bekannt and Ab must be on or before the date, so a row counts only once it
                ' was both known and effective by then. Among those rows, the latest Ab wins.
                sql = "SELECT top 1 * FROM BsgCBundesland WHERE year(BsgCBundesland.Bekannt) & right('00' & month(BsgCBundesland.Bekannt), 2) & right('00' & day(BsgCBundesland.Bekannt), 2) <=" & Format(Datum, "yyyyMMdd") & " AND year(BsgCBundesland.Ab) & right('00' & month(BsgCBundesland.Ab), 2) & right('00' & day(BsgCBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                tblName = "BsgCBundesland"
            Else
                sql = "SELECT top 1 * FROM BsgC WHERE year(BsgC.Bekannt) & right('00' & month(BsgC.Bekannt), 2) & right('00' & day(BsgC.Bekannt), 2) <=" & Format(Datum, "yyyyMMdd") & " AND year(BsgC.Ab) & right('00' & month(BsgC.Ab), 2) & right('00' & day(BsgC.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"

            End If

            Try
                mds.add(sql, tblName)
                dt = mds.DataTable(tblName)
                ' A row count other than one shows a message and leaves the cache empty for this
                ' key, so 0 is returned.
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    ' The column is looked up by name, so besoldungsGruppe must match a column of
                    ' the table. An unknown name throws and is reported by the Catch. Neither
                    ' branch converts DM here.
                    bsgC.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 110: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not bsgC.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return bsgC(besoldungsGruppe & Datum & Bundesland)

    End Function

    ''' <summary>
    ''' Private lookup of the BsgAB tables, using the same pattern as getBsgB: state rows are taken
    ''' as stored, and federal rows marked DM are divided by 1.95583 and rounded to two places.
    ''' </summary>
    Private Function getBsgAB(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single

        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static bsgAB As Collection = New Collection

        ' Key is group, date string and state.
        If Not bsgAB.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "BsgAB"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    sql = "SELECT top 1 * FROM BsgABBundesland WHERE year(BsgABBundesland.Ab) & right('00' & month(BsgABBundesland.Ab), 2) & right('00' & day(BsgABBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "BsgABBundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        bsgAB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                    End If
                Else
                    sql = "SELECT top 1 * FROM BsgAB WHERE year(BsgAB.Ab) & right('00' & month(BsgAB.Ab), 2) & right('00' & day(BsgAB.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            bsgAB.Add(runden(dt.Rows(0)(besoldungsGruppe) / 1.95583, 2), besoldungsGruppe & Datum & Bundesland)
                        Else
                            bsgAB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                        End If
                    End If

                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 134: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not bsgAB.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return bsgAB(besoldungsGruppe & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Returns the besoldungsGruppe column of the BsgB or BsgBBundesland row with the latest Ab on
    ''' or before the date.
    ''' </summary>
    Friend Function getBsgB(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static bsgB As Collection = New Collection

        If Not bsgB.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "BsgB"
            Try
                ' isAbgekoppelt runs inside the Try here, so its exceptions are shown by this
                ' Catch and give 0.
                If isAbgekoppelt(Bundesland, Datum) Then
                    sql = "SELECT top 1 * FROM BsgBBundesland WHERE year(BsgBBundesland.Ab) & right('00' & month(BsgBBundesland.Ab), 2) & right('00' & day(BsgBBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & "  and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "BsgBBundesland"

                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        bsgB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                    End If

                Else
                    sql = "SELECT top 1 * FROM BsgB WHERE year(BsgB.Ab) & right('00' & month(BsgB.Ab), 2) & right('00' & day(BsgB.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"

                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' The DM conversion applies only in the federal branch, as in the other
                        ' pay-table lookups.
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            bsgB.Add(runden(dt.Rows(0)(besoldungsGruppe) / 1.95583, 2), besoldungsGruppe & Datum & Bundesland)
                        Else
                            bsgB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                        End If
                    End If
                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 158: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not bsgB.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return bsgB(besoldungsGruppe & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Returns an A pay-table value for a group. It uses the state table when the state is
    ''' decoupled, and substitute columns for two combinations of group and Laufbahn.
    ''' </summary>
    Friend Function getBsgA(Datum As Date, besoldungsGruppe As String, laufBahn As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static bsgA As Collection = New Collection

        ' Group Tab_BSG(9) with Laufbahn Tab_LBS(5) or Tab_LBS(2) reads column A09m instead. The
        ' rewritten name is used for both the column lookup and the cache key.
        If besoldungsGruppe = Tab_BSG(9) AndAlso (laufBahn = Tab_LBS(5) Or laufBahn = Tab_LBS(2)) Then
            besoldungsGruppe = "A09m"
        End If

        ' Likewise, group Tab_BSG(13) with Laufbahn Tab_LBS(3) or Tab_LBS(6) reads column A13g.
        If besoldungsGruppe = Tab_BSG(13) AndAlso (laufBahn = Tab_LBS(3) Or laufBahn = Tab_LBS(6)) Then
            besoldungsGruppe = "A13g"
        End If


        ' The key includes laufBahn because the same group can map to different columns depending
        ' on it.
        If Not bsgA.Contains(besoldungsGruppe & laufBahn & Datum & Bundesland) Then
            tblName = "BsgA"
            ' Chosen outside the Try, as in getBsgC.
            If isAbgekoppelt(Bundesland, Datum) Then
                sql = "SELECT top 1 * FROM BsgABundesland WHERE year(BsgABundesland.Ab) & right('00' & month(BsgABundesland.Ab), 2) & right('00' & day(BsgABundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                tblName = "BsgABundesland"
            Else
                sql = "SELECT top 1 * FROM BsgA WHERE year(BsgA.Ab) & right('00' & month(BsgA.Ab), 2) & right('00' & day(BsgA.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
            End If

            Try

                mds.add(sql, tblName)
                dt = mds.DataTable(tblName)
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    ' The function's own name holds the raw row value temporarily. The final lines
                    ' return the value from the cache, not this one.
                    getBsgA = dt.Rows(0)(besoldungsGruppe)
                    ' Only the federal table BsgA is checked for DM. A DM value is divided by
                    ' 1.95583 and rounded to two places before caching.
                    If tblName = "BsgA" Then
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            bsgA.Add(runden(getBsgA / 1.95583, 2), besoldungsGruppe & laufBahn & Datum & Bundesland)
                        Else
                            bsgA.Add(getBsgA, besoldungsGruppe & laufBahn & Datum & Bundesland)
                        End If
                    Else
                        bsgA.Add(getBsgA, besoldungsGruppe & laufBahn & Datum & Bundesland)

                    End If
                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 198: " & ex.Message, MsgBoxStyle.Critical, header)
                ' A failed query returns 0 and caches nothing, as in the other lookups.
                Return 0
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not bsgA.Contains(besoldungsGruppe & laufBahn & Datum & Bundesland) Then Return 0
        Return bsgA(besoldungsGruppe & laufBahn & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Returns the besoldungsGruppe column of the FamilienZuschlagC or FamilienZuschlagCBundesland
    ''' row in force on a date.
    ''' </summary>
    Friend Function getFamilienZuschlagC(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static FamilienZuschlagC As Collection = New Collection
        If Not FamilienZuschlagC.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "FamilienZuschlagC"
            ' The table choice sits outside the Try, so exceptions from isAbgekoppelt leave this
            ' function uncaught.
            If isAbgekoppelt(Bundesland, Datum) Then
                sql = "SELECT top 1 * FROM FamilienZuschlagCBundesland WHERE year(FamilienZuschlagCBundesland.Ab) & right('00' & month(FamilienZuschlagCBundesland.Ab), 2) & right('00' & day(FamilienZuschlagCBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & "  and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                tblName = "FamilienZuschlagCBundesland"
            Else
                ' The federal query needs both Bekannt and Ab on or before the date, as getBsgC
                ' does, while the state query filters on Ab; both take the row with the latest Ab.
                sql = "SELECT top 1 * FROM FamilienZuschlagC WHERE year(FamilienZuschlagC.Bekannt) & right('00' & month(FamilienZuschlagC.Bekannt), 2) & right('00' & day(FamilienZuschlagC.Bekannt), 2) <=" & Format(Datum, "yyyyMMdd") & " AND year(FamilienZuschlagC.Ab) & right('00' & month(FamilienZuschlagC.Ab), 2) & right('00' & day(FamilienZuschlagC.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by ab desc;"

            End If

            Try
                mds.add(sql, tblName)
                dt = mds.DataTable(tblName)
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    ' Neither branch applies a DM conversion for this table.
                    FamilienZuschlagC.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 218: " & ex.Message, MsgBoxStyle.Critical, header)

            Finally
                mds.deleteTable(tblName)
            End Try
        End If

        If Not FamilienZuschlagC.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return FamilienZuschlagC(besoldungsGruppe & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Same lookup as getBsgB, applied to the FamilienZuschlagA tables, with DM conversion in the
    ''' federal branch only.
    ''' </summary>
    Friend Function getFamilienZuschlagA(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String


        Static FamilienZuschlagA As Collection = New Collection
        ' Key is group, date string and state.
        If Not FamilienZuschlagA.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "FamilienZuschlagA"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    sql = "SELECT top 1 * FROM FamilienZuschlagABundesland WHERE year(FamilienZuschlagABundesland.Ab) & right('00' & month(FamilienZuschlagABundesland.Ab), 2) & right('00' & day(FamilienZuschlagABundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & "  and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "FamilienZuschlagABundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        FamilienZuschlagA.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                    End If
                Else
                    sql = "SELECT top 1 * FROM FamilienZuschlagA WHERE year(FamilienZuschlagA.Ab) & right('00' & month(FamilienZuschlagA.Ab), 2) & right('00' & day(FamilienZuschlagA.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' A federal DM row is divided by 1.95583 and rounded to two places.
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            FamilienZuschlagA.Add(runden(dt.Rows(0)(besoldungsGruppe) / 1.95583, 2), besoldungsGruppe & Datum & Bundesland)
                        Else
                            FamilienZuschlagA.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 242: " & ex.Message, MsgBoxStyle.Critical, header)
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not FamilienZuschlagA.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return FamilienZuschlagA(besoldungsGruppe & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Same queries as getFamilienZuschlagA, run against the FamilienZuschlagB tables.
    ''' </summary>
    Friend Function getFamilienZuschlagB(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String
        ' This is a local Collection created on each call, not a Static one. The Contains check
        ' below therefore always misses, and every call queries the database.
        Dim CFamilienZuschlagB As New Collection

        If Not CFamilienZuschlagB.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "FamilienZuschlagB"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    sql = "SELECT top 1 * FROM FamilienZuschlagBBundesland WHERE year(FamilienZuschlagBBundesland.Ab )& right('00' & month(FamilienZuschlagBBundesland.Ab), 2) & right('00' & day(FamilienZuschlagBBundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & "  and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "FamilienZuschlagBBundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        CFamilienZuschlagB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                    End If
                Else
                    sql = "SELECT top 1 * FROM FamilienZuschlagB WHERE year(FamilienZuschlagB.Ab )& right('00' & month(FamilienZuschlagB.Ab), 2) & right('00' & day(FamilienZuschlagB.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            CFamilienZuschlagB.Add(runden(dt.Rows(0)(besoldungsGruppe) / 1.95583, 2), besoldungsGruppe & Datum & Bundesland)
                        Else
                            CFamilienZuschlagB.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                        End If
                    End If

                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 266: " & ex.Message, MsgBoxStyle.Critical, header)
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not CFamilienZuschlagB.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return CFamilienZuschlagB(besoldungsGruppe & Datum & Bundesland)
    End Function

    ''' <summary>
    ''' Returns the besoldungsGruppe column of the TechnikerZuschlagA or
    ''' TechnikerZuschlagABundesland row in force on a date.
    ''' </summary>
    Friend Function getTechnikerZuschlag(Datum As Date, besoldungsGruppe As String, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String
        ' Created fresh on each call, as in getFamilienZuschlagB, so each call queries the
        ' database.
        Dim CTechnikerZuschlag As New Collection

        If Not CTechnikerZuschlag.Contains(besoldungsGruppe & Datum & Bundesland) Then
            tblName = "TechnikerZuschlagA"
            Try
                If isAbgekoppelt(Bundesland, Datum) Then
                    sql = "SELECT top 1 * FROM TechnikerZuschlagABundesland WHERE year(TechnikerZuschlagABundesland.Ab) & right('00' & month(TechnikerZuschlagABundesland.Ab), 2) & right('00' & day(TechnikerZuschlagABundesland.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & "  and Bundesland='" & Replace(Bundesland, "'", "''") & "' order by Ab desc;"
                    tblName = "TechnikerZuschlagABundesland"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        CTechnikerZuschlag.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                    End If
                Else
                    sql = "SELECT top 1 * FROM TechnikerZuschlagA WHERE year(TechnikerZuschlagA.Ab) & right('00' & month(TechnikerZuschlagA.Ab), 2) & right('00' & day(TechnikerZuschlagA.Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                    mds.add(sql, tblName)
                    dt = mds.DataTable(tblName)
                    If dt.Rows.Count <> 1 Then
                        MsgBox("Fehler")
                    Else
                        ' A federal DM row is divided by 1.95583 and rounded to two places. State
                        ' rows above are taken as stored.
                        If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                            CTechnikerZuschlag.Add(runden(dt.Rows(0)(besoldungsGruppe) / 1.95583, 2), besoldungsGruppe & Datum & Bundesland)
                        Else
                            CTechnikerZuschlag.Add(dt.Rows(0)(besoldungsGruppe), besoldungsGruppe & Datum & Bundesland)
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 349: " & ex.Message, MsgBoxStyle.Critical, header)
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not CTechnikerZuschlag.Contains(besoldungsGruppe & Datum & Bundesland) Then Return 0
        Return CTechnikerZuschlag(besoldungsGruppe & Datum & Bundesland)
    End Function


    ''' <summary>
    ''' Returns Bemessungsgrundlage from the SV row in force on a date. SV has no state table and
    ''' isAbgekoppelt is not consulted, so Bundesland only takes part in the cache key.
    ''' </summary>
    Friend Function getSVBMG(Datum As Date, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static SVBMG As Collection = New Collection

        If Not SVBMG.Contains("d" & Datum & Bundesland) Then
            tblName = "SV"
            Try
                ' Selects only the needed column, plus Ab for ordering and Waehrung for the DM
                ' decision below.
                sql = "SELECT top 1 Bemessungsgrundlage,Ab,Waehrung FROM SV WHERE year(Ab) & right('00' & month(Ab), 2) & right('00' & day(Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"
                mds.add(sql, tblName)
                dt = mds.DataTable(tblName)
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                        ' A DM row is divided by 1.95583 and rounded to two places, so 1000
                        ' becomes 511.29.
                        SVBMG.Add(runden(dt.Rows(0)("Bemessungsgrundlage") / 1.95583, 2), "d" & Datum & Bundesland)
                    Else
                        SVBMG.Add(dt.Rows(0)("Bemessungsgrundlage"), "d" & Datum & Bundesland)
                    End If
                End If
            Catch ex As Exception
                MsgBox("Fehler in Zeile 378: " & ex.Message, MsgBoxStyle.Critical, header)
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not SVBMG.Contains("d" & Datum & Bundesland) Then Return 0
        Return SVBMG("d" & Datum & Bundesland)

    End Function

    ''' <summary>
    ''' Returns Kuerzungsfaktor from the SV row in force on a date. It shares the table name SV with
    ''' getSVBMG, and each function drops that table in its Finally.
    ''' </summary>
    Friend Function getSVKurz(Datum As Date, Bundesland As String) As Single
        Dim dt As DataTable
        Dim sql As String
        Dim tblName As String

        Static SVKurz As Collection = New Collection
        If Not SVKurz.Contains("d" & Datum & Bundesland) Then
            tblName = "SV"
            Try
                ' Bundesland plays no part in the query, only in the cache key.
                sql = "SELECT top 1 Kuerzungsfaktor,Ab,Waehrung FROM SV WHERE year(Ab) & right('00' & month(Ab), 2) & right('00' & day(Ab), 2) <=" & Format(Datum, "yyyyMMdd") & " order by Ab desc;"

                mds.add(sql, tblName)
                dt = mds.DataTable(tblName)
                If dt.Rows.Count <> 1 Then
                    MsgBox("Fehler")
                Else
                    If dt.Rows(0)("Waehrung").ToString.ToUpper = "DM" Then
                        ' Kuerzungsfaktor is a factor, not an amount, so a row marked DM keeps it
                        ' as stored.
                        SVKurz.Add(dt.Rows(0)("Kuerzungsfaktor"), "d" & Datum & Bundesland)
                    Else
                        SVKurz.Add(dt.Rows(0)("Kuerzungsfaktor"), "d" & Datum & Bundesland)
                    End If

                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 406: " & ex.Message, MsgBoxStyle.Critical, header)
            Finally
                mds.deleteTable(tblName)
            End Try
        End If
        If Not SVKurz.Contains("d" & Datum & Bundesland) Then Return 0
        Return SVKurz("d" & Datum & Bundesland)


    End Function


    ''' <summary>
    ''' Rückgabe: Datum[] mit den Stichtagen der Anpassungen
    ''' </summary>
    ''' <returns></returns>
    Friend Function getAnpassungen(bundesland As String) As System.DateTime()

        ' Caches, per state name and for the rest of the process, the ascending list of dates the
        ' function returns.
        Static Anpassungen As Collection = New Collection

        Const tblName = "AnpassungenBund"
        Dim dt As DataTable

        Dim AblaufAbgekoppelt() As DateTime

        Dim ersterStichtag As Date

        Dim ersterStichtagGesetzt As Boolean
        Dim i As Integer
        Dim k As Integer
        ersterStichtag = Nothing
        ersterStichtagGesetzt = False
        ' Both branches below replace Nothing with an array. With no federal rows, the second
        ' branch yields an empty array.
        getAnpassungen = Nothing

        If Not Anpassungen.Contains(bundesland) Then
            ' Bund always goes to the federal list, and so does a state with no Abgekoppelt rows.
            ' Unlike isAbgekoppelt, this function does not check glob_haslandesabo.
            If bundesland <> "Bund" Then
                'Erste Option: Es gibt ein Bundesland (!= Bund) und es gibt eine abgekoppelte Anpassung
                Dim mds As New clsMultiDS("Select * from Abgekoppelt where Bundesland='" & Replace(bundesland, "'", "''") & "' order by AB", "Abgekoppelt", norrerio5SystemConn)
                ' The local mds declared on the line above hides the module field, so the shared
                ' container is left untouched.
                dt = mds.DataTable("Abgekoppelt")
                If dt.Rows.Count <> 0 Then
                    ' One slot per decoupling row. Rows come ordered by AB, so the array is in
                    ' ascending date order.
                    ReDim AblaufAbgekoppelt(dt.Rows.Count - 1)
                    'Liste erstellen mit Stichtagen, ab denen abgekoppelte Anpassungen wirksam werden

                    For i = 0 To dt.Rows.Count - 1
                        AblaufAbgekoppelt(i) = dt.Rows(i)("Ab")

                        ' Rows are ordered by AB, so the first row holds the earliest decoupling
                        ' date; ersterStichtagGesetzt only records that it has been taken.
                        If Not ersterStichtagGesetzt Then
                            ersterStichtag = dt.Rows(i)("Ab")
                            ersterStichtagGesetzt = True
                        End If

                    Next

                    ' Keeps federal dates strictly before the first decoupling date. The state's
                    ' own dates replace everything from that date on.
                    mds = New clsMultiDS("Select * from AnpassungenBund where  year(Ab) & right('00' & month(Ab), 2) & right('00' & day(Ab), 2) <" & Format(ersterStichtag, "yyyyMMdd") & " order by AB", tblName, norrerio5SystemConn)
                    dt = mds.DataTable("AnpassungenBund")

                    ' Sized for both lists. The federal dates of 1 March 2015, 1 March 2016 and 1
                    ' January 2017, with decoupling dates of 1 January 2016 and 1 May 2017, give
                    ' the result 1 March 2015, 1 January 2016, 1 May 2017.
                    ReDim getAnpassungen(dt.Rows.Count + AblaufAbgekoppelt.Length - 1)
                    For i = 0 To dt.Rows.Count - 1

                        getAnpassungen.SetValue(dt.Rows(i)("Ab"), i)
                    Next
                    'Aus Anpassungen Bund und Anpassungen Bundesland werden alle Anpassungen übernommen


                    For k = 0 To AblaufAbgekoppelt.Length - 1
                        ' i ends the first loop at the federal row count, or stays 0 when there
                        ' were none, so the decoupling dates are appended after the federal ones.
                        getAnpassungen.SetValue(AblaufAbgekoppelt(k), i)
                        i += 1
                    Next
                    ' Cached under the state name and returned at once, skipping the federal-only
                    ' branch.
                    Anpassungen.Add(getAnpassungen, bundesland)
                    Return getAnpassungen
                End If
            End If

            'Zweite Option: Es handelt sich um den Bund oder um ein nicht abgekoppeltes Land

            Dim mds2 As New clsMultiDS("Select * from AnpassungenBund order by AB", "AnpassungenBund", norrerio5SystemConn)
            ' Bund, or a state without decoupling rows, gets every federal date ordered by AB.
            dt = mds2.DataTable("AnpassungenBund")

            ReDim getAnpassungen(dt.Rows.Count - 1)


            'die Anpassungen für ein Bundesland ohne Abkopplung des Landes oder Bund kümmert sich um nix anderes
            For i = 0 To dt.Rows.Count - 1
                getAnpassungen.SetValue(dt.Rows(i)("Ab"), i)
            Next
            ' Cached under the state name, so later changes to AnpassungenBund or Abgekoppelt are
            ' not seen during this process.
            Anpassungen.Add(getAnpassungen, bundesland)
        End If
        ' A cache hit returns the stored array itself, so changes a caller makes to its elements
        ' also affect later calls.
        Return Anpassungen(bundesland)

    End Function

End Module

''' <summary>
''' Compares two valuation databases by opening a connection to each, reading each one's reference
''' date (Stichtag) and template parameter, and treating the one with the later date as the current
''' ("akt") side and the other as the previous-year ("vj") side. doAuswertungMandant then reads the
''' option checkboxes of frmMain into flags and passes one ds dataset through a chain of evaluation
''' functions, each taking the dataset and returning it extended. openDB must run before anything
''' else, because it fills privConn1/privConn2 and sqlBestand1/sqlBestand2. doAuswertungMandant then
''' copies these into the akt/vj fields and sets useBWAkt/useBWVJ, which openAuswDB and
''' doAuswBWVerlaufMandantname read. Both connections are closed in a Finally block on every exit
''' path, including early returns.
''' </summary>
Module dbVergleich
    ''' <summary>
    ''' Filled by openDB from db1 and db2 respectively. doAuswertungMandant closes both when it
    ''' finishes, and clears a connection only when its server type is ACCESS.
    ''' </summary>
    Friend privConn1 As clsConn
    Friend privConn2 As clsConn


    ''' <summary>
    ''' Any value other than exactly "MandantName", including an unset one, makes openAuswDB take
    ''' the mitglied branch.
    ''' </summary>
    Friend displayMember As String
    ''' <summary>
    ''' Each flag is True when that side's template is one of four named templates, and otherwise
    ''' copies the caller's useBw. doAuswBWVerlaufMandantname uses it to decide whether bwg or twg
    ''' must be non-null and non-zero for a row to count.
    ''' </summary>
    Friend useBWVJ As Boolean
    Friend useBWAkt As Boolean
    Friend rgBerechnungsStichTag As Date
    ''' <summary>
    ''' Each holds the id found in table SQLBestand for that connection's stock, or -1 when none was
    ''' given or found. -1 means queries are not filtered by SQLBestand at all.
    ''' </summary>
    Friend sqlBestand1 As Integer
    Friend sqlBestand2 As Integer
    ''' <summary>
    ''' Copies of sqlBestand1/sqlBestand2, reassigned after the two sides are ordered by date so
    ''' that openAuswDB can filter by side through its isAKT argument.
    ''' </summary>
    Friend sqlBestandAKT As Integer
    Friend sqlBestandVJ As Integer

    ''' <summary>
    ''' Reads Stichtag from the first row of RechengrundlagenAllgemein. Any exception, such as an
    ''' empty table, a missing table or a null value that cannot become a Date, falls back to the
    ''' system parameter "Stichtag", with PrConst.defStichtag as its default.
    ''' </summary>
    Friend Function getStichtag(privConn As clsConn) As Date
        Try
            Dim daten As New clsMultiDS("SELECT Stichtag FROM RechengrundlagenAllgemein", "RechengrundlagenAllgemein", privConn)
            ' Rows(0) throws when the table has no rows, and this sends control to the Catch
            ' fallback.
            getStichtag = daten.DataTable("RechengrundlagenAllgemein").Rows(0)("Stichtag")

        Catch ex As Exception
            getStichtag = getSysPar("Stichtag", PrConst.defStichtag)
        End Try

    End Function

    'Stellt die Hauptsteuerung für den Vergleich dar
    Friend Function doAuswertungMandant(db1 As String, db2 As String, mandant1 As String, mandant2 As String, useBw As Boolean) As ds
        ' One dataset is passed through every evaluation step below, and each step returns it
        ' extended or returns Nothing.
        Dim erg As New ds
        'Vjgespeichert> gibt an welche Version unter VJ gespeichert wird. aktgespreichert gibt an, welche Version unter akt gespeichert wird. Nur für den 
        'Export der Werte aus der Datenbank wichtig
        Dim vjgespeichert As Boolean
        Dim aktgespeichert As Boolean

        Dim stichtagVJ As Date
        Dim stichtagAkt As Date
        Dim privConnAkt As clsConn
        Dim privConnVj As clsConn

        Dim vorlage1 As String
        Dim vorlage2 As String
        Dim sakt As String
        Dim svj As String

        Dim mdvj As String
        Dim mdakt As String

        Dim vgl As New System.Text.StringBuilder

        Try
            ' Both checks show their own messages because quiet is False. A failed openDB still
            ' reaches the Finally block, which closes any connection it already opened.
            If plausi(db1, db2, False) = False Then
                Return Nothing
            Else
                If openDB(db1, db2, False) = False Then
                    Return Nothing
                Else
                    ' Doubling single quotes lets the client names be embedded in SQL string
                    ' literals later; a name like D'Ora becomes D''Ora.
                    mandant1 = mandant1.Replace("'", "''")
                    mandant2 = mandant2.Replace("'", "''")

                    ' DoEvents lets the label repaint before the long loads block the UI thread.
                    frmMain.lblnfo.Text = "Lade Daten"
                    Application.DoEvents()
                    ' norrerio5Conn is pointed at stock 1 before its parameters are read; the same
                    ' is done for stock 2 below.
                    norrerio5Conn = privConn1
                    stichtagAkt = getStichtag(privConn1)
                    ' A non-empty aktVorlage60 is kept and marks the version as stored. An empty
                    ' one falls back to aktVorlage and clears the flag.
                    vorlage1 = getSysPar("aktVorlage60", "")
                    aktgespeichert = True
                    If vorlage1 = "" Then
                        aktgespeichert = False
                        vorlage1 = getSysPar("aktVorlage", "")
                    End If


                    norrerio5Conn = privConn2
                    stichtagVJ = getStichtag(privConn2)
                    vorlage2 = getSysPar("aktVorlage60", "")
                    vjgespeichert = True
                    If vorlage2 = "" Then
                        vjgespeichert = False
                        vorlage2 = getSysPar("aktVorlage", "")
                    End If

                    ' The later reference date decides which database is current. When both dates
                    ' are equal the Else branch runs, so db2 becomes current. Example: db1 at year
                    ' N and db2 at year N-1 takes this branch, with db1 as akt.
                    If stichtagAkt > stichtagVJ Then
                        vgl.AppendLine(("Auswertung zum " & stichtagAkt))
                        privConnVj = privConn2
                        privConnAkt = privConn1
                        sakt = vorlage1
                        svj = vorlage2
                        sqlBestandVJ = sqlBestand2
                        sqlBestandAKT = sqlBestand1

                        ' In both branches Bestand1 records the previous-year database string and
                        ' Bestand2 the current one.
                        erg = auswSyspar.setSysparDS(erg, "Bestand1", db2)
                        erg = auswSyspar.setSysparDS(erg, "Bestand2", db1)

                        mdvj = mandant2
                        mdakt = mandant1

                        ' Templates in this list always set the flag to True. Any other template
                        ' leaves the choice to the caller's useBw.
                        Select Case vorlage1
                            Case "BilMoG", "PUC", "HGB Anwartschaftsbarwertverfahren (PUC)", "IFRS (IAS 19) Anwartschaftsbarwertverfahren"

                                useBWAkt = True
                            Case Else
                                useBWAkt = useBw
                        End Select

                        Select Case vorlage2
                            Case "BilMoG", "PUC", "HGB Anwartschaftsbarwertverfahren (PUC)", "IFRS (IAS 19) Anwartschaftsbarwertverfahren"
                                useBWVJ = True
                            Case Else
                                useBWVJ = useBw
                        End Select


                    Else
                        vgl.AppendLine("Auswertung zum " & stichtagVJ)
                        ' Swapping the dates and the stored flags keeps them tied to their
                        ' database once db2 is treated as current.
                        Dim stjetzt As Date = stichtagAkt
                        stichtagAkt = stichtagVJ
                        stichtagVJ = stjetzt
                        Dim gespJetzt As Boolean = aktgespeichert
                        aktgespeichert = vjgespeichert
                        vjgespeichert = gespJetzt
                        privConnVj = privConn1
                        privConnAkt = privConn2

                        sqlBestandVJ = sqlBestand1
                        sqlBestandAKT = sqlBestand2
                        sakt = vorlage2
                        svj = vorlage1
                        erg = auswSyspar.setSysparDS(erg, "Bestand1", db1)
                        erg = auswSyspar.setSysparDS(erg, "Bestand2", db2)
                        mdvj = mandant1
                        mdakt = mandant2

                        ' Here the current side is db2, so useBWAkt follows vorlage2 and useBWVJ
                        ' follows vorlage1.
                        If vorlage2 = "BilMoG" OrElse vorlage2 = "PUC" OrElse vorlage2 = "HGB Anwartschaftsbarwertverfahren (PUC)" OrElse vorlage2 = "IFRS (IAS 19) Anwartschaftsbarwertverfahren" Then
                            useBWAkt = True
                        Else
                            useBWAkt = useBw
                        End If
                        If vorlage1 = "BilMoG" OrElse vorlage1 = "PUC" OrElse vorlage1 = "HGB Anwartschaftsbarwertverfahren (PUC)" OrElse vorlage1 = "IFRS (IAS 19) Anwartschaftsbarwertverfahren" Then
                            useBWVJ = True
                        Else
                            useBWVJ = useBw
                        End If

                    End If


                    ' The indices refer to fixed positions in clbOptionen, so reordering its items
                    ' changes which evaluation each checkbox triggers.
                    vglMetaDaten = frmMain.clbOptionen.GetItemChecked(0)
                    vglVerdichtet = frmMain.clbOptionen.GetItemChecked(1)
                    vglBewegungJePerson = frmMain.clbOptionen.GetItemChecked(4)
                    vglPersonenDaten = frmMain.clbOptionen.GetItemChecked(6)
                    vglTeilzeit = frmMain.clbOptionen.GetItemChecked(7)
                    vglNichtBerechnet = frmMain.clbOptionen.GetItemChecked(5)
                    vglRG = frmMain.clbOptionen.GetItemChecked(3)
                    vglPrognose = frmMain.clbOptionen.GetItemChecked(8)

                    vglAltersstruktur = frmMain.clbOptionen.GetItemChecked(11)

                    vglRstMandant = frmMain.clbOptionen.GetItemChecked(2)
                    vglZukuentigeRentner = frmMain.clbOptionen.GetItemChecked(16)
                    vglWertAnalyse = False

                    vglUnverfallbar = frmMain.clbOptionen.GetItemChecked(9)
                    vglBarwertVerlauf = frmMain.clbOptionen.GetItemChecked(12)
                    ' Text that is not numeric falls back to a span of 5 reference dates.
                    If IsNumeric(frmMain.txtVerlaufRueckstellung.Text) Then
                        vglBarwertVerlaufJahre = CInt(frmMain.txtVerlaufRueckstellung.Text)
                    Else
                        vglBarwertVerlaufJahre = 5
                    End If
                    vglWerteVerbrauch = frmMain.clbOptionen.GetItemChecked(10)
                    vglKonstantePraemie = frmMain.clbOptionen.GetItemChecked(13)
                    vglHBLWert = frmMain.clbOptionen.GetItemChecked(14)
                    vglBesonders = frmMain.clbOptionen.GetItemChecked(15)
                    ' Non-numeric threshold text makes CInt throw, which ends the run through the
                    ' Catch below with Nothing.
                    schwelle = CInt(frmMain.txtSchwelle.Text)


                    ' Order matters: client data is loaded before the prognosis step and the
                    ' calculation bases step. Any step that returns Nothing aborts the whole
                    ' evaluation.
                    If vglMetaDaten = True Then
                        erg = doAuswMetaDaten(erg, privConnVj, privConnAkt)
                    End If

                    If vglRstMandant = True Or vglRG = True Then
                        erg = doauswMandanten(erg, privConnVj, privConnAkt, mdvj, mdakt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If


                    'Haupt-Methode direkt nach den Mandanten aufrufen (Grund: die mandantenabhängigen Prognosetabellen müssen erst geladen werden
                    If vglPrognose = True Then
                        erg = doauswPrognose(erg, privConnVj, privConnAkt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If


                    If vglRG = True Then
                        erg = doAuswRechengrundlagen(privConnVj, privConnAkt, erg, mdvj, mdakt, aktgespeichert, vjgespeichert, svj, sakt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If

                    If vglNichtBerechnet = True Then
                        erg = doAuswFehler(erg, privConnVj, privConnAkt, stichtagVJ, stichtagAkt, mdvj, mdakt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If

                    ' Person movement data is loaded once for any of these six options.
                    If vglVerdichtet = True Or vglBewegungJePerson = True Or vglPersonenDaten = True Or vglTeilzeit = True Or vglWerteVerbrauch = True Or vglKonstantePraemie = True Then
                        erg = doAuswPersBewegung(privConnVj, privConnAkt, mdvj, mdakt, erg)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If

                    If vglAltersstruktur = True Then
                        erg = doAuswAltersstruktur(privConnVj, privConnAkt, mdvj, mdakt, erg, stichtagVJ, stichtagAkt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If


                    If vglBarwertVerlauf Then
                        erg = doAuswBWVerlauf(privConnVj, privConnAkt, mdvj, mdakt, erg, stichtagVJ, stichtagAkt)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If

                    If vglWertAnalyse = True Then
                        erg = analysiere(privConnVj, privConnAkt, mdvj, mdakt, erg, stichtagVJ, stichtagAkt, useBw)
                        If erg Is Nothing Then
                            Return Nothing
                        End If
                    End If

                    If vglBesonders Then
                        erg = auswBesonderheiten.doAuswBesonderheiten(erg, privConnVj, privConnAkt, stichtagVJ, stichtagAkt, mdvj, mdakt)
                    End If


                    If vglZukuentigeRentner Then
                        ' The number of years comes from a text box on frmBestand, not frmMain.
                        ' Non-numeric text throws and is caught below.
                        erg = doAuswZukuenftigeRentner(erg, privConnVj, privConnAkt, mdvj, mdakt, CInt(frmBestand.txtZukuenftigeRentner.Text))
                    End If

                    ' The final dates and flags are stored as strings after all steps, so they
                    ' reflect the swapped akt/vj assignment.
                    erg = auswSyspar.setSysparDS(erg, "Akt", CStr(stichtagAkt))
                    erg = auswSyspar.setSysparDS(erg, "Vj", CStr(stichtagVJ))
                    erg = auswSyspar.setSysparDS(erg, "useBWAkt", CStr(useBWAkt))
                    erg = auswSyspar.setSysparDS(erg, "useBWVj", CStr(useBWVJ))
                    Return erg
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler in Zeile 80 " & ex.Message, MsgBoxStyle.Information, header)
            Return Nothing
        Finally
            ' Finally runs on every exit, including the early Return Nothing paths. ACCESS
            ' connections are reset to Nothing, while other server types keep their closed
            ' connection object.
            If Not privConn1 Is Nothing Then
                If privConn1.isClosed = False Then
                    privConn1.CloseConn()
                End If
                If privConn1.server = HPRDB.serverTyp.ACCESS Then
                    privConn1 = Nothing
                End If
            End If


            If Not privConn2 Is Nothing Then
                If privConn2.isClosed = False Then
                    privConn2.CloseConn()
                End If
                If privConn2.server = HPRDB.serverTyp.ACCESS Then
                    privConn2 = Nothing
                End If
            End If
        End Try


    End Function


    ''' <summary>
    ''' Loads, for one person group, the mandant, Person and Perserg tables and, when openPersDyn is
    ''' set, the persDyn values. A non-empty client name restricts everything to that client's
    ''' single id, while an empty name loads all clients. isAKT selects whether sqlBestandAKT or
    ''' sqlBestandVJ filters the stock, and -1 disables that filter.
    ''' </summary>
    Friend Function openAuswDB(persGruppe As String, conn As clsConn, mandant1 As String, openPersDyn As Boolean, isAKT As Boolean) As clsMultiDS
        Dim s As String
        Dim md As clsMultiDS
        If mandant1 <> "" Then

            If isAKT Then
                ' The fragment starts with AND because it is appended to an existing WHERE clause.
                If sqlBestandAKT > -1 Then
                    s = " AND SQLBestand = " & sqlBestandAKT
                Else
                    s = ""
                End If
            Else
                If sqlBestandVJ > -1 Then
                    s = " AND SQLBestand = " & sqlBestandVJ
                Else
                    s = ""
                End If
            End If


            Dim mid As Long

            'Mandanten bearbeiten
            ' displayMember decides whether the client is matched by MandantName or by mitglied.
            Select Case displayMember
                Case "MandantName"
                    md = New clsMultiDS("select top 1 id,MandantName from mandant where mandantname='" & mandant1 & "'" & s, "mandant", conn)

                Case Else
                    md = New clsMultiDS("select top 1 id,MandantName from mandant where mitglied='" & mandant1 & "'" & s, "mandant", conn)
            End Select

            ' If no client matches, Rows(0) throws. There is no handler here, so the exception
            ' reaches the caller.
            mid = md.DataTable("mandant").Rows(0)("id")
            'Personen bearbeiten
            'mid ist zu allen Felder zuzufügen

            md.Add("select * from person where mid=" & mid & " AND Personengruppe='" & persGruppe & "'" & " ORDER BY mid,Name", "Person")

            md.Add("select * from perserg where persid in (select id from person where Personengruppe='" & persGruppe & "' and mid=" & mid & ")", "Perserg", False)
            If openPersDyn Then
                md.Add("select persid,ArWert,IrWert,HrWert from persDyn where persid in (select id from person where mid=" & mid & "  AND Personengruppe='" & persGruppe & "')", "PersDyn")
            End If
        Else


            ' Without a client name the mandant query has no WHERE clause, so the stock filter
            ' must start one.
            If isAKT Then
                If sqlBestandAKT > -1 Then
                    s = " WHERE SQLBestand = " & sqlBestandAKT
                Else
                    s = ""
                End If
            Else
                If sqlBestandVJ > -1 Then
                    s = " WHERE SQLBestand = " & sqlBestandVJ
                Else
                    s = ""
                End If
            End If


            md = New clsMultiDS("select id,MandantName from mandant" & s, "mandant", conn)


            ' Persons carry no SQLBestand column, so they are limited through a subquery on
            ' Mandant instead.
            If isAKT Then
                If sqlBestandAKT > -1 Then
                    s = " AND mid in(SELECT id FROM Mandant WHERE SQLBestand = " & sqlBestandAKT & ")"
                Else
                    s = ""
                End If
            Else
                If sqlBestandVJ > -1 Then
                    s = " AND mid in(SELECT id FROM Mandant WHERE SQLBestand = " & sqlBestandVJ & ")"
                Else
                    s = ""
                End If
            End If

            ' Joining mandant adds each person's mitglied column, because this branch mixes
            ' persons from several clients.
            md.Add("select person.*, mandant.mitglied from (person INNER JOIN mandant ON mandant.id=person.mid) where person.Personengruppe='" & persGruppe & "' " & s & " ORDER BY mid,Name", "Person")

            md.Add("select * from perserg where persid in (select id from person where Personengruppe='" & persGruppe & "' " & s & ")", "Perserg")
            If openPersDyn Then
                md.Add("select persid,ArWert,IrWert,HrWert from persDyn where persid in (select id from person where Personengruppe='" & persGruppe & "'" & s & " )", "persDyn")
            End If

        End If
        Return md

    End Function


    ''' <summary>
    ''' Checks run in order and stop at the first failure. A string starting with "SQL Server" is
    ''' treated as a connection description and skips the file-existence test. quiet suppresses the
    ''' message boxes but not the False result.
    ''' </summary>
    Friend Function plausi(db1 As String, db2 As String, quiet As Boolean) As Boolean
        If db1.Trim = "" Then
            If Not quiet Then
                MsgBox("Datenbank 1 nicht angegeben")
            End If
            Return False
        End If

        If db2.Trim = "" Then
            If Not quiet Then
                MsgBox("Datenbank 2 nicht angegeben")
            End If
            Return False
        End If


        If Not db1.StartsWith("SQL Server") Then
            If Not My.Computer.FileSystem.FileExists(db1) Then
                If Not quiet Then
                    MsgBox(db1 & " nicht vorhanden")
                End If
                Return False
            End If
        End If


        If Not db2.StartsWith("SQL Server") Then
            If Not My.Computer.FileSystem.FileExists(db2) Then
                If Not quiet Then
                    MsgBox(db2 & " nicht vorhanden")
                End If
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns the first id whose Bestand and StichtagText match exactly, or -1 when no row
    ''' matches. That -1 disables the stock filter in openAuswDB.
    ''' </summary>
    Private Function sucheSQLBestand(privConn As clsConn, Bestandname As String, datum As String) As Integer
        Dim k As DataTable

        Dim daten As New clsMultiDS("SELECT id from SQLBestand WHERE Bestand='" & Bestandname.Replace("'", "''") & "' AND [StichtagText]='" & datum.Replace("'", "''") & "'", "SQLBestand", privConn)
        k = daten.DataTable("SQLBestand")
        If k.Rows.Count > 0 Then
            Return k.Rows(0)("id")
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Each argument is either a file path or a colon-separated description. Example: "SQL
    ''' Server:DBX:SRV:usr" gives database DBX on server SRV for user usr, and two further parts add
    ''' a stock name and its reference-date text. Returns False when a connection cannot be made or
    ''' any step throws.
    ''' </summary>
    Friend Function openDB(db1 As String, db2 As String, quiet As Boolean) As Boolean
        Try

            Dim servername As String
            Dim db As String
            Dim user As String


            If db1.StartsWith("SQL Server") Then
                servername = db1.Split(":")(2).Trim
                user = db1.Split(":")(3).Trim
                db = db1.Split(":")(1).Trim
                ' An empty string is passed as the fourth argument. A Nothing result aborts
                ' without opening db2.
                privConn1 = getSQLConn(servername, user, db, "")
                If privConn1 Is Nothing Then
                    Return False
                End If

                ' The SQLBestand id is looked up only when exactly six parts are given, that is,
                ' when a stock name and its reference-date text follow the user. Otherwise -1
                ' turns the SQLBestand filter off.
                If db1.Split(":").Length = 6 Then
                    sqlBestand1 = sucheSQLBestand(privConn1, db1.Split(":")(4).Trim(), db1.Split(":")(5).Trim)
                Else
                    sqlBestand1 = -1
                End If

            Else
                ' Any string not starting with "SQL Server" is opened as a file database through
                ' clsLogin, and it never uses a stock filter.
                Dim login As New clsLogin("admin", hppw, "", db1, HPRDB.getProvider(db1), "", False, False)
                privConn1 = login.GetConn
                privConn1.Provider = getProvider(db1)
                privConn1.SetConn(login.GetConnStr)
                sqlBestand1 = -1
            End If


            If db2.StartsWith("SQL Server") Then
                servername = db2.Split(":")(2).Trim
                user = db2.Split(":")(3).Trim
                db = db2.Split(":")(1).Trim
                privConn2 = getSQLConn(servername, user, db, "")
                ' If db2 fails here, privConn1 is already open. It is closed by the Finally block
                ' of doAuswertungMandant, not by this function.
                If privConn2 Is Nothing Then
                    Return False
                End If

                If db2.Split(":").Length = 6 Then
                    sqlBestand2 = sucheSQLBestand(privConn2, db2.Split(":")(4).Trim(), db2.Split(":")(5).Trim)
                Else
                    sqlBestand2 = -1
                End If

            Else
                Dim login As New clsLogin("admin", hppw, "", db2, HPRDB.getProvider(db2), "", False, False)
                privConn2 = login.GetConn
                privConn2.Provider = getProvider(db2)
                privConn2.SetConn(login.GetConnStr)
                sqlBestand2 = -1
            End If

            Return True
        Catch ex As Exception
            If Not quiet Then
                MsgBox("Fehler in Zeile 55: " & ex.Message, MsgBoxStyle.Information, header)
            End If
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Fills table BWVerlauf with summed bwg and twg values per Stichtag. Previous-year sums first
    ''' create rows in bwvj/twvj. Current sums are then written into bwAkt/twAkt of the row with the
    ''' same Stichtag. Errors are shown, and the dataset is returned with whatever rows were added
    ''' so far.
    ''' </summary>
    Friend Function doAuswBWVerlaufMandantname(connVJ As clsConn, connAkt As clsConn, mandantVj As String, mandantAkt As String, ds As ds, vj As Date, akt As Date) As ds
        Dim rp As DataTable = ds.Tables("BWVerlauf")
        Dim rpV As DataView = rp.DefaultView


        Dim sql As String
        Dim i As Integer = 0

        Try
            Dim vergleichdatum As Date
            ' Only reference dates on or after the later of the two dates are kept, for both
            ' sides.
            If vj > akt Then
                vergleichdatum = vj
            Else
                vergleichdatum = akt
            End If


            'jetzt die VJ-Werte eintragen
            If mandantVj = "" Then
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW group by Stichtag"
            Else
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW WHERE Persid in(SELECT id FROM person where mid in(SELECT id FROM Mandant where mandantname='" & mandantVj & "')) group by Stichtag"
            End If

            Dim x As New clsMultiDS(sql, "persTW", connVJ)
            Dim y As DataTable = x.DataTable("persTW")

            For Each r As DataRow In y.Rows
                If r("Stichtag") < vergleichdatum Then
                    Continue For
                End If

                ' Which column must be present and non-zero depends on whether the previous side
                ' uses bwg (useBWVJ) or twg.
                If useBWVJ Then

                    If r("bwg") Is DBNull.Value Then
                        Continue For
                    End If

                    If r("bwg") = 0 Then
                        Continue For
                    End If

                Else
                    If r("twg") Is DBNull.Value Then
                        Continue For
                    End If
                    If r("twg") = 0 Then
                        Continue For
                    End If

                End If

                ' The cap counts only rows that passed the filters above. With
                ' vglBarwertVerlaufJahre = 5 and seven qualifying rows, the first five in result
                ' order are added.
                If i >= vglBarwertVerlaufJahre Then
                    Exit For
                End If
                i = i + 1

                Dim re As DataRow = rp.NewRow()
                re("bwvj") = r("bwg")
                re("twvj") = r("twg")

                re("Stichtag") = r("Stichtag")
                rp.Rows.Add(re)
            Next


            'jetzt die akt-Werte eintragen
            If mandantAkt = "" Then
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW group by Stichtag"
            Else
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW WHERE Persid in(SELECT id FROM person where mid in(SELECT id FROM Mandant where mandantname='" & mandantAkt & "')) group by Stichtag"
            End If

            x = New clsMultiDS(sql, "persTW", connAkt)
            y = x.DataTable("persTW")
            i = 0

            For Each r As DataRow In y.Rows
                If r("Stichtag") < vergleichdatum Then
                    Continue For
                End If

                If useBWAkt Then
                    If r("bwg") Is DBNull.Value Then
                        Continue For
                    End If

                    If r("bwg") = 0 Then
                        Continue For
                    End If

                Else
                    If r("twg") Is DBNull.Value Then
                        Continue For
                    End If
                    If r("twg") = 0 Then
                        Continue For
                    End If
                End If


                ' Current values are only attached to a row that the previous-year loop already
                ' created. A Stichtag with no matching row, or with more than one, is skipped, so
                ' current-only dates never appear in the table.
                rpV.RowFilter = "Stichtag='" & r("Stichtag") & "'"
                If rpV.Count = 1 Then
                    Dim re As DataRow = rpV(0).Row
                    re("bwAkt") = r("bwg")
                    re("twAkt") = r("twg")
                    re("Stichtag") = r("Stichtag")
                End If

            Next


        Catch ex As Exception
            MsgBox("Fehler in Zeile 61: " & ex.Message, MsgBoxStyle.Exclamation, header)
        End Try
        Return ds
    End Function
End Module

''' <summary>
''' Compares the mandant records of two databases, a previous-year one (connVJ) and a current one
''' (connAkt), and writes the results into the "Mandant" and "mandantBW" tables of the ds passed in.
''' doauswMandanten loads the mandants on both sides, optionally filtered by one mandant and by
''' SQLBestand. When the movement option is on, it also loads per-mid sums from perserg. It then
''' walks the previous-year rows and the current rows in turn: unmatched mandants get "entfallen" or
''' "hinzugekommen" rows, and matched ones go to doVGLMandantRG for parameter differences and to
''' addMandantRck for the sums. doVGLMandantRG sets the module fields that addMandantToDS reads.
''' Every failure shows a MsgBox and returns Nothing, and callers stop as soon as they get Nothing.
''' </summary>
Module auswMandant


    ''' <summary>
    ''' Module-level state shared by doVGLMandantRG and addMandantToDS: doVGLMandantRG assigns drVj,
    ''' drAkt and dtDS before its addMandantToDS calls and clears them in its Finally block, so
    ''' addMandantToDS only works inside that window.
    ''' </summary>
    Private drVj As DataRow
    Private drAkt As DataRow
    Private dtDS As DataTable
    Private drDS As DataRow = Nothing
    ''' <summary>
    ''' Returns the same ds with rows appended, or Nothing after any error has been shown, so a
    ''' caller must check for Nothing before using the result.
    ''' </summary>
    Friend Function doauswMandanten(ds As ds, ByVal connVJ As clsConn, ByVal connAkt As clsConn, ByVal mandantVj As String, ByVal mandantAkt As String) As ds
        ' Holds the combined key "Mitglied mandantname" of each previous-year mandant; the second
        ' loop uses it to skip current mandants already handled. Collection.Add throws on a
        ' duplicate key, which lands in the first loop's Catch and ends the whole run with
        ' Nothing.
        Dim mandantenColl As New Collection
        Dim rowVJ As DataRow
        Dim rowAkt As DataRow
        Dim newDRow As DataRow = Nothing
        Dim dtBWvj As DataTable = Nothing
        Dim dtBWAkt As DataTable = Nothing
        Dim dtMandantenAKT As DataTable
        Dim dtMandantenVj As DataTable
        ' Shadows the module-level dtDS; doVGLMandantRG sets the module copy separately from
        ' ds.Tables("Mandant").
        Dim dtDS As DataTable
        Dim mandantnameVj As String
        Dim mitgliedVj As String
        Dim mds As clsMultiDS
        Dim idVj As Int64
        Dim idAkt As Int64
        Dim mandantName As String
        ' Option 1 (useBewegung) controls loading the sums and writing the added/removed rows;
        ' option 2 (useVGLExRgs) controls the parameter comparison of matched mandants.
        Dim useBewegung As Boolean = Baustein.frmMain.clbOptionen.GetItemChecked(1)
        Dim useVGLExRgs As Boolean = Baustein.frmMain.clbOptionen.GetItemChecked(2)

        Try

            Dim selVJ As String
            Dim selAkt As String

            Try

                ' With a mandant given, each side is filtered to that mandant by mandantname or by
                ' Mitglied, depending on dbVergleich.displayMember; with an empty value, all
                ' mandants are loaded.
                If mandantVj <> "" Then


                    ' A value of -1 or lower means no SQLBestand filter; the AND form is used here
                    ' because the query already has a WHERE, while the unfiltered branch below
                    ' uses WHERE instead.
                    If dbVergleich.sqlBestandVJ > -1 Then
                        selVJ = " AND SQLBestand = " & dbVergleich.sqlBestandVJ
                    Else
                        selVJ = ""
                    End If
                    If dbVergleich.sqlBestandAKT > -1 Then
                        selAkt = " AND SQLBestand = " & dbVergleich.sqlBestandAKT
                    Else
                        selAkt = ""
                    End If



                    Select Case dbVergleich.displayMember
                        Case "MandantName"

                            ' Single quotes in the value are doubled so that the value stays
                            ' inside the SQL string literal.
                            mds = New clsMultiDS("select * from mandant where mandantname='" & Replace(mandantVj, "'", "''") & "'" & selVJ, "mandant", connVJ, False, Nothing, False)
                            dtMandantenVj = mds.DataTable("mandant")
                            mds = New clsMultiDS("select * from mandant where mandantname='" & Replace(mandantAkt, "'", "''") & "'" & selAkt, "mandant", connAkt, False, Nothing, False)
                            dtMandantenAKT = mds.DataTable("mandant")

                        Case Else

                            mds = New clsMultiDS("select * from mandant where mitglied='" & Replace(mandantVj, "'", "''") & "'" & selVJ, "mandant", connVJ, False, Nothing, False)
                            dtMandantenVj = mds.DataTable("mandant")
                            mds = New clsMultiDS("select * from mandant where mitglied='" & Replace(mandantAkt, "'", "''") & "'" & selAkt, "mandant", connAkt, False, Nothing, False)
                            dtMandantenAKT = mds.DataTable("mandant")

                    End Select


                Else


                    If dbVergleich.sqlBestandVJ > -1 Then
                        selVJ = " WHERE SQLBestand = " & dbVergleich.sqlBestandVJ
                    Else
                        selVJ = ""
                    End If
                    If dbVergleich.sqlBestandAKT > -1 Then
                        selAkt = " WHERE SQLBestand = " & dbVergleich.sqlBestandAKT
                    Else
                        selAkt = ""
                    End If

                    mds = New clsMultiDS("select * from mandant" & selVJ, "mandant", connVJ, False, Nothing, False)
                    dtMandantenVj = mds.DataTable("mandant")
                    mds = New clsMultiDS("select * from mandant" & selAkt, "mandant", connAkt, False, Nothing, False)
                    dtMandantenAKT = mds.DataTable("mandant")

                End If

            Catch ex As Exception
                MsgBox("Fehler in Zeile 44: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, header)
                Return Nothing
            End Try

            Try
                ' Without the movement option, dtBWvj and dtBWAkt stay Nothing; that is acceptable
                ' only because addMandantRck is called solely under the same option.
                If useBewegung = True Then


                    ' Restricts the persons to those whose mandant belongs to the chosen
                    ' SQLBestand, via a subquery on mandant.
                    If dbVergleich.sqlBestandVJ > -1 Then
                        selVJ = " WHERE Person.mid in(Select id from mandant where sqlbestand=" & dbVergleich.sqlBestandVJ & ") "
                    Else
                        selVJ = ""
                    End If
                    If dbVergleich.sqlBestandAKT > -1 Then
                        selAkt = " WHERE Person.mid in(Select id from mandant where sqlbestand=" & dbVergleich.sqlBestandAKT & ") "
                    Else
                        selAkt = ""
                    End If

                    ' The useBWVJ/useBWAkt flags select either Barwert sums (ErgBarwertVorsorge,
                    ' ErgBarwertATZ) or Teilwert sums (ErgTeilwertVorsorge, ErgTeilwertJub).
                    ' addMandantRck reads the same flags to pick the column names, so both places
                    ' must agree. Grouping by mid gives one row per mandant.
                    If dbVergleich.useBWVJ = True Then

                        mds = New clsMultiDS("Select mid, sum((ErgBarwertVorsorge)) as ErgBarwertVorsorge, sum(ErgBarwertATZ) as ErgBarwertATZ from perserg inner join person on person.id=perserg.persid " & selVJ & " group by mid", "perserg", connVJ, False, Nothing, False)
                        dtBWvj = mds.DataTable("perserg")
                    Else

                        mds = New clsMultiDS("Select person.mid, sum(perserg.ErgTeilwertVorsorge)  as ErgTeilwertVorsorge, sum(ErgTeilwertJub) as ErgTeilwertJub from perserg inner join person on person.id=perserg.persid " & selVJ & " group by mid", "perserg", connVJ, False, Nothing, False)
                        dtBWvj = mds.DataTable("perserg")
                    End If


                    If dbVergleich.useBWAkt = True Then

                        mds = New clsMultiDS("Select mid, sum((ErgBarwertVorsorge)) as ErgBarwertVorsorge, sum(ErgBarwertATZ) as ErgBarwertATZ from perserg inner join person on person.id=perserg.persid " & selAkt & " group by mid", "perserg", connAkt, False, Nothing, True)
                        dtBWAkt = mds.DataTable("perserg")
                    Else

                        mds = New clsMultiDS("Select mid, sum(ErgTeilwertVorsorge) as ErgTeilwertVorsorge, sum(ErgTeilwertJub) as ErgTeilwertJub  from perserg inner join person on person.id=perserg.persid " & selAkt & " group by mid", "perserg", connAkt, False, Nothing, True)
                        dtBWAkt = mds.DataTable("perserg")

                    End If


                End If
            Catch ex As Exception

                MsgBox("Fehler in Zeile 63: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, header)
                Return Nothing
            End Try


            dtDS = ds.Tables("Mandant")

            Baustein.frmMain.pgInfo.Value = 0
            ' Each loop advances the bar once per row, so the maximum is the sum of both row
            ' counts.
            Baustein.frmMain.pgInfo.Maximum = dtMandantenVj.Rows.Count + dtMandantenAKT.Rows.Count


            Try

                For Each rowVJ In dtMandantenVj.Rows

                    ' For example, Mitglied "4711" and mandantname "Muster" give the key "4711
                    ' Muster"; an empty Mitglied gives just "Muster" after Trim.
                    mandantName = (rowVJ.Item("Mitglied") & " " & rowVJ.Item("mandantname")).ToString.Trim
                    mandantnameVj = (rowVJ.Item("mandantname") & " ").ToString.Replace("'", "''")
                    mitgliedVj = rowVJ.Item("Mitglied") & " "
                    mandantenColl.Add(mandantName, mandantName)
                    Baustein.frmMain.lblnfo.Text = "Prüfe Mandant " & mandantName
                    Baustein.frmMain.pgInfo.Value += 1
                    ' Lets the form repaint the label and progress bar during the loop.
                    Application.DoEvents()

                    ' A previous-year mandant matches a current one on both mandantname and
                    ' Mitglied; if several match, only the first is used.
                    Dim foundRows() As DataRow = dtMandantenAKT.Select("mandantname='" & mandantnameVj & "' AND Mitglied='" & mitgliedVj & "'")

                    ' No match means the mandant exists only in the previous year. Under the
                    ' movement option it gets an "entfallen" row and a sums row; -1 stands for the
                    ' missing current id, and addMandantRck writes 0 for any side whose Select
                    ' does not return exactly one row.
                    If foundRows.Length = 0 Then

                        If useBewegung = True Then

                            newDRow = dtDS.NewRow
                            dtDS.Rows.Add(newDRow)
                            newDRow.Item("Mandantname") = rowVJ.Item("MandantName")
                            newDRow.Item("Akt") = "entfallen"
                            newDRow.Item("Vj") = ""
                            newDRow.Item("parameter") = ""
                            ds = addMandantRck(ds, dtBWvj, dtBWAkt, mandantName, rowVJ.Item("id"), -1)

                        End If
                    Else


                        idVj = CType(rowVJ.Item("id"), Int64)
                        idAkt = foundRows(0).Item("id")
                        If useVGLExRgs = True Then
                            ds = doVGLMandantRG(ds, idVj, idAkt, rowVJ, foundRows(0))
                            ' Nothing means doVGLMandantRG has already shown its error, so the run
                            ' stops here.
                            If ds Is Nothing Then Return Nothing
                        End If

                        If useBewegung = True Then

                            ds = addMandantRck(ds, dtBWvj, dtBWAkt, mandantName, rowVJ.Item("id"), foundRows(0).Item("id"))

                        End If


                    End If

                    If ds Is Nothing Then Return Nothing

                Next
            Catch ex As Exception

                MsgBox("Fehler in Zeile 108: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, header)
                Return Nothing
            End Try

            Try

                ' Current mandants are matched by the combined key string against mandantenColl,
                ' not by the two-column Select of the first loop; those not found become
                ' "hinzugekommen" rows with -1 as the previous-year id.
                For Each rowAkt In dtMandantenAKT.Rows

                    mandantName = (rowAkt.Item("Mitglied") & " " & rowAkt.Item("mandantname")).ToString.Trim
                    Baustein.frmMain.pgInfo.Value += 1

                    If mandantenColl.Contains(mandantName) = False Then

                        Baustein.frmMain.lblnfo.Text = "Prüfe Mandant " & mandantName
                        Application.DoEvents()

                        If useBewegung = True Then
                            newDRow = dtDS.NewRow
                            dtDS.Rows.Add(newDRow)
                            newDRow.Item("Mandantname") = mandantName
                            newDRow.Item("Akt") = "hinzugekommen"
                            newDRow.Item("Vj") = ""
                            newDRow.Item("parameter") = ""
                            ds = addMandantRck(ds, dtBWvj, dtBWAkt, mandantName, -1, rowAkt.Item("id"))
                            If ds Is Nothing Then Return Nothing

                        End If

                    End If

                Next
            Catch ex As Exception

                MsgBox("Fehler in Zeile 135: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, header)
                Return Nothing

            End Try


            Return ds
        Catch ex As Exception

            MsgBox("Fehler in Zeile 36: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, header)

            Return Nothing
        Finally
            dtMandantenVj = Nothing
            dtMandantenAKT = Nothing
            rowAkt = Nothing
            rowVJ = Nothing
            newDRow = Nothing
            dtDS = Nothing

        End Try
    End Function


    ''' <summary>
    ''' Used only when the sum already in col is 0. In that case ErgBarwertATZ (bw) or
    ''' ErgTeilwertJub is stored instead. A null sum (no person with a main value) counts as 0.
    ''' </summary>
    Private Sub getATZOrJub(ByRef drBewegung As DataRow, ByVal drErg As DataRow, ByVal vj As Boolean, ByVal bw As Boolean)

        Dim col As String = ""

        If vj = True Then

            col = "vj"

        Else

            col = "akt"

        End If

        ' A null sum is first set to 0 so that the conversion to Long succeeds and the fallback
        ' applies.
        If IsDBNull(drBewegung.Item(col)) Then drBewegung.Item(col) = 0
        Dim lvert As Long = drBewegung.Item(col)
        If lvert = 0 Then


            If bw = True Then
                Try

                    ' The "0" prefix turns a DBNull or empty value into "0", which converts to 0.
                    ' For example, 1234 becomes "01234" and converts back to 1234. A zero result
                    ' leaves the column unchanged, and a failed conversion is swallowed here
                    ' without any output.
                    Dim leVert As Int64 = CType("0" & CStr(CType(("0" & drErg.Item("ErgBarwertATZ")), Int64)), Int64)
                    If leVert <> 0 Then
                        drBewegung.Item(col) = leVert
                    End If
                Catch ex As Exception

                End Try
            Else
                Try

                    Dim leVert As Int64 = CType("0" & CStr(CType(("0" & drErg.Item("ErgTeilwertJub")), Int64)), Int64)
                    If leVert <> 0 Then
                        drBewegung.Item(col) = leVert
                    End If
                Catch ex As Exception
                    ' Unlike the Barwert branch, this branch writes a conversion failure to the
                    ' console; the column still stays unchanged.
                    Console.WriteLine(ex.Message)

                End Try

            End If


        End If

    End Sub

    ''' <summary>
    ''' Appends one mandantBW row with the mandant name and its vj and akt sums. dtSumBWvj and
    ''' dtSumBWAkt must both be loaded. The row is added to the table before it is filled.
    ''' </summary>
    Friend Function addMandantRck(ds As ds, dtSumBWvj As DataTable, dtSumBWAkt As DataTable, ByVal mandantName As String, ByVal idVJ As Integer, ByVal idAkt As Integer) As ds

        Dim dtBWMandant As DataTable = ds.Tables("mandantBW")
        Dim rowBW As DataRow
        Dim rowsBW() As DataRow

        Try

            rowBW = dtBWMandant.NewRow
            dtBWMandant.Rows.Add(rowBW)
            rowBW.Item("mandantname") = mandantName
            ' For example, idVJ 12 gives the filter "mid=12"; -1 for a missing side is expected to
            ' match no rows.
            rowsBW = dtSumBWvj.Select("mid=" & idVJ)
            ' Exactly one row is expected per mid because the sums are grouped by mid; zero or
            ' more rows yield 0.
            If rowsBW.Length = 1 Then
                If dbVergleich.useBWVJ = True Then
                    rowBW.Item("vj") = rowsBW(0).Item("ErgBarwertVorsorge")
                Else
                    rowBW.Item("vj") = rowsBW(0).Item("ErgTeilwertVorsorge")
                End If

                ' Runs after the main sum is written, so the ATZ or Jub sum replaces it only when
                ' that sum is null or 0.
                getATZOrJub(rowBW, rowsBW(0), True, dbVergleich.useBWVJ)


            Else

                rowBW.Item("vj") = 0

            End If
            rowsBW = dtSumBWAkt.Select("mid=" & idAkt)
            If rowsBW.Length = 1 Then
                If dbVergleich.useBWAkt = True Then
                    rowBW.Item("akt") = rowsBW(0).Item("ErgBarwertVorsorge")
                Else

                    rowBW.Item("akt") = rowsBW(0).Item("ErgTeilwertVorsorge")
                End If
                getATZOrJub(rowBW, rowsBW(0), False, dbVergleich.useBWAkt)

            Else
                rowBW.Item("akt") = 0
            End If


            Return ds
        Catch ex As Exception

            MsgBox("Fehler in Zeile 155: " & ex.Message, MsgBoxStyle.Exclamation, header)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets the shared module fields and calls addMandantToDS once for each of nine mandant
    ''' columns, each with its display text. The Finally block clears the fields so no stale rows
    ''' remain between calls.
    ''' </summary>
    Friend Function doVGLMandantRG(ByVal ds As ds, ByVal midVj As Int64, ByVal midAkt As Int64, ByVal drMandantVj As DataRow, ByVal drMandantAKt As DataRow) As ds

        Try

            dtDS = ds.Tables("Mandant")
            drVj = drMandantVj
            drAkt = drMandantAKt
            addMandantToDS(ds, "Bundesland", "Bundesland")
            addMandantToDS(ds, "RenteAb", "Rente ab")
            addMandantToDS(ds, "WaisenEndAlter", "Waisenendalter")
            addMandantToDS(ds, "ZinsGrundLage", "Zinsgrundlage")
            addMandantToDS(ds, "RechnungsZins", "Zins")
            addMandantToDS(ds, "AnrSVProzent", "Anr.SV %")
            addMandantToDS(ds, "AnzZahlungen", "Anz.Zahlungen")
            addMandantToDS(ds, "HrWert", "HBL %")
            addMandantToDS(ds, "bewertungsverfahren", "Bewertungsverfahren")
            Return ds
        Catch ex As Exception
            MsgBox("Fehler in Zeile 185: " & ex.Message, MsgBoxStyle.Information, header)
            Return Nothing
        Finally
            drVj = Nothing
            drAkt = Nothing
            drDS = Nothing
            dtDS = Nothing
        End Try


    End Function


    ''' <summary>
    ''' Compares one column as strings; DBNull becomes "" through &amp; "", and a column missing
    ''' from one side's table also counts as "". For example, RechnungsZins "3.5" in the previous
    ''' year and "2.8" now adds a row with parameter "Zins", Vj "3.5" and Akt "2.8". The mandant
    ''' name is taken from the current row.
    ''' </summary>
    Private Function addMandantToDS(ByVal ds As ds, ByVal param As String, ByVal paramText As String) As ds
        Dim paramVJ As String
        Dim paramAkt As String
        If drVj.Table.Columns.Contains(param) Then

            paramVJ = drVj.Item(param) & ""
        Else
            paramVJ = ""
        End If
        If drAkt.Table.Columns.Contains(param) Then

            paramAkt = drAkt.Item(param) & ""
        Else
            paramAkt = ""
        End If

        If paramVJ <> paramAkt Then

            drDS = dtDS.NewRow
            dtDS.Rows.Add(drDS)
            drDS.Item("Mandantname") = drAkt.Item("MandantName")
            drDS.Item("Akt") = paramAkt
            drDS.Item("Vj") = paramVJ
            drDS.Item("parameter") = paramText
        End If

        Return ds
    End Function

End Module

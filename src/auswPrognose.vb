''' <summary>
''' Compares the prognose tables of the databases behind connVj and connAkt and appends a row to the
''' "prognose" table of the passed ds for each difference. doauswPrognose loads both tables,
''' optionally filtered by SQLBestand, and walks the Vj rows one date at a time. A date found on
''' both sides goes, with the ids of its two rows, to doVGLPrognose, which compares their values and
''' abStichtag flags. A date found on one side only is written with 0 for the other side.
''' getFeldName decides per row whether the date sits in "gueltig" or "stichtag", and any error
''' shows a message box and yields Nothing, which the caller passes on.
''' </summary>
Module auswPrognose
    ''' <summary>
    ''' Module-level working fields, used by doVGLPrognose and cleared in its Finally block;
    ''' doauswPrognose declares locals of the same names that hide them.
    ''' </summary>
    Private dtVJ As DataTable
    Private dtAkt As DataTable
    Private drVj As DataRow
    Private drAkt As DataRow
    Private dtDS As DataTable
    Friend vglPrognose As Boolean

    Private drDS As DataRow = Nothing

    ''' <summary>
    ''' Returns the same ds with rows added to its "prognose" table, or Nothing if any step fails,
    ''' including a failure reported by doVGLPrognose, so callers must test for Nothing. Rows are
    ''' added in two passes: dates from the Vj table first, then dates that occur only in the Akt
    ''' table.
    ''' </summary>
    Friend Function doauswPrognose(ByVal ds As ds, ByVal connVj As clsConn,
                                   ByVal connAkt As clsConn) As ds
        Dim dtVJ As DataTable
        Dim dtAkt As DataTable
        Dim drVJ As DataRow
        Dim drAkt As DataRow
        Dim drDS As DataRow = Nothing
        Dim colStichtage As New Collection
        Dim stichtag As String
        Dim fName As String
        Dim dtDS As DataTable
        Dim whereVJ As String
        Dim whereAkt As String

        Try
            ' A sqlBestand of -1 or below means no filter, so every row of that database's
            ' prognose table is loaded.
            If dbVergleich.sqlBestandVJ > -1 Then
                whereVJ = " WHERE SQLBestand = " & dbVergleich.sqlBestandVJ
            Else
                whereVJ = ""
            End If
            If dbVergleich.sqlBestandAKT > -1 Then
                whereAkt = " WHERE SQLBestand = " & dbVergleich.sqlBestandAKT
            Else
                whereAkt = ""
            End If

            dtDS = ds.Tables("prognose")
            dtVJ = New clsMultiDS("Select * from prognose " & whereVJ, "prognose", connVj, False, Nothing, False).DataTable("prognose")
            dtAkt = New clsMultiDS("Select * from prognose " & whereAkt, "prognose", connAkt, False, Nothing, False).DataTable("prognose")

            Dim gueltigName As String
            Dim stichtagName As String
            Dim gueltigNameVj As String
            Dim stichtagNameVj As String
            Dim drAktArr() As DataRow
            Dim idVj As Long
            Dim idAkt As Long
            Dim feldName As String

            ' An empty name marks a column the Akt table lacks, so it is left out of the Select
            ' filter built in the loop below.
            If dtAkt.Columns.Contains("gueltig") = True Then
                gueltigName = "gueltig"
            Else
                gueltigName = ""
            End If
            If dtAkt.Columns.Contains("stichtag") = True Then
                stichtagName = "stichtag"
            Else
                stichtagName = ""
            End If

            If dtVJ.Columns.Contains("gueltig") = True Then
                gueltigNameVj = "gueltig"
            Else
                gueltigNameVj = ""
            End If
            If dtVJ.Columns.Contains("stichtag") = True Then
                stichtagNameVj = "stichtag"
            Else
                stichtagNameVj = ""
            End If

            For Each drVJ In dtVJ.Rows
                ' The date column is chosen per row, so one table can mix rows dated in "gueltig"
                ' and rows dated in "stichtag".
                feldName = getFeldName(dtVJ, drVJ)
                stichtag = drVJ(feldName)
                ' The date is also the key; the second loop uses these keys to skip dates already
                ' handled. As in the current year, only the first row of a date is compared.
                If colStichtage.Contains(stichtag) Then Continue For
                colStichtage.Add(stichtag, stichtag)
                Baustein.frmMain.lblnfo.Text = "Prüfe Prognose zum " & stichtag
                Application.DoEvents()
                ' With both columns present and a date X, the filter reads "gueltig='X' OR
                ' stichtag='X'", so a matching Akt row may carry the date in either column. With
                ' neither column the filter stays empty and Select returns every Akt row.
                Dim where As String = ""
                If gueltigName <> "" Then
                    where = gueltigName & "='" & stichtag & "'"
                End If
                If stichtagName <> "" Then
                    If where <> "" Then
                        where = where & " OR "
                    End If
                    where = where & stichtagName & "='" & stichtag & "'"
                End If
                drAktArr = dtAkt.Select(where)
                ' No Akt row for this date: each flag set on the Vj row gives its own row with Akt
                ' 0. A row flagged for both aktive and la gives two rows; a row with neither flag
                ' gives none.
                If drAktArr.Length = 0 Then
                    If drVJ("aktive") & "" = "1" Then
                        drDS = dtDS.NewRow
                        dtDS.Rows.Add(drDS)
                        drDS("stichtag") = drVJ(feldName)
                        drDS("Akt") = 0
                        drDS("Vj") = drVJ("wert")
                        drDS("personengruppe") = "Aktive"
                    End If
                    If drVJ("la") & "" = "1" Then
                        drDS = dtDS.NewRow
                        dtDS.Rows.Add(drDS)
                        drDS("stichtag") = drVJ(feldName)
                        drDS("Akt") = 0
                        drDS("Vj") = drVJ("wert")
                        drDS("personengruppe") = "Versorgungsempfänger"
                    End If
                Else
                    ' Only the first matching Akt row is compared. doVGLPrognose reloads both rows
                    ' by id from their own databases instead of using the rows already in memory.
                    idVj = drVJ("id")
                    idAkt = drAktArr(0)("id")
                    ds = doVGLPrognose(ds, idVj, idAkt, connVj, connAkt, feldName)
                    ' Nothing means doVGLPrognose has already shown its error, so the whole
                    ' comparison stops here and passes Nothing on.
                    If ds Is Nothing Then
                        Return ds
                    End If
                End If
            Next

            ' Dates whose string matches a key collected from the Vj rows are skipped. Every other
            ' Akt row is written with Vj 0, once for each flag it has set, and repeated dates here
            ' are not grouped.
            For Each drAkt In dtAkt.Rows
                fName = getFeldName(dtAkt, drAkt)
                stichtag = drAkt(fName)
                If colStichtage.Contains(stichtag) = False Then
                    Baustein.frmMain.lblnfo.Text = "Prüfe Prognose zum " & stichtag
                    Application.DoEvents()
                    If drAkt("aktive") & "" = "1" Then
                        drDS = dtDS.NewRow
                        dtDS.Rows.Add(drDS)
                        drDS("stichtag") = stichtag
                        drDS("Akt") = drAkt("Wert")
                        drDS("Vj") = 0
                        drDS("personengruppe") = "Aktive"
                    End If
                    If drAkt("la") & "" = "1" Then
                        drDS = dtDS.NewRow
                        dtDS.Rows.Add(drDS)
                        drDS("stichtag") = stichtag
                        drDS("Akt") = drAkt("Wert")
                        drDS("Vj") = 0
                        drDS("personengruppe") = "Versorgungsempfänger"
                    End If
                End If
            Next
            Return ds
        Catch ex As Exception
            MsgBox("Fehler in Zeile 67: " & ex.Message, MsgBoxStyle.Information, Baustein.header)
            Return Nothing
        Finally
            ' Runs on every exit, including the early Return inside the first loop.
            dtAkt = Nothing
            dtVJ = Nothing
            drVJ = Nothing
            drAkt = Nothing
            drDS = Nothing
            dtDS = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Compares one Vj row and one Akt row, both fetched by id, and adds up to three rows: Aktive
    ''' when their values differ, Versorgungsempfänger when theirs differ, and "Beide" when
    ''' abStichtag differs. feldVj names the date column of the Vj row and supplies the stichtag of
    ''' every added row. If either query returns no row, Rows(0) raises, and the Catch shows a
    ''' message and returns Nothing.
    ''' </summary>
    Friend Function doVGLPrognose(ByVal ds As ds, ByVal idVj As Long, ByVal idAkt As Long,
                                  ByVal connVj As clsConn, ByVal connAkt As clsConn,
                                  ByVal feldVj As String) As ds
        Dim wertVj As Double
        Dim wertAkt As Double
        Dim wertVjLa As Double
        Dim wertAktLa As Double


        Try
            dtDS = ds.Tables("prognose")
            dtVJ = New clsMultiDS("Select * from prognose where id=" & idVj, "prognose", connVj, False, Nothing, False).DataTable("prognose")
            dtAkt = New clsMultiDS("Select * from prognose where id=" & idAkt, "prognose", connAkt, False, Nothing, False).DataTable("prognose")


            drVj = dtVJ.Rows(0)
            drAkt = dtAkt.Rows(0)

            ' A group's value counts only when its flag is set, and a null or 0 flag gives 0. Both
            ' groups read the same "wert" column. Example: Vj aktive=1 and wert=100 against Akt
            ' aktive=0 and wert=100 gives wertVj 100 and wertAkt 0, so an Aktive row with Vj 100
            ' and Akt 0 is added.
            If drVj("Aktive") Is DBNull.Value OrElse drVj("Aktive") = 0 Then
                wertVj = 0
            Else
                wertVj = drVj("wert")
            End If

            If drAkt("Aktive") Is DBNull.Value OrElse drAkt("Aktive") = 0 Then
                wertAkt = 0
            Else
                wertAkt = drAkt("wert")
            End If

            If drVj("la") Is DBNull.Value OrElse drVj("la") = 0 Then
                wertVjLa = 0
            Else
                wertVjLa = drVj("wert")
            End If

            If drAkt("la") Is DBNull.Value OrElse drAkt("la") = 0 Then
                wertAktLa = 0
            Else
                wertAktLa = drAkt("wert")
            End If

            ' Coded 0 when the column is missing or null, 1 when true and 2 when false, so the
            ' test below can tell an unset flag from a false one.
            Dim abStichtagAkt As Integer = 0
            If dtAkt.Columns.Contains("abStichtag") = True AndAlso drAkt("abStichtag") Is DBNull.Value = False Then
                If drAkt("abStichtag") Then
                    abStichtagAkt = 1
                Else
                    abStichtagAkt = 2
                End If
            End If
            Dim abStichtagVJ As Integer = 0
            If dtVJ.Columns.Contains("abStichtag") = True AndAlso drVj("abStichtag") Is DBNull.Value = False Then
                If drVj("abStichtag") Then
                    abStichtagVJ = 1
                Else
                    abStichtagVJ = 2
                End If
            End If


            '##################################################################

            If wertAkt <> wertVj Then
                drDS = dtDS.NewRow
                dtDS.Rows.Add(drDS)
                drDS("stichtag") = drVj(feldVj)
                drDS("Akt") = wertAkt
                drDS("Vj") = wertVj
                drDS("personengruppe") = "Aktive"
            End If


            If wertAktLa <> wertVjLa Then
                drDS = dtDS.NewRow
                dtDS.Rows.Add(drDS)
                drDS("stichtag") = drVj(feldVj)
                drDS("Akt") = wertAktLa
                drDS("Vj") = wertVjLa
                drDS("personengruppe") = "Versorgungsempfänger"
            End If

            ' And binds tighter than Or, so this reads as two pairs: only a 1 against a 2 adds a
            ' row, and a 0 on either side never does. The "Beide" row leaves Akt and Vj unset and
            ' fills only the two abstichtag text columns.
            If abStichtagAkt = 1 And abStichtagVJ = 2 _
                Or abStichtagAkt = 2 And abStichtagVJ = 1 Then
                drDS = dtDS.NewRow
                dtDS.Rows.Add(drDS)
                drDS("stichtag") = drVj(feldVj)
                If abStichtagAkt = 1 Then
                    drDS("abstichtagAkt") = "ab Stichtag"
                Else
                    drDS("abstichtagAkt") = "ab Folgejahr"
                End If

                If abStichtagVJ = 1 Then
                    drDS("abstichtagVj") = "ab Stichtag"
                Else
                    drDS("abstichtagVj") = "ab Folgejahr"
                End If
                drDS("personengruppe") = "Beide"
            End If
            Return ds
        Catch ex As Exception
            MsgBox("Fehler in Zeile 109: " & ex.Message, MsgBoxStyle.Information, Baustein.header)
            Return Nothing
        Finally
            dtVJ = Nothing
            dtAkt = Nothing
            drVj = Nothing
            drAkt = Nothing
            drDS = Nothing
            dtDS = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Prefers "gueltig" when the table has it and the row's value is non-empty. It falls back to
    ''' "stichtag" only when that column exists and is filled, and otherwise stays on "gueltig". A
    ''' table without "gueltig" always gets "stichtag". Because null &amp; "" gives "", a DBNull
    ''' counts as empty. Example: gueltig null and stichtag filled gives "stichtag".
    ''' </summary>
    Private Function getFeldName(ByVal dt As DataTable, ByVal dr As DataRow) As String
        If dt.Columns.Contains("gueltig") Then
            If (dr("gueltig") & "" <> "") Then
                Return "gueltig"
            Else
                If dt.Columns.Contains("stichtag") Then
                    If (dr("stichtag") & "" <> "") Then
                        Return "stichtag"
                    Else
                        Return "gueltig"
                    End If
                Else
                    Return "gueltig"
                End If
            End If
        Else
            Return "stichtag"
        End If
    End Function

End Module

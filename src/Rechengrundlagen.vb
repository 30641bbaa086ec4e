''' <summary>
''' Keeps the calculation bases for the current SQLBestand in memory. dtRG holds one row per
''' Bewertungsverfahren, and dtRGa holds general values in its first row. rgInit loads both tables
''' through one clsMultiDS and has to run before any getter or setter, because both tables start as
''' Nothing. setBewertungsverfahren puts the chosen procedure row and the general row into drRG and
''' drRGa, which getRGa, getSettetRG and setSettedRG then read and write, while getRG looks the row
''' up on each call. Missing rows are created on demand, and saveRGToDB or closeRG writes all
''' changes back.
''' </summary>
Module rechengrundlagen
    Friend dtRG As DataTable
    Friend dtRGa As DataTable
    ''' <summary>
    ''' drRG and drRGa are the rows chosen by setBewertungsverfahren; retDrRg holds the last row
    ''' returned by getDrRg.
    ''' </summary>
    Dim drRG, drRGa, retDrRg As DataRow

    Private privbewertungsverfahren As String = ""
    Dim mdsVorlagen As clsMultiDS

    Private privRowFilter As String = ""

    ''' <summary>
    ''' Filters the shared DefaultView of dtRG by name, so that filter stays set on the view after
    ''' the call. For example, "IFRS" gives the filter Bewertungsverfahren='IFRS', and the first
    ''' matching row is returned.
    ''' </summary>
    Friend Function getDrRg(Bewertungsverfahren As String) As DataRow
        Dim rowFilter As String = "Bewertungsverfahren='" & Bewertungsverfahren & "'"
        Dim dv As DataView
        If rowFilter = privRowFilter Then
            Return retDrRg
        End If

        dv = dtRG.DefaultView
        dv.RowFilter = rowFilter
        If dv.Count = 0 Then
            ' When no row matches, a new row is added to dtRG, so looking up an unknown name grows
            ' the table, and saveRGToDB later writes that row to the database.
            retDrRg = dtRG.Rows.Add()
            retDrRg("Bewertungsverfahren") = Bewertungsverfahren
            If retDrRg.Table.Columns.Contains("SQLBestand") Then retDrRg("SQLBestand") = sqlServer.SQLBestand
        Else
            retDrRg = dv.Item(0).Row
        End If
        Return retDrRg
    End Function

    ''' <summary>
    ''' Returns def when the field of the general row is DBNull or empty, and also on any exception,
    ''' such as an unknown column name.
    ''' </summary>
    Friend Function getDrRGa(field As String, def As String) As String
        Try
            Dim dr = getDrRGa()

            If dr(field) Is DBNull.Value Then
                Return def
            End If
            Dim erg As String = dr(field)
            If erg = "" Then
                Return def
            Else
                Return erg
            End If

        Catch ex As Exception
            Return def
        End Try



    End Function

    ''' <summary>
    ''' Both branches return the first row of dtRGa or add one if the table is empty. Only when
    ''' SQLBestand is above -1 does a new row get that SQLBestand stamped, and only if the column
    ''' exists.
    ''' </summary>
    Friend Function getDrRGa() As DataRow
        Dim dr As DataRow

        If sqlServer.SQLBestand > -1 Then
            If dtRGa.Rows.Count = 0 Then
                dr = dtRGa.Rows.Add()
                If dr.Table.Columns.Contains("SQLBestand") Then dr("SQLBestand") = sqlServer.SQLBestand
            Else
                dr = dtRGa.Rows(0)
            End If
        Else
            If dtRGa.Rows.Count = 0 Then
                dr = dtRGa.Rows.Add()
            Else
                dr = dtRGa.Rows(0)
            End If
        End If
        Return dr
    End Function

    ''' <summary>
    ''' An error is shown in a message, and dtRG and dtRGa keep their previous values, which is
    ''' Nothing on the first call.
    ''' </summary>
    Friend Sub rgInit()
        Dim sqlRG, sqlRGa As String
        privRowFilter = ""

        ' With SQLBestand above -1, only that SQLBestand's rows are loaded, so dtRGa's first row
        ' belongs to it.
        If sqlServer.SQLBestand > -1 Then
            sqlRG = "select * from Rechengrundlagen WHERE SQLBestand=" & sqlServer.SQLBestand
            sqlRGa = "select * from RechengrundlagenAllgemein WHERE SQLBestand=" & sqlServer.SQLBestand
        Else
            sqlRG = "select * from Rechengrundlagen"
            sqlRGa = "select * from RechengrundlagenAllgemein"
        End If

        Try
            mdsVorlagen = New clsMultiDS(sqlRG, "Rechengrundlagen", norrerio5Conn)
            mdsVorlagen.Add(sqlRGa, "RechengrundlagenAllgemein")

            dtRG = mdsVorlagen.DataTable("Rechengrundlagen")
            dtRGa = mdsVorlagen.DataTable("RechengrundlagenAllgemein")
        Catch ex As Exception
            MsgBox("Die Rechengrundlagen können nicht geladen werden: " & ex.Message, MsgBoxStyle.Exclamation, header)
        End Try
    End Sub

    ''' <summary>
    ''' The value is written to each table that has a column named code, which means both tables
    ''' when both have it. Any error is swallowed, so a failed write leaves no trace.
    ''' </summary>
    Friend Sub setSysParAusSupport(code As String, wert As String, bewertungsverfahren As String)
        Dim drRGs As DataRow
        Try
            If dtRG.Columns.Contains(code) Then
                drRGs = getDrRg(bewertungsverfahren)
                drRGs(code) = wert
            End If
            If dtRGa.Columns.Contains(code) Then
                drRGs = getDrRGa()
                drRGs(code) = wert
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Must run before getRGa, getSettetRG or setSettedRG, because those use drRG and drRGa
    ''' directly instead of looking rows up.
    ''' </summary>
    Friend Sub setBewertungsverfahren(mid As Long, cache As cache)
        Dim bewertungsverfahren As String
        bewertungsverfahren = cache.getAktVorlageMandant(mid)

        privbewertungsverfahren = bewertungsverfahren
        drRG = getDrRg(bewertungsverfahren)
        drRGa = getDrRGa()
    End Sub

    Friend Function getBewertungsverfahren() As String
        Return privbewertungsverfahren
    End Function

    ''' <summary>
    ''' Clears only the name; drRG and drRGa keep pointing at the previous rows.
    ''' </summary>
    Friend Sub resetBewertungsverfahren()
        privbewertungsverfahren = ""
    End Sub

    Friend Sub setBewertungsverfahren(bewertungsverfahren As String)
        Select Case privbewertungsverfahren
            Case "BilMoG", "PUC", "IFRS"
                privbewertungsverfahren = RGVorlage2Show(privbewertungsverfahren)
            Case Else
                privbewertungsverfahren = bewertungsverfahren
        End Select
        ' From here on, the stored name equals the argument in every case, and the rows below are
        ' looked up by it.
        privbewertungsverfahren = bewertungsverfahren
        drRG = getDrRg(bewertungsverfahren)
        drRGa = getDrRGa()

    End Sub

    ''' <summary>
    ''' Reads from drRGa as set by setBewertungsverfahren. Appending "" turns DBNull into "", which
    ''' gives defaultWert. An unknown name stops in the debugger only when isEntwUmgebung is set,
    ''' and otherwise returns defaultWert.
    ''' </summary>
    Friend Function getRGa(name As String, defaultWert As String) As String
        Dim wert As String = ""

        Try


            If dtRGa.Columns.Contains(name) Then
                wert = drRGa(name) & ""
                If wert = "" Then
                    Return defaultWert
                Else
                    Return wert
                End If
            Else
                If isEntwUmgebung Then
                    Debugger.Break()
                End If
            End If
        Catch ex As Exception

        End Try
        Return defaultWert


    End Function


    ''' <summary>
    ''' Looks in the general row first. Otherwise it fetches the procedure row on every call: by the
    ''' mandant's template, or by the cached current template when mid is -1. getDrRg may add that
    ''' row if it is missing.
    ''' </summary>
    Friend Function getRG(name As String, defaultWert As String, mid As Long, cache As cache) As String
        ' Fall unterscheidung nur da Jahresspezifischje Rechngrundlagen noch nicht implementiert sind.

        Dim wert As String = ""

        Try
            If dtRGa.Columns.Contains(name) Then
                wert = drRGa(name) & ""
                If wert = "" Then
                    Return defaultWert
                Else
                    Return wert
                End If

            ElseIf dtRG.Columns.Contains(name) Then
                Dim drRGs As DataRow
                If mid = -1 Then
                    If isEntwUmgebung Then
                        System.Diagnostics.Debugger.Break()
                    End If
                    drRGs = getDrRg(cache.getCachedAktVorlage())
                Else
                    drRGs = getDrRg(cache.getAktVorlageMandant(mid))
                End If
                wert = drRGs(name) & ""
                If wert = "" Then
                    Return defaultWert
                Else
                    Return wert
                End If
            Else
                If isEntwUmgebung Then
                    Debugger.Break()
                End If
            End If
        Catch ex As Exception

        End Try
        Return defaultWert
    End Function


    ''' <summary>
    ''' Keine Fehlermeldung
    ''' Nicht belgte Rechengrundlage wird mit defaultwert geliefert.
    ''' </summary>
    Friend Function getSettetRG(name As String, defaultWert As String) As String
        ' As in getRG and setSettedRG, the general row wins when a name is in both tables.
        Dim wert As String = ""
        Try

            If dtRGa.Columns.Contains(name) Then
                wert = drRGa(name) & ""
            ElseIf dtRG.Columns.Contains(name) Then
                If isEntwUmgebung AndAlso privbewertungsverfahren = "" Then
                    System.Diagnostics.Debugger.Break()
                End If
                wert = drRG(name) & ""
            End If

            ' DBNull and a name found in neither table both end up as "", so both return
            ' defaultWert.
            If wert = "" Then
                Return defaultWert
            Else
                Return wert
            End If
        Catch ex As Exception
        End Try

        Return defaultWert
    End Function

    ''' <summary>
    ''' An empty wert is stored as DBNull, which getSettetRG reads back as its default. A name in
    ''' neither table writes nothing. Without a Try, an exception such as an unset drRG reaches the
    ''' caller.
    ''' </summary>
    Friend Sub setSettedRG(name As String, wert As String)
        If dtRGa.Columns.Contains(name) Then
            If wert = "" Then
                drRGa(name) = DBNull.Value
            Else
                drRGa(name) = wert
            End If
        ElseIf dtRG.Columns.Contains(name) Then
            If isEntwUmgebung AndAlso privbewertungsverfahren = "" Then
                System.Diagnostics.Debugger.Break()
            End If
            If wert = "" Then
                drRG(name) = DBNull.Value
            Else
                drRG(name) = wert
            End If
        Else
            If isEntwUmgebung Then
                System.Diagnostics.Debugger.Break()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tries a direct update of each loaded table first. If that fails, it reloads the database
    ''' rows and copies the in-memory values onto them.
    ''' </summary>
    Friend Sub saveRGToDB()
        Dim dr As DataRow
        Dim drVorlagen As DataRow
        Dim mds As clsMultiDS
        Dim dtVorlagen As DataTable
        Dim dvVorlagen As DataView
        Dim col As DataColumn

        If mdsVorlagen Is Nothing Then Exit Sub
        Try
            mdsVorlagen.Update(dtRG.TableName)
        Catch ex As Exception
            ' hier kann es sein, dass die Reihenfolge nicht übereinstimmt
            Dim sql As String
            If sqlServer.SQLBestand > -1 Then
                sql = "select * from Rechengrundlagen WHERE SQLBestand=" & sqlServer.SQLBestand
            Else
                sql = "select * from Rechengrundlagen"
            End If
            mds = New clsMultiDS(sql, "Rechengrundlagen", norrerio5Conn)
            dtVorlagen = mds.DataTable("Rechengrundlagen")
            dvVorlagen = mds.DataTable("Rechengrundlagen").DefaultView
            ' Each in-memory row is matched to a database row by Bewertungsverfahren, or added as
            ' a new one. All columns except id are copied, by caption and case-insensitively on
            ' "id".
            For Each drVorlagen In dtRG.Rows
                With dvVorlagen
                    .RowFilter = "Bewertungsverfahren ='" & drVorlagen("Bewertungsverfahren") & "'"
                    If .Count = 0 Then
                        dr = dtVorlagen.Rows.Add()
                    Else
                        dr = dvVorlagen.Item(0).Row
                    End If
                End With
                For Each col In dtRG.Columns
                    Select Case col.Caption.ToLower
                        Case "id"
                        Case Else
                            dr(col.Caption) = drVorlagen(col.Caption)
                    End Select
                Next
            Next
            mds.Update("Rechengrundlagen")
        End Try

        Try
            mdsVorlagen.Update(dtRGa.TableName)
        Catch ex As Exception

            Dim sql1 As String
            If sqlServer.SQLBestand > -1 Then
                sql1 = "select * from RechengrundlagenAllgemein WHERE SQLBestand=" & sqlServer.SQLBestand
            Else
                sql1 = "select * from RechengrundlagenAllgemein"
            End If
            mds = New clsMultiDS(sql1, "RechengrundlagenAllgemein", norrerio5Conn)
            dtVorlagen = mds.DataTable("RechengrundlagenAllgemein")
            If dtVorlagen.Rows.Count = 0 Then
                dr = dtVorlagen.Rows.Add()
            Else
                dr = dtVorlagen.Rows(0)
            End If
            ' Only the first general row is copied, matching the one row that getDrRGa uses.
            drVorlagen = dtRGa.Rows(0)
            For Each col In dtRGa.Columns
                Select Case col.Caption.ToLower
                    Case "id"
                    Case Else
                        dr(col.Caption) = drVorlagen(col.Caption)
                        Try
                            mds.Update("RechengrundlagenAllgemein")
                        Catch exBestand As Exception
                            MsgBox("Fehler in Zeile 427: " & exBestand.Message, MsgBoxStyle.Exclamation, header)
                        End Try
                End Select
            Next

            mds.Update("RechengrundlagenAllgemein")
        End Try
    End Sub

    ''' <summary>
    ''' Saves before dropping the references, so rgInit must run again before any further access.
    ''' </summary>
    Friend Sub closeRG()
        saveRGToDB()

        mdsVorlagen = Nothing
        dtRG = Nothing
        dtRGa = Nothing
    End Sub
End Module

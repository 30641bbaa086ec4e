''' <summary>
''' Builds a value comparison for the same people across two data sources, a prior-year connection
''' and a current connection. Person and PersTW rows are loaded from each source, and each PersTW
''' set is ordered by Stichtag. For each prior-year person, both PersTW views are filtered to that
''' ID. The n-th prior-year entry is then paired with the n-th current entry by position, not by
''' date, into one WertAnalysePersonen row. People found only in the current source, or with no
''' prior-year PersTW entries, get no row.
''' </summary>
Module auswWertAnalyse

    Friend Function analysiere(ByVal connVJ As clsConn, ByVal connAkt As clsConn, ByVal mandantVj As String, ByVal mandantAkt As String,
                               ByVal ds As ds, ByVal vj As Date, ByVal akt As Date, ByVal useBW As Boolean) As ds

        Dim mDS As clsMultiDS
        Dim mDSAkt As clsMultiDS
        Dim dvPersonAkt, dvPersTWVj, dvPersTWAkt As DataView
        Dim sql As String
        Dim dr, drT As DataRow

        mDS = New clsMultiDS("SELECT ID, PersNr, Name, GebDat, Versorgungsart, Personengruppe FROM Person", "Person", connVJ, False, Nothing, False)

        '-- Personen
        sql = "SELECT PersId, Stichtag, twg, bwg" _
            & " FROM PersTW" _
            & " ORDER BY Stichtag"
        mDS.Add(sql, "PersTW", False, Nothing, False)

        dvPersTWVj = mDS.DataTable("PersTW").DefaultView

        mDSAkt = New clsMultiDS("SELECT ID, PersNr, Name, GebDat, Versorgungsart, Personengruppe FROM Person", "Person", connAkt, False, Nothing, False)
        dvPersonAkt = mDSAkt.DataTable("Person").DefaultView

        '-- Personen
        sql = "SELECT PersId, Stichtag, twg, bwg" _
            & " FROM PersTW" _
            & " ORDER BY Stichtag"
        mDSAkt.Add(sql, "PersTW", False, Nothing, False)

        dvPersTWAkt = mDSAkt.DataTable("PersTW").DefaultView

        For Each dr In mDS.DataTable("Person").Rows
            dvPersTWVj.RowFilter = "PersId=" & dr("ID")
            dvPersTWAkt.RowFilter = "PersId=" & dr("ID")
            dvPersonAkt.RowFilter = "ID=" & dr("ID")

            ' The loop bound is the prior-year count, so any extra current-year entries for the
            ' person are never read.
            For ix As Integer = 0 To dvPersTWVj.Count - 1

                drT = ds.WertAnalysePersonen.NewRow()
                ds.WertAnalysePersonen.Rows.Add(drT)

                    drT("id") = dr("ID")
                    drT("PersNr") = dr("PersNr")
                    drT("Name") = dr("Name")
                    drT("Versorgungsart") = dr("Versorgungsart")
                    drT("Personengruppe") = dr("Personengruppe")
                    ' Concatenating "0" with getData's result turns a missing entry into "0"; a
                    ' present value is prefixed instead, so 250 becomes "0250".
                    drT("tw1") = 0 & getData(dvPersTWVj, ix, "twg")
                    drT("bw1") = 0 & getData(dvPersTWVj, ix, "bwg")
                    drT("tw2") = 0 & getData(dvPersTWAkt, ix, "twg")
                    drT("bw2") = 0 & getData(dvPersTWAkt, ix, "bwg")
                    ' ix is always below the prior-year count here, so the year always comes from
                    ' an existing prior-year row.
                    drT("stichtag") = "" & CDate(getData(dvPersTWVj, ix, "stichtag")).ToString("yyyy")

            Next
        Next

        Return ds

    End Function

    ''' <summary>
    ''' Returns the column value at the given position, or an empty string when the filtered view
    ''' has fewer than index+1 rows.
    ''' </summary>
    Private Function getData(ByVal dv As DataView, ByVal index As Integer, ByVal column As String)

        If dv.Count > index Then
            Return dv(index)(column)
        Else
            Return ""
        End If

    End Function

End Module

''' <summary>
''' Fills the "BWVerlauf" table with the sums of bwg and twg per Stichtag, read from a previous-year
''' and a current database. Only Stichtage on or after the later of vj and akt are used. The
''' previous-year pass adds one row for each qualifying Stichtag, up to vglBarwertVerlaufJahre rows.
''' The current pass only writes bwAkt and twAkt into rows already added for the same Stichtag, so
''' dates found only in the current data are dropped. useBWVJ and useBWAkt choose whether bwg or twg
''' must be present and nonzero for a date to count.
''' </summary>
Module auswBarwertverlauf
    Friend vglBarwertVerlauf As Boolean = True
    Friend vglBarwertVerlaufJahre As Integer = 0
    Friend Function doAuswBWVerlauf(connVJ As clsConn, connAkt As clsConn, mandantVj As String, mandantAkt As String, ds As ds, vj As Date, akt As Date) As ds
        Try
            Dim rowVj As DataRow
            Dim rowA As DataRow
            Dim tab As DataTable = ds.Tables("BWVerlauf")
            Dim mds As clsMultiDS
            Dim tabVj As DataTable
            Dim sql As String
            Dim view As DataView = tab.DefaultView
            Dim cnt As Integer = 0
            Dim vgldat As Date
            ' Example: vj 2022-12-31 and akt 2023-12-31 give vgldat 2023-12-31, so 2022 Stichtage
            ' are skipped in both passes.
            If vj > akt Then
                vgldat = vj
            Else
                vgldat = akt
            End If
            If mandantVj = "" Then
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW group by Stichtag"
            Else
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW " & _
                        "WHERE Persid in" & _
                        "(SELECT id FROM person " & _
                        "where mid in(SELECT id FROM Mandant where " & displayMember & "='" & mandantVj.Replace("'", "''") & "')) group by Stichtag"

            End If
            mds = New clsMultiDS(sql, "persTW", connVJ, False, Nothing, False)
            tabVj = mds.get_DataTable("persTW")
            For Each rowVj In tabVj.Rows
                If rowVj("Stichtag") < vgldat Then Continue For
                ' A sum of DBNull means no values for that date. Such dates are skipped, as are
                ' zero sums.
                If useBWVJ Then
                    If rowVj("bwg") Is DBNull.Value Then Continue For
                    If rowVj("bwg") = 0 Then Continue For
                Else
                    If rowVj("twg") Is DBNull.Value Then Continue For
                    If rowVj("twg") = 0 Then Continue For
                End If
                ' The limit counts only qualifying dates, in the order the query returns them.
                ' With vglBarwertVerlaufJahre at 0, no row is added. With 3, only the first three
                ' dates are kept.
                If cnt >= vglBarwertVerlaufJahre Then Exit For
                cnt = cnt + 1
                rowA = tab.NewRow
                rowA("bwvj") = rowVj("bwg")
                rowA("twvj") = rowVj("twg")
                rowA("Stichtag") = rowVj("Stichtag")
                tab.Rows.Add(rowA)
            Next
            If mandantAkt = "" Then
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW group by Stichtag"
            Else
                sql = "SELECT sum(bwg) as bwg,sum(twg) as twg,Stichtag FROM persTW " & _
                       "WHERE Persid in" & _
                       "(SELECT id FROM person " & _
                       "where mid in(SELECT id FROM Mandant where " & displayMember & "='" & mandantAkt.Replace("'", "''") & "')) group by Stichtag"
            End If
            mds = New clsMultiDS(sql, "persTW", connAkt, False, Nothing, False)
            tabVj = mds.get_DataTable("persTW")
            ' The counter is reset here, but the current pass adds no rows, so the limit only
            ' applies above.
            cnt = 0
            For Each rowVj In tabVj.Rows
                If rowVj("Stichtag") < vgldat Then Continue For
                If useBWAkt Then
                    If rowVj("bwg") Is DBNull.Value Then Continue For
                    If rowVj("bwg") = 0 Then Continue For
                Else
                    If rowVj("twg") Is DBNull.Value Then Continue For
                    If rowVj("twg") = 0 Then Continue For
                End If

                ' The filter matches on Stichtag's string form and stays set on the table's
                ' DefaultView after return. A value is written only when exactly one row matches;
                ' the grouped previous-year query adds each Stichtag at most once.
                view.RowFilter = "Stichtag='" & rowVj("Stichtag") & "'"
                If view.Count = 1 Then
                    rowA = view(0).Row
                    rowA("bwAkt") = rowVj("bwg")
                    rowA("twAkt") = rowVj("twg")
                    rowA("Stichtag") = rowVj("Stichtag")
                End If
            Next
        Catch ex As Exception
            ' On error the partly filled table is kept and the dataset is still returned.
            MsgBox("Fehler in Zeile 61: " & ex.Message, MsgBoxStyle.Information, Baustein.header)
        End Try
        Return ds
    End Function
End Module

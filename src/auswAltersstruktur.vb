''' <summary>
''' Fills the "Altersstruktur" table of the passed dataset with counts of persons per birth date,
''' read from two databases: the previous-year connection and the current one. Each query groups
''' persons by birth date and mandant id. It can be limited to one mandant, matched by its
''' displayMember column, and to mandants with a given SQLBestand. Each result row becomes its own
''' table row, with the count in anzVJ or anzAkt and the age in years at vj or akt. Rows from the
''' two sources are never merged, so a birth date found in both appears twice.
''' </summary>
Module auswAltersstruktur
    Friend vglAltersstruktur As Boolean = True
    Friend Function doAuswAltersstruktur(connVJ As clsConn, connAkt As clsConn, mandantVj As String, mandantAkt As String, ds As ds, vj As Date, akt As Date) As ds
        Try
            Dim rowVj As DataRow
            Dim rowA As DataRow
            Dim tab As DataTable = ds.Tables("Altersstruktur")
            Dim mds As clsMultiDS
            Dim tabVj As DataTable
            Dim sql As String
            Dim sqlcrit As String
            ' An empty mandant name means all mandants. With sqlBestandVJ at -1 or below there is
            ' no SQLBestand filter. The filter starts with WHERE here, but with AND inside the
            ' mandant subquery below.
            If mandantVj = "" Then
                If sqlBestandVJ > -1 Then
                    sqlcrit = " WHERE mid in(SELECT id FROM Mandant WHERE SQLBestand = " & sqlBestandVJ & ")"
                Else
                    sqlcrit = ""
                End If
                sql = "Select count(*) as persnr, mid,gebdat from person " & sqlcrit & " group by gebdat,mid"
            Else
                If sqlBestandVJ > -1 Then
                    sqlcrit = " AND SQLBestand = " & sqlBestandVJ
                Else
                    sqlcrit = ""
                End If
                ' Single quotes in the mandant name are doubled so that it stays inside the SQL
                ' string literal.
                sql = "Select count(*) as persnr, mid,gebdat from person where mid in(SELECT id FROM Mandant where " & displayMember & "='" & mandantVj.Replace("'", "''") & "'" & sqlcrit & ") group by gebdat,mid"
            End If
            mds = New clsMultiDS(sql, "Person", connVJ, False, Nothing, False)
            tabVj = mds.get_DataTable("Person")
            For Each rowVj In tabVj.Rows
                rowA = tab.NewRow
                rowA("gebdat") = rowVj("gebdat")
                rowA("anzVJ") = rowVj("persnr")
                If IsDate(rowVj("gebdat")) Then
                    ' DateDiff by year counts calendar-year boundaries, not completed birthdays.
                    ' For example, gebdat 1980-12-31 and vj 1981-01-01 give age 1.
                    rowA("age") = DateDiff(DateInterval.Year, CDate(rowVj("gebdat")), vj)
                Else
                    ' Rows whose birth date is missing or not a date still count, with age 0.
                    rowA("age") = 0
                End If
                tab.Rows.Add(rowA)
            Next
            ' The current-year pass repeats the same query against connAkt, using sqlBestandAKT
            ' and mandantAkt.
            If mandantAkt = "" Then
                If sqlBestandAKT > -1 Then
                    sqlcrit = " WHERE mid in(SELECT id FROM Mandant WHERE SQLBestand = " & sqlBestandAKT & ")"
                Else
                    sqlcrit = ""
                End If
                sql = "Select count(*) as persnr, mid,gebdat from person " & sqlcrit & " group by gebdat,mid"
            Else
                If sqlBestandAKT > -1 Then
                    sqlcrit = " AND SQLBestand = " & sqlBestandAKT
                Else
                    sqlcrit = ""
                End If
                sql = "Select count(*) as persnr, mid,gebdat from person where mid in(SELECT id FROM Mandant where " & displayMember & "='" & mandantAkt.Replace("'", "''") & "'" & sqlcrit & ") group by gebdat,mid"
            End If
            mds = New clsMultiDS(sql, "Person", connAkt, False, Nothing, False)
            tabVj = mds.get_DataTable("Person")
            For Each rowVj In tabVj.Rows
                rowA = tab.NewRow
                rowA("gebdat") = rowVj("gebdat")
                rowA("anzAkt") = rowVj("persnr")
                If IsDate(rowVj("gebdat")) Then
                    ' Age is measured at akt here, so the same birth date can get a different age
                    ' than in the previous-year rows.
                    rowA("age") = DateDiff(DateInterval.Year, CDate(rowVj("gebdat")), akt)
                Else
                    rowA("age") = 0
                End If
                tab.Rows.Add(rowA)
            Next
        Catch ex As Exception
            ' An error stops the fill early. Rows already added stay in the table, and the dataset
            ' is still returned.
            MsgBox("Fehler in Zeile 50: " & ex.Message, MsgBoxStyle.Information, Baustein.header)
        End Try
        Return ds
    End Function
End Module

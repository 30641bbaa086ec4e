' Keeps a collection of report descriptions and writes it to application settings whenever
' setColReports replaces it. Each entry is stored as its fields joined by "|" and ended by ";".
' addColSortet inserts text into a keyed collection ordered by the part after the first "|".
Imports System.Text

Module ReportDesc
    Friend repName As String
    Friend colReports As Collection = Nothing

    Friend Sub setColReports(newColReports As Collection)
        colReports = newColReports
        saveReportDesc()
    End Sub

    Private Sub addColSortet(col As Collection, text As String)
        Dim i As Integer
        If col.Count = 0 Then
            col.Add(text, text)
            Exit Sub
        End If
        For i = 1 To col.Count
            ' Stops at the first entry whose part after "|" is not smaller. For example, adding
            ' "b|Alpha" to ["a|Beta"] stops at i=1, since "Beta" compares above "Alpha", and
            ' inserts before it. Text without "|" is compared whole, because IndexOf returns -1.
            ' The key is the text itself, so adding a duplicate text throws.
            If col(i).ToString.Substring(col(i).ToString.IndexOf("|") + 1).CompareTo(text.Substring(text.IndexOf("|") + 1)) > -1 Then Exit For
        Next
        If i > col.Count Then
            col.Add(text, text)
        Else
            col.Add(text, text, col(i))
        End If
    End Sub

    Private Sub saveReportDesc()
        Dim sb As New StringBuilder
        Dim i As Integer
        Dim r As reportsDesc

        For i = 1 To colReports.Count
            r = colReports(i)
            ' Field order is fileName, Beschreibung, aktiv, ebene, headLine, visible, subject, and
            ' the Booleans are written as True or False.
            sb.Append(r.fileName).Append("|").Append(r.Beschreibung).Append("|").Append(r.aktiv).Append("|").Append(r.ebene).Append("|").Append(r.headLine).Append("|").Append(r.visible).Append("|").Append(r.subject).Append(";")
        Next
        My.Settings.ReportsDesc = sb.ToString
    End Sub

    <Runtime.InteropServices.ComVisible(False)>
    Friend Class reportsDesc
        Friend fileName As String
        Friend Beschreibung As String
        Friend aktiv As Boolean
        Friend ebene As String
        Friend headLine As String = ""
        Friend visible As Boolean
        Friend subject As String
    End Class
End Module

''' <summary>
''' Copies one table, chosen in an export dialog, from the shared dataset of frmBestand into an
''' Excel worksheet that the dialog supplies. doExcelExport maps the dialog's selection text to a
''' table and works on a copy of it, with bookkeeping columns and selection-specific columns
''' removed. For the age structure, altersstrukturFormatieren folds the rows into one row per age.
''' copyToClipboard then turns the table into tab-separated text on the clipboard, and the sheet
''' pastes it at the dialog's start cell. Any exception ends in a message box, and the dialog is
''' closed on every path.
''' </summary>
Friend Module ExcelExport

    ''' <summary>
    ''' Selection texts compared against the dialog's getAuswertung result; the age-structure text
    ''' also serves as that table's name in the dataset.
    ''' </summary>
    Friend Const auswVerdichteteDarstellung As String = "Verdichtete Darstellung"
    Friend Const auswRckstJeMandant As String = "Rückstellung je Mandant"
    Friend Const auswDiffRG As String = "Unterschiede der Rechengrundlagen"
    Friend Const auswZuAbgang As String = "Zu- und Abgänge von Personen"
    Friend Const auswNichtBerechnet As String = "nicht berechnete Personen"
    Friend Const auswAenderungPersonen As String = "Änderungen der Personendaten"
    Friend Const auswTeilzeit As String = "Teilzeitfaktor"
    Friend Const auswPrognoseAngaben As String = "Abweichende Prognoseangaben"
    Friend Const auswRckstJePerson As String = "Rückstellung je Person"
    Friend Const auswWerteverbrauch As String = "Periodengerechter Werteverbrauch"
    Friend Const auswKonstPr As String = "Konstante Prämie"

    Friend Const auswDiffMandant As String = "Unterschiede bei Mandanten"
    Friend Const auswAnwartschaft As String = "Anwartschaften"
    Friend Const auswAlterStruktur As String = "Altersstruktur"
    Friend Const auswVerlaufBW As String = "Verlauf Barwerte"

    Friend Sub doExcelExport(reportDocument As FastReportViewer.FRViewer)
        Dim wrk As frmExportExcel
        Dim ich As Integer
        Dim sheet As Object
        Dim col As DataColumn
        Dim colColl As Collection
        Dim withHeader As Boolean
        Dim data As DataTable
        Dim ausw As String

        wrk = New frmExportExcel
        colColl = New Collection

        Try
            ' The dialog is modal, so the worksheet, header flag and selection are read only after
            ' the user closes it; a missing worksheet or an empty selection ends the export
            ' without touching the sheet.
            wrk.init(reportDocument)
            wrk.ShowDialog()
            sheet = wrk.workSheet
            If sheet Is Nothing Then
                Exit Sub
            End If
            withHeader = wrk.withHeader
            ausw = wrk.getAuswertung
            If ausw = "" Then
                Exit Sub
            End If
            ' The cost and entitlement selections read the same Personverbrauch table and differ
            ' only in the columns removed below; a selection text with no branch here, such as the
            ' per-person provision or the part-time factor, ends the export.
            If ausw = auswVerdichteteDarstellung Then
                data = frmBestand.globDS.Tables("Person")
            ElseIf ausw = auswRckstJeMandant Then
                data = frmBestand.globDS.Tables("MandantBW")
            ElseIf ausw = auswDiffRG Then
                data = frmBestand.globDS.Tables("Rechengrundlagen")
            ElseIf ausw = auswDiffMandant Then
                data = frmBestand.globDS.Tables("Mandant")
            ElseIf ausw = auswPrognoseAngaben Then
                data = frmBestand.globDS.Tables("Prognose")
            ElseIf ausw = auswZuAbgang Then
                data = frmBestand.globDS.Tables("BestandsBewegung")
            ElseIf ausw = auswWerteverbrauch Then
                data = frmBestand.globDS.Tables("Personverbrauch")
            ElseIf ausw = auswAnwartschaft Then
                data = frmBestand.globDS.Tables("Personverbrauch")
            ElseIf ausw = auswNichtBerechnet Then
                data = frmBestand.globDS.Tables("Fehler")
            ElseIf ausw = auswAenderungPersonen Then
                data = frmBestand.globDS.Tables("Personendaten")
            ElseIf ausw = auswAlterStruktur Then
                data = frmBestand.globDS.Tables(auswAlterStruktur)
            ElseIf ausw = auswVerlaufBW Then
                data = frmBestand.globDS.Tables("BWVerlauf")
            Else
                Exit Sub
            End If
            ' Columns are removed from a copy so that the shared dataset keeps its full schema.
            data = data.Copy
            Select Case wrk.getAuswertung
                Case auswWerteverbrauch
                    colColl.Add(data.Columns("aktgehalt"))
                    colColl.Add(data.Columns("vjgehalt"))
                    colColl.Add(data.Columns("vsatz"))
                Case auswAnwartschaft
                    colColl.Add(data.Columns("vj"))
                    colColl.Add(data.Columns("akt"))
                    colColl.Add(data.Columns("vjkp"))
                    colColl.Add(data.Columns("aktkp"))
            End Select

            ' Names are lowered before matching, so RecordNumber, id and ?Richttafel are dropped
            ' in any casing.
            For Each col In data.Columns
                Select Case col.ColumnName.ToLower
                    Case "RecordNumber".ToLower, "?Richttafel".ToLower, "id"
                        colColl.Add(col)
                End Select
            Next

            ' Removal waits until the scan is done, because removing from data.Columns inside its
            ' For Each would invalidate the enumerator; the Collection is 1-based, hence the loop
            ' bounds.
            For ich = 1 To colColl.Count
                data.Columns.Remove(colColl(ich))
            Next

            Select Case wrk.getAuswertung
                Case auswAlterStruktur
                    data = altersstrukturFormatieren(data)
            End Select

            copyToClipboard(data, withHeader)
            ' Paste targets the active selection, so the sheet is activated and the start cell
            ' selected first; Excel splits the pasted text into cells at tabs and line breaks.
            sheet.Activate()
            With sheet.Range(wrk.getBeginCell())
                .Select()
            End With
            sheet.Paste()
        Catch Ex As Exception
            MsgBox("Fehler in Zeile 96: " & Ex.Message, MsgBoxStyle.Exclamation, Baustein.header)
        Finally
            ' closeme runs on every path, including the early exits inside Try.
            If wrk IsNot Nothing Then
                wrk.closeme()
                wrk = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Folds the rows into one row per age, summing anzvj and anzakt; the other columns of the
    ''' result stay empty. Rows come out in ascending age, because the source is read through a view
    ''' sorted on age and each new age is appended when first met.
    ''' </summary>
    Private Function altersstrukturFormatieren(dt As DataTable) As DataTable
        Dim dtTo As DataTable
        Dim view As DataView
        Dim viewTo As DataView
        Dim count As Integer
        Dim age As Integer
        Dim ichFrom As Integer
        Dim newRow As DataRow
        Dim row As DataRow

        dtTo = dt.Clone
        viewTo = dtTo.DefaultView
        view = dt.DefaultView
        view.Sort = "age"
        For ichFrom = 0 To view.Count - 1
            row = view(ichFrom).Row
            age = CType(row("age"), Integer)
            ' Filtering the target view on the current age finds the row already started for that
            ' age, if there is one.
            viewTo.RowFilter = "Age=" & age
            count = viewTo.Count
            If count = 0 Then
                newRow = dtTo.NewRow
                dtTo.Rows.Add(newRow)
            Else
                newRow = viewTo.Item(0).Row
            End If
            newRow("age") = age
            ' Prefixing "0" makes a still-empty field on a new row read as 0 and keeps a stored
            ' number's value once the string is converted for the addition; for age 40 with anzvj
            ' 3 and then 2, the first pass stores 0+3=3 and the second turns "03" into 3+2=5.
            newRow("anzvj") = ("0" & newRow("anzvj")) + row("anzvj")
            newRow("anzakt") = ("0" & newRow("anzakt")) + row("anzakt")
        Next

        altersstrukturFormatieren = dtTo
    End Function

    Private Sub copyToClipboard(dt As DataTable, withHeader As Boolean)
        Dim clipText As New System.Text.StringBuilder
        Dim col As DataColumn
        Dim row As DataRow
        ' An error while building the text is skipped and the next statement runs.
        On Error Resume Next
        If withHeader Then
            For Each col In dt.Columns
                ' The header uses each column's Caption, not its ColumnName, and every cell,
                ' including the last one in a row, is followed by a tab.
                clipText.Append(col.Caption & vbTab)
            Next
            clipText.Append(vbNewLine)
        End If

        For Each row In dt.Rows
            For Each col In dt.Columns
                ' Cells follow the table's column order, so they line up under the header written
                ' above.
                clipText.Append(row(col.ColumnName) & vbTab)
            Next
            clipText.Append(vbNewLine)
        Next
        ' A clipboard that cannot be set (busy, or no text at all) goes to the caller's message, so
        ' the caller does not paste what the clipboard held before.
        On Error GoTo 0
        My.Computer.Clipboard.SetText(clipText.ToString)
    End Sub
End Module

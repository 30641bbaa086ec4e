' This form lets the user choose which calculation parameters are active and in which order. On
' load it fills the grid from the pipe-separated setting: stored names come first, checked and in
' stored order, followed by the remaining known names, unchecked. The up and down buttons move the
' selected row by one place. Save writes the checked names back in grid order.
Imports System.Text

Public Class frmExtendedOptions

    Private Sub frmExtendedOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 1.: Einlesen und vergleichen...

        Dim strParams As String

        ' Erhalt alle vorhandenen Werte: Name - Checked - Anzeige-Wert
        Dim dctParams As New Generic.Dictionary(Of String, Object())
        ' Each array holds the grid's cells in column order: key, checked flag and display text.
        dctParams.Add("heubeck", {"heubeck", True, "Sterbetafel"})
        dctParams.Add("zins", {"zins", True, "Vorsorge-Zins"})
        dctParams.Add("besoldung", {"besoldung", True, "Besoldungstabelle"})
        dctParams.Add("gehaltstrend", {"gehaltstrend", True, "Gehaltstrend"})
        dctParams.Add("rententrend", {"rententrend", True, "Rententrend"})

        ' Erhalt alle ausgewählten Parameter
        strParams = My.Settings.ExtendedParams

        For Each tmpName As String In strParams.Split("|"c)
            tmpName = tmpName.Trim
            If tmpName = "" Then
                Continue For
            End If
            ' Each stored name must be a dictionary key. Removing it here keeps the name out of
            ' the unchecked rows added below.
            dgvSorting.Rows.Add(dctParams(tmpName))
            dctParams.Remove(tmpName)
        Next

        For Each tmpParam As KeyValuePair(Of String, Object()) In dctParams
            Dim tmpParamValue As Object() = tmpParam.Value
            ' This changes the dictionary's own array, which is acceptable because the dictionary
            ' lives only for this load.
            tmpParamValue(1) = False
            dgvSorting.Rows.Add(tmpParamValue)
        Next

        ' Datenbanken entfernen...
        chkDeleteDatabases.Checked = My.Settings.ExtendedDelDB

    End Sub

    Private Sub cmdUp_Click(sender As Object, e As EventArgs) Handles cmdUp.Click
        dgvSorting.EndEdit()
        Dim selRow As DataGridViewRow
        Dim selRowPos As Integer
        selRow = dgvSorting.SelectedRows.Item(0)
        selRowPos = dgvSorting.SelectedRows.Item(0).Index
        ' The first row keeps position 0, so it is removed and reinserted in the same place.
        If selRowPos <> 0 Then
            selRowPos -= 1
        End If
        ' The row is removed before it is inserted. For example, the row at index 2 is removed and
        ' then inserted at index 1.
        dgvSorting.Rows.RemoveAt(selRow.Index)
        dgvSorting.Rows.Insert(selRowPos, selRow)
        dgvSorting.ClearSelection()
        dgvSorting.Rows(selRowPos).Selected = True
    End Sub

    Private Sub cmdDown_Click(sender As Object, e As EventArgs) Handles cmdDown.Click
        dgvSorting.EndEdit()
        Dim selRow As DataGridViewRow
        Dim selRowPos As Integer
        selRow = dgvSorting.SelectedRows.Item(0)
        selRowPos = dgvSorting.SelectedRows.Item(0).Index
        ' The last row keeps its index, so moving it down changes nothing.
        If selRowPos <> (dgvSorting.Rows.Count - 1) Then
            selRowPos += 1
        End If
        dgvSorting.Rows.RemoveAt(selRow.Index)
        dgvSorting.Rows.Insert(selRowPos, selRow)
        dgvSorting.ClearSelection()
        dgvSorting.Rows(selRowPos).Selected = True
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        dgvSorting.EndEdit()

        ' Einstellungen übernehmen...
        My.Settings.ExtendedDelDB = chkDeleteDatabases.Checked

        Dim tmpParams As New StringBuilder
        For Each tmpRow As DataGridViewRow In dgvSorting.Rows
            If tmpRow.Cells(1).Value = True Then
                ' Each name gets a trailing "|", for example "zins|heubeck|". The empty last entry
                ' is skipped again on load.
                tmpParams.Append(tmpRow.Cells(0).Value).Append("|")
            End If
        Next
        My.Settings.ExtendedParams = tmpParams.ToString
    End Sub

End Class

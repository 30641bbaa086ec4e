''' <summary>
''' Loads saved analysis results. The user picks an .mdb file, saveErg.openDBVDB opens it against
''' the ds schema, and each table's rows are copied into a fresh ds that is returned. Cancelling, a
''' missing file, a wrong extension or a failed open each yield Nothing.
''' </summary>
Module gespErgAnz

    Friend Function showGesErgebnis() As ds
        Dim [of] As New OpenFileDialog
        [of].Filter = "NORRERIO Analyse|*.mdb"
        If [of].ShowDialog = DialogResult.Cancel Then Return Nothing
        If Not IO.File.Exists([of].FileName) Then Return Nothing
        ' The extension is checked case-insensitively and after the existence test; only this case
        ' shows a message.
        If Not [of].FileName.ToLower.EndsWith(".mdb") Then MsgBox("Ergebnise aus einer NORRERIO Analyse ist eine .mdb Datei", MsgBoxStyle.Information, Baustein.header) : Return Nothing
        Dim mds As clsMultiDS = openDB([of].FileName, New ds)
        If mds Is Nothing Then Return Nothing
        showGesErgebnis = copyMdsToDs(mds)
    End Function

    Friend Function copyMdsToDs(ByVal mds As clsMultiDS) As ds
        Dim ds As New ds
        ' Loops over the tables of the empty ds schema. Tables the file does not provide are
        ' skipped in copyTable.
        For Each tb As DataTable In ds.Tables
            copyTable(tb.TableName, ds, mds)
        Next
        copyMdsToDs = ds
    End Function

    Private Sub copyTable(ByVal tableName As String, ByVal ds As ds, ByVal mds As clsMultiDS)
        Dim mdsTb = mds.get_DataTable(tableName)
        Dim tb As DataTable = ds.Tables(tableName)
        If mdsTb Is Nothing Then Return

        For Each row As DataRow In mdsTb.Rows
            Dim irow As DataRow = tb.NewRow
            For Each col As DataColumn In mdsTb.Columns
                ' Columns are matched by Caption, and the id column is skipped so the new row
                ' keeps tb's own value for it; a caption that tb lacks raises an error.
                If col.Caption.ToLower <> "id" Then irow(col.Caption) = row(col.Caption)
            Next
            tb.Rows.Add(irow)
        Next

        ' Called for every table found in the file, also when it held no rows.
        mds.Update(tableName)

    End Sub


    Friend Function openDB(ByVal path As String, ByVal ds As ds) As clsMultiDS
        Dim mds As clsMultiDS
        mds = saveErg.openDBVDB(path, ds)
        If mds Is Nothing Then Return Nothing
        openDB = mds
    End Function

End Module

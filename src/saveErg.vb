' Module um Auswertung zu saven

Module saveErg

    ''' <summary>
    ''' Appends every table of ds to the database at dest. If the destination cannot be opened,
    ''' nothing is saved and no message appears. An error in any table stops the remaining tables
    ''' and is shown in a message.
    ''' </summary>
    Friend Sub doSaveDs(ds As ds, dest As String)
        Dim mds As clsMultiDS
        Try

            mds = openDBVDB(dest, ds)
            If mds Is Nothing Then Exit Sub
            For Each dt As DataTable In ds.Tables
                saveTable(dt.TableName, ds, mds)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly Or MsgBoxStyle.DefaultButton1, header)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Logs in as admin with the provider chosen from the path. The first table creates the
    ''' clsMultiDS and each later table is added to it, and the connection is closed once loading
    ''' ends.
    ''' </summary>
    Friend Function openDBVDB(mdbPath As String, ds As ds) As clsMultiDS
        Dim mds As clsMultiDS = Nothing
        Dim conn As clsConn = Nothing
        Try
            Dim l As New clsLogin("admin", hppw, "", mdbPath, getProvider(mdbPath))
            conn = l.GetConn
            conn.Provider = getProvider(mdbPath)
            conn.SetConn(l.GetConnStr)
            For Each dt As DataTable In ds.Tables
                If mds Is Nothing Then
                    mds = New clsMultiDS("select * from " & dt.TableName, dt.TableName, conn, , , True)
                Else
                    Try
                        ' A table that cannot be loaded from the destination is skipped here
                        ' without a message; when saving, saveTable names it.
                        mds.Add("select * from " & dt.TableName, dt.TableName, , , True)
                    Catch ex As Exception

                    End Try
                End If
            Next
            Return mds
        Catch ex As Exception
            Return Nothing
        Finally
            If conn IsNot Nothing Then conn.CloseConn()
        End Try
    End Function

    Private Sub saveTable(tableName As String, ds As ds, mds As clsMultiDS)
        Dim drSource As DataRow
        Dim drDest As DataRow
        Dim colSource As DataColumn

        Dim dt As DataTable = mds.DataTable(tableName)
        Dim dtSource As DataTable = ds.Tables(tableName)
        ' A table the destination lacks is named and left out, so the other tables are still saved.
        If dt Is Nothing Then MsgBox("Tabelle '" & tableName & "' fehlt in der Zieldatenbank", MsgBoxStyle.Exclamation, header) : Exit Sub

        ' Every source row becomes a new destination row, with no matching against rows that
        ' already exist. A source column missing in the destination throws after the row was
        ' added, which ends doSaveDs.
        For Each drSource In dtSource.Rows
            drDest = dt.NewRow
            dt.Rows.Add(drDest)
            For Each colSource In dtSource.Columns
                drDest(colSource.Caption) = drSource(colSource.Caption)
            Next
        Next
        mds.Update(tableName)
    End Sub
End Module

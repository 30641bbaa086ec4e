Imports System.Data.Common

''' <summary>
''' Several tables read from one inventory connection, one DataTable per name; names match without regard to case
''' ("Perserg" and "PersErg" are the same table). Each table keeps its data adapter, so Update writes its changes
''' back. After each fill the connection is closed unless the fill's last argument (offenLassen) is True.
''' </summary>
Friend Class clsMultiDS

    Private ReadOnly conn As clsConn
    Private ReadOnly daten As New DataSet
    Private ReadOnly adapter As New Dictionary(Of String, DbDataAdapter)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Reads the first table. unbenutzt4 and unbenutzt5 are not read; the callers pass False and Nothing.
    ''' </summary>
    Friend Sub New(sql As String, tableName As String, conn As clsConn, Optional unbenutzt4 As Boolean = False, Optional unbenutzt5 As Object = Nothing, Optional offenLassen As Boolean = False)
        Me.conn = conn
        Add(sql, tableName, unbenutzt4, unbenutzt5, offenLassen)
    End Sub

    ''' <summary>
    ''' Reads a table under the name; a table already held under that name is replaced. unbenutzt3 and unbenutzt4 are
    ''' not read.
    ''' </summary>
    Friend Sub Add(sql As String, tableName As String, Optional unbenutzt3 As Boolean = False, Optional unbenutzt4 As Object = Nothing, Optional offenLassen As Boolean = False)
        Dim tabelle As New Data.DataTable(tableName)
        Try
            Dim da As DbDataAdapter = AccessEngine.CreateDataAdapter(sql, conn.getConnection())
            AccessEngine.CreateCommandBuilder(da)
            da.Fill(tabelle)
            DeleteTable(tableName)
            daten.Tables.Add(tabelle)
            adapter(tableName) = da
        Finally
            If Not offenLassen Then conn.CloseConn()
        End Try
    End Sub

    ''' <summary>
    ''' The table held under the name, or Nothing.
    ''' </summary>
    Friend Function DataTable(tableName As String) As Data.DataTable
        Return daten.Tables(tableName)
    End Function

    ''' <summary>
    ''' The table held under the name, or Nothing.
    ''' </summary>
    Friend Function get_DataTable(tableName As String) As Data.DataTable
        Return daten.Tables(tableName)
    End Function

    ''' <summary>
    ''' Writes the table's added, changed and deleted rows back to the database (the table needs its key column).
    ''' A connection that was closed before is closed again.
    ''' </summary>
    Friend Sub Update(tableName As String)
        Dim warZu As Boolean = conn.isClosed
        Try
            conn.getConnection()
            adapter(tableName).Update(daten.Tables(tableName))
        Finally
            If warZu Then conn.CloseConn()
        End Try
    End Sub

    ''' <summary>
    ''' Drops the table held under the name, if any. Rows that a caller still holds keep their values.
    ''' </summary>
    Friend Sub DeleteTable(tableName As String)
        If daten.Tables.Contains(tableName) Then daten.Tables.Remove(tableName)
        adapter.Remove(tableName)
    End Sub

End Class

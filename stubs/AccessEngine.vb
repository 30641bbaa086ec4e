' Stand-in for the Access database engine (Jet 4.0 / ACE 12.0 OLE DB provider): an inventory file (.mdb/.accdb) is a
' SQLite database file here (made from stubs/inventory.sql), opened through Mono.Data.Sqlite. It stands in for SQL Server too:
' the server is a folder on this machine and each of its databases the SQLite file <folder>/<database>.mdf.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Gives the data layer the ADO.NET objects of the Access engine: connection, command, data adapter and command
''' builder. The SQL that the jobs send in Access form is rewritten before SQLite sees it (see <see cref="AccessSql"/>).
''' </summary>
Public NotInheritable Class AccessEngine

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A connection for an OLE DB connection string of the Jet or ACE provider, or for a SQL Server connection string
    ''' (its "Initial Catalog" names the database file in the server folder). Only these two keys are read; a password
    ''' is ignored, because the stand-in files carry none. Backslashes in the path become the machine's separator. A
    ''' missing file fails on Open, as with Access, instead of being created.
    ''' </summary>
    Public Shared Function CreateConnection(connStr As String) As DbConnection
        Dim ole As New DbConnectionStringBuilder With {.ConnectionString = connStr}
        Dim datei As String = CStr(ole("Data Source"))
        If Path.DirectorySeparatorChar <> "\"c Then datei = datei.Replace("\"c, Path.DirectorySeparatorChar)
        If ole.ContainsKey("Initial Catalog") Then datei = Path.Combine(datei, CStr(ole("Initial Catalog")) & ".mdf")
        Dim lite As New SqliteConnectionStringBuilder With {.DataSource = datei, .FailIfMissing = True}
        Return New SqliteConnection(lite.ConnectionString)
    End Function

    ''' <summary>
    ''' A command on the connection, its SQL rewritten from the Access form.
    ''' </summary>
    Public Shared Function CreateCommand(sql As String, conn As DbConnection) As DbCommand
        Return New SqliteCommand(AccessSql(sql), CType(conn, SqliteConnection))
    End Function

    ''' <summary>
    ''' A data adapter whose select command is the given SQL, rewritten from the Access form.
    ''' </summary>
    Public Shared Function CreateDataAdapter(sql As String, conn As DbConnection) As DbDataAdapter
        Return New SqliteDataAdapter(CType(CreateCommand(sql, conn), SqliteCommand))
    End Function

    ''' <summary>
    ''' A command builder that gives the adapter its insert, update and delete commands. Rows are found by their key
    ''' alone: SQLite keeps no column types, so a comparison of every original value (the ADO.NET default) misses rows
    ''' whose dates or amounts were stored in another form than they are read back.
    ''' </summary>
    Public Shared Function CreateCommandBuilder(adapter As DbDataAdapter) As DbCommandBuilder
        Return New SqliteCommandBuilder(CType(adapter, SqliteDataAdapter)) With {.ConflictOption = ConflictOption.OverwriteChanges}
    End Function

    Private Shared ReadOnly selectTop As New Regex("^\s*SELECT\s+TOP\s+(\d+)\s+(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

    ''' <summary>
    ''' Rewrites Access SQL for SQLite: "SELECT TOP n …" becomes "SELECT … LIMIT n" (a trailing ";" is dropped).
    ''' [Brackets] and parenthesised joins SQLite reads as they are. Example: "select top 1 id from mandant where
    ''' mitglied='7'" gives "SELECT id from mandant where mitglied='7' LIMIT 1".
    ''' </summary>
    Public Shared Function AccessSql(sql As String) As String
        Dim m As Match = selectTop.Match(sql)
        If Not m.Success Then Return sql
        Return "SELECT " & m.Groups(2).Value & " LIMIT " & m.Groups(1).Value
    End Function

End Class

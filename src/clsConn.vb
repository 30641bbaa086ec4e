Imports System.Data.Common

''' <summary>
''' One inventory database: where it lies, its connection string and its connection, which opens on first use and
''' stays open until CloseConn. The Access engine stand-in (stubs/AccessEngine.vb) makes the connection.
''' </summary>
Friend Class clsConn

    Private verbindung As DbConnection
    Private privConnStr As String = ""

    ''' <summary>
    ''' ACCESS for an inventory file, SQLSERVER for an inventory on a server.
    ''' </summary>
    Friend Property server As HPRDB.serverTyp = HPRDB.serverTyp.ACCESS

    ''' <summary>
    ''' The file path of an inventory file, or the database name on a server.
    ''' </summary>
    Friend Property db As String = ""

    ''' <summary>
    ''' The file path of an inventory file, or the server name.
    ''' </summary>
    Friend Property source As String = ""

    Friend Property Provider As providerFactory.AdoNetProvider

    Friend ReadOnly Property ConnStr As String
        Get
            Return privConnStr
        End Get
    End Property

    ''' <summary>
    ''' True while no connection is open, also before the first use.
    ''' </summary>
    Friend ReadOnly Property isClosed As Boolean
        Get
            Return verbindung Is Nothing OrElse verbindung.State <> ConnectionState.Open
        End Get
    End Property

    ''' <summary>
    ''' Takes a new connection string; an open connection is closed and the next use opens one with the new string.
    ''' </summary>
    Friend Sub SetConn(connStr As String)
        CloseConn()
        verbindung = Nothing
        privConnStr = connStr
    End Sub

    Friend Sub CloseConn()
        If verbindung IsNot Nothing Then verbindung.Close()
    End Sub

    ''' <summary>
    ''' The connection, opened if it is closed.
    ''' </summary>
    Friend Function getConnection() As DbConnection
        If verbindung Is Nothing Then verbindung = AccessEngine.CreateConnection(privConnStr)
        If verbindung.State <> ConnectionState.Open Then verbindung.Open()
        Return verbindung
    End Function

    ''' <summary>
    ''' Runs one statement and gives the first column of its first row: Nothing when there is no row (and for
    ''' statements that return none), DBNull for a NULL. With fehlerAlsErgebnis an error is returned as the Exception
    ''' object instead of being thrown. A connection that was closed before is closed again unless offenLassen.
    ''' </summary>
    Friend Function CallSQL(sql As String, fehlerAlsErgebnis As Boolean, offenLassen As Boolean) As Object
        Dim warZu As Boolean = isClosed
        Try
            Using cmd As DbCommand = AccessEngine.CreateCommand(sql, getConnection())
                Return cmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            If fehlerAlsErgebnis Then Return ex
            Throw
        Finally
            If warZu AndAlso Not offenLassen Then CloseConn()
        End Try
    End Function

End Class

''' <summary>
''' Inventories on a SQL Server: the connection to a server database and the inventory (SQLBestand) chosen in it.
''' </summary>
Module sqlServer

    ''' <summary>
    ''' Id of the chosen inventory in the SQLBestand table; -1 means no filter.
    ''' </summary>
    Friend SQLBestand As Integer = -1

    ''' <summary>
    ''' The SQL Server functions are part of the licence (glob_SQLSERVER).
    ''' </summary>
    Friend ReadOnly Property hasGlobSQLServer As Boolean
        Get
            Return glob_SQLSERVER
        End Get
    End Property

    ''' <summary>
    ''' Opens the database on the server. anmeldung "W" uses Windows authentication (Integrated Security=SSPI), "S"
    ''' the SQL Server login with the password. Called with empty server and database, it asks the user for both.
    ''' Gives Nothing on cancel or when the database can't be opened.
    ''' </summary>
    Friend Function getSQLConn(server As String, datenbank As String, anmeldung As String, passwort As String) As clsConn
        If server = "" AndAlso datenbank = "" Then
            server = InputBox("SQL Server:", header).Trim
            If server = "" Then Return Nothing
            datenbank = InputBox("Datenbank auf " & server & ":", header).Trim
            If datenbank = "" Then Return Nothing
            anmeldung = "W"
        End If

        Dim conn As New clsConn With {.server = HPRDB.serverTyp.SQLSERVER, .source = server, .db = datenbank}
        If anmeldung = "S" Then
            conn.SetConn("Data Source=" & server & ";Initial Catalog=" & datenbank & ";Password=" & passwort & ";")
        Else
            conn.SetConn("Data Source=" & server & ";Initial Catalog=" & datenbank & ";Integrated Security=SSPI;")
        End If
        Try
            conn.getConnection()
            conn.CloseConn()
        Catch ex As Exception
            MsgBox("Die Datenbank '" & datenbank & "' auf dem SQL Server '" & server & "' kann nicht geöffnet werden: " & ex.Message, MsgBoxStyle.Exclamation, header)
            Return Nothing
        End Try
        Return conn
    End Function

End Module

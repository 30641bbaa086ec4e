Imports System.Data.Common

''' <summary>
''' Login to an inventory file: builds the OLE DB connection string of its provider and the clsConn for it.
''' </summary>
Friend Class clsLogin

    Private ReadOnly conn As New clsConn
    Private ReadOnly connStr As String

    ''' <summary>
    ''' unbenutzt3, unbenutzt6 to unbenutzt8 are not read; the callers pass "", "", False, False.
    ''' </summary>
    Friend Sub New(benutzer As String, passwort As String, unbenutzt3 As String, dbPfad As String, provider As providerFactory.AdoNetProvider,
                   Optional unbenutzt6 As String = "", Optional unbenutzt7 As Boolean = False, Optional unbenutzt8 As Boolean = False)
        Dim csb As New DbConnectionStringBuilder
        If provider = providerFactory.AdoNetProvider.OLEDB Then
            csb("Provider") = "Microsoft.ACE.OLEDB.12.0"
        Else
            csb("Provider") = "Microsoft.Jet.OLEDB.4.0"
        End If
        csb("Data Source") = dbPfad
        csb("User ID") = benutzer
        csb("Jet OLEDB:Database Password") = passwort
        connStr = csb.ConnectionString

        conn.server = HPRDB.serverTyp.ACCESS
        conn.db = dbPfad
        conn.source = dbPfad
        conn.Provider = provider
        conn.SetConn(connStr)
    End Sub

    ''' <summary>
    ''' The connection to the file, ready to use (not yet open).
    ''' </summary>
    Friend Function GetConn() As clsConn
        Return conn
    End Function

    ''' <summary>
    ''' The OLE DB connection string, e.g. "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\a.mdb;User ID=admin;…".
    ''' </summary>
    Friend Function GetConnStr() As String
        Return connStr
    End Function

End Class

''' <summary>
''' Kinds of inventory database, the provider of a file, the inventory password and the check whether a file is a
''' NORRERIO inventory.
''' </summary>
Module HPRDB

    ''' <summary>
    ''' ACCESS: an inventory file (.mdb/.accdb). SQLSERVER: an inventory on a server (clsConn.source is the server,
    ''' clsConn.db the database).
    ''' </summary>
    Friend Enum serverTyp
        ACCESS
        SQLSERVER
    End Enum

    ''' <summary>
    ''' Provider per file extension; frmBestand_Load maps "mdb" to JET and "accdb" to OLEDB.
    ''' </summary>
    Friend ReadOnly provider As New providerZuordnung

    ''' <summary>
    ''' Extension (without dot, any case) to provider. Add replaces an extension already there, so a second
    ''' frmBestand_Load finds the map as it left it.
    ''' </summary>
    Friend Class providerZuordnung
        Private ReadOnly zuordnung As New Dictionary(Of String, providerFactory.AdoNetProvider)(StringComparer.OrdinalIgnoreCase)

        Friend Sub Add(prov As providerFactory.AdoNetProvider, extension As String)
            zuordnung(extension) = prov
        End Sub

        ''' <summary>
        ''' The provider mapped to the extension; JET for an extension that is not mapped.
        ''' </summary>
        Friend Function getProvider(extension As String) As providerFactory.AdoNetProvider
            Dim prov As providerFactory.AdoNetProvider = providerFactory.AdoNetProvider.JET
            zuordnung.TryGetValue(extension, prov)
            Return prov
        End Function
    End Class

    ''' <summary>
    ''' The provider for an inventory file, from its extension: "C:\Daten\a.accdb" gives OLEDB once frmBestand_Load has
    ''' filled <see cref="provider"/>.
    ''' </summary>
    Friend Function getProvider(dbPath As String) As providerFactory.AdoNetProvider
        Return provider.getProvider(IO.Path.GetExtension(dbPath).TrimStart("."c))
    End Function

    ''' <summary>
    ''' Password of the inventory files for clsLogin. The stand-in files carry none, so it is empty.
    ''' </summary>
    Friend Function hppw() As String
        Return ""
    End Function

    ''' <summary>
    ''' Tells from a file's tables whether it is an inventory that this program reads. Key "ret": 0 a NORRERIO 5/6
    ''' inventory, 1 a NORRERIO 4 inventory, 2 anything else; key "message": the reason.
    ''' Rule: every NORRERIO inventory has the tables Mandant and Person. From NORRERIO 5 on it also has Syspar with a
    ''' 'Release' code whose leading number is 5 or more (e.g. "6.0.3"), and the result table PersErg. Mandant and
    ''' Person without such a Release give 1; a file that cannot be opened as a database, or lacks Mandant, Person or
    ''' PersErg, gives 2.
    ''' </summary>
    Friend Function isNORRERIO6ValidDB(dbPath As String) As Collection
        Dim ret As New Collection
        Dim conn As clsConn = Nothing
        Try
            conn = New clsLogin("admin", hppw, "", dbPath, getProvider(dbPath)).GetConn
            Dim tabellen As New List(Of String)
            For Each dr As DataRow In conn.getConnection.GetSchema("Tables").Rows
                tabellen.Add(CStr(dr("TABLE_NAME")).ToLower)
            Next

            Dim fehlt As New List(Of String)
            For Each name As String In {"Mandant", "Person"}
                If Not tabellen.Contains(name.ToLower) Then fehlt.Add(name)
            Next
            If fehlt.Count = 0 Then
                Dim release As String = ""
                If tabellen.Contains("syspar") Then
                    Dim dt As DataTable = New clsMultiDS("SELECT * FROM Syspar WHERE Code='Release'", "Syspar", conn, False, Nothing, True).DataTable("Syspar")
                    If dt.Rows.Count > 0 Then release = dt.Rows(0)("Wert") & ""
                End If
                If Val(release) < 5 Then
                    ret.Add(1S, "ret")
                    ret.Add("Kein Release ab 5 in der Tabelle Syspar: NORRERIO-4 Datenbank", "message")
                    Return ret
                End If
                If Not tabellen.Contains("perserg") Then fehlt.Add("PersErg")
            End If

            If fehlt.Count > 0 Then
                ret.Add(2S, "ret")
                ret.Add("Fehlende Tabelle(n): " & String.Join(", ", fehlt), "message")
            Else
                ret.Add(0S, "ret")
                ret.Add("", "message")
            End If

        Catch ex As Exception
            ret = New Collection
            ret.Add(2S, "ret")
            ret.Add(ex.Message, "message")
        Finally
            If conn IsNot Nothing Then conn.CloseConn()
        End Try
        Return ret
    End Function

End Module

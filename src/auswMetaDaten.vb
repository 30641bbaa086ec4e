' Builds one Metadaten row for each of the two database files, describing folder, name, owner,
' creation and change times, size and the Release value from SysPar. doAuswMetaDaten fills a row
' for the previous-year connection and then for the current one, and adds a row only when its file
' exists.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Module auswMetaDaten

    Friend Function doAuswMetaDaten(ByVal ds As ds, ByVal connVJ As clsConn, ByVal connAkt As clsConn) As ds
       
        Dim rowvj As ds.MetadatenRow = ds.Metadaten.NewMetadatenRow
        Dim rowAkt As ds.MetadatenRow = ds.Metadaten.NewMetadatenRow
        rowvj = metaToRow(rowvj, connVJ)
        If rowvj IsNot Nothing Then

            ds.Metadaten.Rows.Add(rowvj)

        End If

        rowAkt = metaToRow(rowAkt, connAkt)

        If rowAkt IsNot Nothing Then

            ds.Metadaten.Rows.Add(rowAkt)

        End If
        Return ds
    End Function

    Private Function metaToRow(ByVal row As ds.MetadatenRow, ByVal conn As clsConn) As ds.MetadatenRow
        ' conn.db is used as a file path; a missing file yields Nothing and that side gets no row.
        Dim fileinfo As New FileInfo(conn.db)
        If fileinfo.Exists Then
            row.Pfad = fileinfo.DirectoryName
            row.Name = fileinfo.Name
            row.Besitzer = GetFileOwner(fileinfo)
            row.Erstellt = fileinfo.CreationTime.ToString("dd.MM.yyyy HH:mm:ss")
            row.Geaendert = fileinfo.LastWriteTime.ToString("dd.MM.yyyy HH:mm:ss")
            ' Divides by 1000 twice, so 2,500,000 bytes give 2.5 and "2.5 MB"; a result that
            ' rounds to zero under "#.##" formats as an empty number before " MB".
            Dim groesse As Double = fileinfo.Length / 1000 / 1000
            row.Groesse = groesse.ToString("#.##") & " MB"
            row.Version = getVersion(conn)
            Return row
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Reads the owner from the file's access control list; any failure, such as missing rights,
    ''' gives "".
    ''' </summary>
    Private Function GetFileOwner(info As FileInfo) As String
        Try

            Dim security As FileSecurity = info.GetAccessControl()
            Dim Owner As NTAccount = security.GetOwner(GetType(NTAccount))
            Return Owner.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' A null connection, no SysPar row with code 'Release' (Rows(0) throws) or any query error
    ''' gives "".
    ''' </summary>
    Private Function getVersion(ByVal conn As clsConn) As String
        Try
            If conn Is Nothing Then Return ""
            Dim mds As New clsMultiDS("SELECT * FROM SysPar WHERE code='Release'", "Syspar", conn, False, Nothing, False)
            Dim row As DataRow = mds.DataTable("Syspar").Rows(0)
            getVersion = row.Item("wert").ToString
            mds = Nothing
        Catch ex As Exception
            Return ""
        End Try

    End Function
End Module

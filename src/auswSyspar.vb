Module auswSyspar

    ''' <summary>
    ''' Always appends a new row and never updates one, so a repeated code leaves duplicates;
    ''' getSysparDS returns the first.
    ''' </summary>
    Friend Function setSysparDS(ByVal ds As ds, ByVal code As String, ByVal wert As String) As ds
        Dim dr As DataRow
        Dim dt As DataTable = ds.Tables("syspar")

        dr = dt.NewRow
        dt.Rows.Add(dr)

        dr("code") = code
        dr("wert") = wert

        Return ds
    End Function

    Friend Function getSysparDS(ByVal ds As ds, ByVal code As String) As String
        Dim dr() As DataRow
        Dim dt As DataTable = ds.Tables("syspar")

        dr = dt.Select("code='" & code & "'")
        ' A code with no row yields an empty string.
        If dr.Length = 0 Then
            Return ""
        Else
            Return dr(0)("wert")
        End If

    End Function

End Module

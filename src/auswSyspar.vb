Module auswSyspar

    ''' <summary>
    ''' Appends a row for a new code; a code that already has a row gets the new value there,
    ''' which getSysparDS then returns.
    ''' </summary>
    Friend Function setSysparDS(ByVal ds As ds, ByVal code As String, ByVal wert As String) As ds
        Dim dr As DataRow
        Dim dt As DataTable = ds.Tables("syspar")

        Dim vorhanden() As DataRow = dt.Select("code='" & code & "'")
        If vorhanden.Length > 0 Then
            dr = vorhanden(0)
        Else
            dr = dt.NewRow
            dt.Rows.Add(dr)
        End If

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

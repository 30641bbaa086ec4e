''' <summary>
''' Reads the calculation bases (Rechengrundlagen) of a valuation template in both inventory forms.
''' NORRERIO 6 (Syspar aktVorlage60): one row per template in Rechengrundlagen (column Bewertungsverfahren) and the
''' general bases in the first row of RechengrundlagenAllgemein, one column per code.
''' NORRERIO 5 (Syspar aktVorlage): one row per code and template in RGVorlagen (Vorlage, Code, Wert) and the
''' general bases as Code/Wert rows in Syspar.
''' </summary>
Module Norrerio5Kompatibel

    ''' <summary>
    ''' Display name of a template: the short names of NORRERIO 5 become the names of NORRERIO 6 ("PUC" gives
    ''' "IFRS (IAS 19) Anwartschaftsbarwertverfahren"); any other name is returned as it is.
    ''' </summary>
    Friend Function RGVorlage2Show(vorlage As String) As String
        Select Case vorlage
            Case "BilMoG"
                Return "HGB Anwartschaftsbarwertverfahren (PUC)"
            Case "PUC", "IFRS"
                Return "IFRS (IAS 19) Anwartschaftsbarwertverfahren"
            Case Else
                Return vorlage
        End Select
    End Function

    ''' <summary>
    ''' NORRERIO 6 form: the bases of the template as text, keyed by column name (the codes that auswRGAllgemein
    ''' compares, e.g. "Stichtag", "RechnungsZinsVers", "flukPension"). The general bases come first and win over a
    ''' template column of the same name. A NULL is left out, so the caller's default stands for it. With
    ''' sqlBestand &gt; -1 only rows of that SQL Server inventory count.
    ''' </summary>
    Friend Function getSysParRGAllItems60(vorlage As String, conn As clsConn, sqlBestand As Integer) As Collection
        Dim ret As New Collection
        Dim offen As Boolean = Not conn.isClosed
        Dim mds As New clsMultiDS("SELECT * FROM RechengrundlagenAllgemein", "RechengrundlagenAllgemein", conn, False, Nothing, True)
        mds.Add("SELECT * FROM Rechengrundlagen", "Rechengrundlagen", False, Nothing, offen)

        Dim allgemein As DataRow() = zeilenDesBestands(mds.DataTable("RechengrundlagenAllgemein"), sqlBestand)
        If allgemein.Length > 0 Then spaltenHinzu(ret, allgemein(0))
        For Each dr As DataRow In zeilenDesBestands(mds.DataTable("Rechengrundlagen"), sqlBestand)
            If String.Equals(dr("Bewertungsverfahren") & "", vorlage, StringComparison.OrdinalIgnoreCase) Then
                spaltenHinzu(ret, dr)
                Exit For
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' NORRERIO 5 form: the template's codes from RGVorlagen, then the Syspar codes the template does not hold, each
    ''' with its Wert as text (a NULL Wert is left out). With sqlBestand &gt; -1 only rows of that SQL Server
    ''' inventory count.
    ''' </summary>
    Friend Function getSysParRGAllItems(vorlage As String, conn As clsConn, sqlBestand As Integer) As Collection
        Dim ret As New Collection
        Dim offen As Boolean = Not conn.isClosed
        Dim mds As New clsMultiDS("SELECT * FROM RGVorlagen", "RGVorlagen", conn, False, Nothing, True)
        mds.Add("SELECT * FROM Syspar", "Syspar", False, Nothing, offen)

        For Each dr As DataRow In zeilenDesBestands(mds.DataTable("RGVorlagen"), sqlBestand)
            If String.Equals(dr("Vorlage") & "", vorlage, StringComparison.OrdinalIgnoreCase) Then codeHinzu(ret, dr)
        Next
        For Each dr As DataRow In zeilenDesBestands(mds.DataTable("Syspar"), sqlBestand)
            codeHinzu(ret, dr)
        Next
        Return ret
    End Function

    Private Function zeilenDesBestands(dt As DataTable, sqlBestand As Integer) As DataRow()
        If sqlBestand < 0 OrElse Not dt.Columns.Contains("SQLBestand") Then Return dt.Select()
        Return dt.AsEnumerable().Where(Function(dr) Not IsDBNull(dr("SQLBestand")) AndAlso CInt(dr("SQLBestand")) = sqlBestand).ToArray()
    End Function

    Private Sub spaltenHinzu(col As Collection, dr As DataRow)
        For Each c As DataColumn In dr.Table.Columns
            Select Case c.ColumnName.ToLower
                Case "id", "sqlbestand", "bewertungsverfahren"
                Case Else
                    If Not IsDBNull(dr(c)) AndAlso Not col.Contains(c.ColumnName) Then col.Add(dr(c) & "", c.ColumnName)
            End Select
        Next
    End Sub

    Private Sub codeHinzu(col As Collection, dr As DataRow)
        Dim code As String = dr("Code") & ""
        If code <> "" AndAlso Not IsDBNull(dr("Wert")) AndAlso Not col.Contains(code) Then col.Add(dr("Wert") & "", code)
    End Sub

End Module

''' <summary>
''' Valuation templates (Bewertungsverfahren) of the inventory behind norrerio5Conn, read once: the current template
''' (Syspar aktVorlage60) and a client's own template (Mandant.bewertungsverfahren, where the inventory has it).
''' </summary>
Friend Class cache

    Private aktVorlage As String
    Private vorlageMandant As Dictionary(Of Long, String)

    Friend Function getCachedAktVorlage() As String
        If aktVorlage Is Nothing Then aktVorlage = Settings.getAktVorlage()
        Return aktVorlage
    End Function

    ''' <summary>
    ''' The client's template, or the current template when the client has none.
    ''' </summary>
    Friend Function getAktVorlageMandant(mid As Long) As String
        If vorlageMandant Is Nothing Then
            vorlageMandant = New Dictionary(Of Long, String)
            Dim dt As DataTable = New clsMultiDS("SELECT * FROM Mandant", "Mandant", norrerio5Conn, False, Nothing, Not norrerio5Conn.isClosed).DataTable("Mandant")
            If dt.Columns.Contains("bewertungsverfahren") Then
                For Each dr As DataRow In dt.Rows
                    If dr("bewertungsverfahren") & "" <> "" Then vorlageMandant(CLng(dr("id"))) = CStr(dr("bewertungsverfahren"))
                Next
            End If
        End If
        If vorlageMandant.ContainsKey(mid) Then Return vorlageMandant(mid)
        Return getCachedAktVorlage()
    End Function

End Class

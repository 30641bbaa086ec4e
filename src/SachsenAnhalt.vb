''' <summary>
''' Saxony-Anhalt. The general age stays 65 up to birth year 1953 and then rises by 2 months per
''' year, with 1963 at 66 years 9 months and 67 from 1964. Firefighters in active service keep the
''' fixed age of 60. The rounded firefighter age of 60 and the limits come from Bremen.
''' </summary>
Public Class SachsenAnhalt
    Inherits Bremen
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Sachsen-Anhalt"
    End Function

    ''' <summary>
    ''' Months on top of 65 by birth year: 0 up to 1953, 2 per year from 1954 to 1962 (1962 gives
    ''' 18), 21 for 1963 and 24 from 1964.
    ''' </summary>
    Private Function getAnhebungMonate(ByVal gebjahr As Integer) As Integer
        Select Case gebjahr
            Case Is < 1954
                Return 0
            Case Is < 1963
                Return (gebjahr - 1953) * 2
            Case 1963
                Return 21
            Case Else
                Return 24
        End Select
    End Function

    ''' <summary>
    ''' A zulage starting with "Feuer" gives 60 years flat. Otherwise 65 years plus the months
    ''' above, for example born 15.03.1960 at 66 years 2 months gives 01.06.2026. zulage must not be
    ''' Nothing.
    ''' </summary>
    Public Shadows Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        If zulage.StartsWith("Feuer") Then Return Bund.getEintrittsDatum(gebDat, 60, 0)
        Dim monate As Integer = getAnhebungMonate(gebDat.Year)
        Return Bund.getEintrittsDatum(gebDat, 65 + monate \ 12, monate Mod 12)
    End Function

    ''' <summary>
    ''' Whole-year age, rounded from the table above like the other states (7 or more months round
    ''' up): up to 1956 it is 65, from 1957 to 1962 it is 66, and from 1963 it is 67.
    ''' </summary>
    Public Shadows Function getRentenEintrittsDatumGerundet(ByVal gebDat As Date) As Integer _
    Implements Bundesland.getRentenEintrittsDatumGerundet
        Dim gJ As Integer = gebDat.Year
        If gJ < 1957 Then
            Return 65
        ElseIf gJ < 1963 Then
            Return 66
        Else
            Return 67
        End If
    End Function
End Class

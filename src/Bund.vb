''' <summary>
''' The federal rule set, also used for unknown state names. Everything but the name and the
''' rounded firefighter age comes from Bremen, whose tables are the federal ones: general age 65
''' raised to 67, firefighters 60 raised to 62 from birth year 1952.
''' </summary>
Public Class Bund
    Inherits Bremen
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Bund"
    End Function

    ''' <summary>
    ''' Whole-year firefighter age by birth year, rounded from the firefighter table the same way
    ''' getRentenEintrittsDatumGerundet rounds the general one: up to 1952 it is 60, from 1953 to
    ''' 1961 it is 61, and from 1962 it is 62. laufbahn is not read. A string that IsDate rejects
    ''' returns 0.
    ''' </summary>
    Public Shadows Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        If Not IsDate(gebdat) Then Return 0
        Dim gJ As Integer = CDate(gebdat).Year
        If gJ < 1953 Then
            Return 60
        ElseIf gJ < 1962 Then
            Return 61
        Else
            Return 62
        End If
    End Function

    ''' <summary>
    ''' The start date for an age in years and months, used by the states with tables of their
    ''' own. Years are added before months. A birth on the 1st keeps the 1st; any other day moves
    ''' to the 1st of the following month. For example, born 15.03.1960 at 60 years 3 months gives
    ''' 01.07.2020.
    ''' </summary>
    Friend Shared Function getEintrittsDatum(ByVal gebDat As Date, ByVal jahre As Integer, ByVal monate As Integer) As Date
        getEintrittsDatum = DateAdd(DateInterval.Year, jahre, gebDat)
        If monate > 0 Then getEintrittsDatum = DateAdd(DateInterval.Month, monate, getEintrittsDatum)
        If gebDat.Day <> 1 Then
            getEintrittsDatum = DateAdd(DateInterval.Month, 1, getEintrittsDatum)
            getEintrittsDatum = DateSerial(getEintrittsDatum.Year, getEintrittsDatum.Month, 1)
        End If
    End Function
End Class

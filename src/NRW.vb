''' <summary>
''' North Rhine-Westphalia. Firefighters: 60 for birth years before 1968, raised by 3 months per
''' year to 61 from 1971. The general rules come from Bremen.
''' </summary>
Public Class NRW
    Inherits Bremen
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Nordrhein-Westfalen"
    End Function

    ''' <summary>
    ''' A zulage starting with "Feuer" uses the firefighter table here, for example born 15.03.1970
    ''' at 60 years 9 months gives 01.01.2031. Other values use the general table of Bremen. zulage
    ''' must not be Nothing.
    ''' </summary>
    Public Shadows Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        If Not zulage.StartsWith("Feuer") Then Return MyBase.getRentenEintrittsDatumEcht(gebDat, zulage, rg45DJ)
        Select Case gebDat.Year
            Case Is < 1968
                Return Bund.getEintrittsDatum(gebDat, 60, 0)
            Case 1968
                Return Bund.getEintrittsDatum(gebDat, 60, 3)
            Case 1969
                Return Bund.getEintrittsDatum(gebDat, 60, 6)
            Case 1970
                Return Bund.getEintrittsDatum(gebDat, 60, 9)
            Case Else
                Return Bund.getEintrittsDatum(gebDat, 61, 0)
        End Select
    End Function

    ''' <summary>
    ''' Whole-year firefighter age, rounded from the table above: up to 1969 it is 60, from 1970 it
    ''' is 61. laufbahn is not read. A string that IsDate rejects returns 0.
    ''' </summary>
    Public Shadows Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        If Not IsDate(gebdat) Then Return 0
        If CDate(gebdat).Year < 1970 Then Return 60
        Return 61
    End Function
End Class

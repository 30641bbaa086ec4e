''' <summary>
''' Lower Saxony. Firefighters in active service keep the fixed age of 60, with no raise, so the
''' exact firefighter date differs from Bremen; everything else, including the rounded firefighter
''' age of 60, comes from Bremen.
''' </summary>
Public Class NDS
    Inherits Bremen
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Niedersachsen"
    End Function

    ''' <summary>
    ''' A zulage starting with "Feuer" gives 60 years flat, for example born 15.03.1960 gives
    ''' 01.04.2020. Other values use the general table of Bremen. zulage must not be Nothing.
    ''' </summary>
    Public Shadows Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        If zulage.StartsWith("Feuer") Then Return Bund.getEintrittsDatum(gebDat, 60, 0)
        Return MyBase.getRentenEintrittsDatumEcht(gebDat, zulage, rg45DJ)
    End Function
End Class

''' <summary>
''' Uses the federal rule set of Bund unchanged; only the name differs.
''' </summary>
Public Class MeckPom
    Inherits Bund
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Mecklenburg-Vorpommern"
    End Function
End Class

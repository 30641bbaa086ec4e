''' <summary>
''' Uses the federal rule set of Bund unchanged; only the name differs.
''' </summary>
Public Class SH
    Inherits Bund
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Schleswig-Holstein"
    End Function
End Class

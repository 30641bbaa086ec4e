''' <summary>
''' Uses the federal rule set of Bund unchanged; only the name differs.
''' </summary>
Public Class Hamburg
    Inherits Bund
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Hamburg"
    End Function
End Class

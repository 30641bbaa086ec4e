''' <summary>
''' Uses the federal rule set of Bund unchanged; only the name differs.
''' </summary>
Public Class RheinlandPfalz
    Inherits Bund
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Rheinland-Pfalz"
    End Function
End Class

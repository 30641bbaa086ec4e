''' <summary>
''' Uses the federal rule set of Bund unchanged; only the name differs.
''' </summary>
Public Class Thueringen
    Inherits Bund
    Implements Bundesland

    Public Shadows Function getName() As String Implements Bundesland.getName
        Return "Thüringen"
    End Function
End Class

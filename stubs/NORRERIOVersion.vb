' Stand-in for the NORRERIO version class that the report footer takes (FastReportViewer.FRViewer.setFooter).

''' <summary>Versionsangabe für die Fußzeile eines Berichtes.</summary>
Public Class NORRERIOVersion

    ''' <summary>Die Programmversion.</summary>
    Public ReadOnly Property version As String
    ''' <summary>Zweite Angabe (vom Aufrufer "-").</summary>
    Public ReadOnly Property p2 As String
    ''' <summary>Dritte Angabe (vom Aufrufer "-").</summary>
    Public ReadOnly Property p3 As String

    ''' <param name="version">Die Programmversion.</param>
    ''' <param name="p2">Zweite Angabe.</param>
    ''' <param name="p3">Dritte Angabe.</param>
    Public Sub New(version As String, p2 As String, p3 As String)
        Me.version = version
        Me.p2 = p2
        Me.p3 = p3
    End Sub

    ''' <summary>Die drei Angaben, wie die Fußzeile sie zeigt.</summary>
    Public Overrides Function ToString() As String
        Return "Version " & version & " / " & p2 & " / " & p3
    End Function
End Class

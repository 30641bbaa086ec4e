' Stand-in for the report component FastReport.Report that the form designer (frmBestand) creates.
Imports System.ComponentModel

Namespace FastReport

    ''' <summary>Berichtskomponente mit den Eigenschaften, die der Designer setzt.</summary>
    Public Class Report
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>Ob der Bericht neu aufgebaut werden muss.</summary>
        Public Property NeedRefresh As Boolean
        ''' <summary>Die Berichtsdefinition als Text (aus den Ressourcen des Formulars).</summary>
        Public Property ReportResourceString As String
        ''' <summary>Freie Zusatzangabe.</summary>
        Public Property Tag As Object

        ''' <summary>Beginn der Initialisierung durch den Designer.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Ende der Initialisierung durch den Designer.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

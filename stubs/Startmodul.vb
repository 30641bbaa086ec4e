' Stand-in for the maker's licence checker (Startmodul and the class lizenz): it always refuses.
' No key, setting or date passes it; the flags a licence would grant keep their unlicensed values.

''' <summary>
''' Licence check of the program. This stand-in knows no valid licence.
''' </summary>
Public Module Startmodul

    Public Enum licenceState
        ok
        abgelaufen
        falscherBaustein
        ungültig
    End Enum

    ''' <summary>
    ''' Freischaltung der Exportfunktion (Menü Export); nur eine Lizenz setzt sie.
    ''' </summary>
    Public exportfunktion As Boolean = False

    ''' <summary>
    ''' Prüft einen Lizenzschlüssel für das Modul. Jeder Schlüssel ist hier ungültig.
    ''' </summary>
    Public Function doCheckLicence(licence As String, modul As Integer) As licenceState
        Return licenceState.ungültig
    End Function

    ''' <summary>
    ''' Prüft die Eingabe im Lizenzfenster und meldet das Ergebnis. Hier wird jede Eingabe abgelehnt.
    ''' </summary>
    Public Function checkLicenceEingabe(txtLicence As TextBox, txtName As TextBox, txtFirma As TextBox,
                                        produkt As String, modul As Integer) As Boolean
        MsgBox("Diese Lizenz ist für " & produkt & " nicht gültig.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
        Return False
    End Function

End Module

''' <summary>
''' Die Lizenz des Programms; der Stand-in hat keine.
''' </summary>
Public Class lizenz
End Class

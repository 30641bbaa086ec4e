''' <summary>
''' Product constants, registry paths and version lookups shared across the program. The registry
''' subkeys are relative paths, and the caller picks the root hive.
''' </summary>
Module Baustein
    ''' <summary>
    ''' IDs für das Produkt
    ''' </summary>
    Friend Const productID As String = "HPRB", productShortName As String = "HPRB"

    Friend Const regCompanyKey As String = "QUALELIO Information GmbH", productLongName As String = "QUALELIO Pensionsrückstellung Bestandsanalyse"

    ''' <summary>
    ''' Registry SubKey, wenn Bundesweit installiert ist
    ''' </summary>
    Friend Const currentUserSubKey As String = "Software\Qualelio Information GmbH\NORRERIO5BA\Application"

    ''' <summary>
    ''' Registry SubKey, wenn für alle Nutzer installiert ist
    ''' </summary>
    Friend Const allUserSubKey As String = ".DEFAULT\" & currentUserSubKey

    ''' <summary>
    ''' Registry SubKey, wenn für alle Maschinen installiert ist
    ''' </summary>
    Friend Const allLocalMachineKey As String = currentUserSubKey
    Friend Const glob_BilMoG As Boolean = True

    ''' <summary>
    ''' Globale Eigenschaften des Sharebasistyps. Muss zusätzliche in getHeaderString auf einen String mapped werden
    ''' </summary>
    Friend globBaustein As Integer = 1

    ''' <summary>
    ''' Der Header als StringRepräsentation des sharebased basistypen
    ''' </summary>
    Friend header As String = "QUALELIO Bestandsanalyse"
    Friend kompatibelZuNorrerio4Runden As Boolean = False
    ''' <summary>
    ''' Written only by getNORRERIOVersion. It stays Nothing until that runs, and the early return there
    ''' leaves it unchanged.
    ''' </summary>
    Friend maxNORRERIOVersion As String

    ''' <summary>
    ''' Der AuthMode der SQL-Verbindung
    ''' </summary>
    Friend sqlAuthMode As String

    ''' <summary>
    ''' Das frmMain der Anwendung.
    ''' </summary>
    Friend frmMain As frmBestand


    Friend Const mandantSelectName As String = "Name", mandantSelectNr As String = "Nummer"

    Friend Sub ausbauStufe(ByVal LicenceClass As lizenz)

    End Sub

    Function getRelease() As String
        Dim freigabeSchluessel As String = "5"

        With My.Application.Info.Version
            getRelease = .Major & "." & freigabeSchluessel & "." & .Build & "." & .Revision

        End With

    End Function

    ''' <summary>
    ''' Checks three executables under Settings.norrerio5ApplicationPath. The first found returns its
    ''' version at once. Of the other two, the last one checked wins, because it overwrites
    ''' maxNORRERIOVersion.
    ''' </summary>
    Friend Function getNORRERIOVersion() As String

        If IO.File.Exists(Settings.norrerio5ApplicationPath & "\NORRERIO6.exe") Then
            Dim vi As System.Diagnostics.FileVersionInfo
            vi = System.Diagnostics.FileVersionInfo.GetVersionInfo(Settings.norrerio5ApplicationPath & "\NORRERIO6.exe")
            getNORRERIOVersion = vi.FileVersion
            Exit Function
        End If

        If IO.File.Exists(Settings.norrerio5ApplicationPath & "\NORRERIO5.exe") Then
            Dim vi As System.Diagnostics.FileVersionInfo
            vi = System.Diagnostics.FileVersionInfo.GetVersionInfo(Settings.norrerio5ApplicationPath & "\NORRERIO5.exe")
            maxNORRERIOVersion = vi.FileVersion
            If maxNORRERIOVersion.StartsWith("5.0.") Then
                maxNORRERIOVersion = maxNORRERIOVersion.Replace("5.0.", "5.5.")
            End If
        End If

        If IO.File.Exists(Settings.norrerio5ApplicationPath & "\NORRERIO5.6.exe") Then
            Dim vi As System.Diagnostics.FileVersionInfo
            vi = System.Diagnostics.FileVersionInfo.GetVersionInfo(Settings.norrerio5ApplicationPath & "\NORRERIO5.6.exe")
            maxNORRERIOVersion = vi.FileVersion
            If maxNORRERIOVersion.StartsWith("5.0.") Then
                maxNORRERIOVersion = maxNORRERIOVersion.Replace("5.0.", "5.5.")
            End If
        End If

        ' No version found, or one that does not read as a dotted version, is replaced by "5.5".
        If Not Version.TryParse(maxNORRERIOVersion, Nothing) Then
            maxNORRERIOVersion = "5.5"
        End If
        Return maxNORRERIOVersion

    End Function
End Module

Imports FastReport
Imports FastReportViewer

Module CRXPrint

#Region "crystalportierung"
    ''' <summary>
    ''' Viewer last passed to showReport; closeCRX clears it, so it is still Nothing until
    ''' showReport has run once.
    ''' </summary>
    Private frxViewer As FRViewer = Nothing

    ''' <summary>Parameter des Berichtes aus dem Datensatz auslesen und setzen. 
    ''' ACHTUNG: für aktuelle Berichtsnamen mit '.' müssen diese hier mit '.' und in der Datei reportparam.xml werden.</summary>
    ''' <param name="viewer">Der Viewer, in dem der aktuelle Bericht angezeigt wird.</param>
    ''' <returns>False in Fehlerfall</returns>
    Private Function putReportParams(viewer As FRViewer) As Boolean
        Dim paramName As String = Nothing
        ' The system values are read once before the loop and outside the Try, so a failure here
        ' bypasses the message handling below; the AKT, VJ, VJTEXT, AKTTEXT, BESTAND1 and BESTAND2
        ' cases reuse them.
        Dim akt As String = getSysparDS(Baustein.frmMain.globDS, "akt")
        Dim vj As String = getSysparDS(Baustein.frmMain.globDS, "vj")
        Dim bestand1 As String = getSysparDS(Baustein.frmMain.globDS, "bestand1")
        Dim bestand2 As String = getSysparDS(Baustein.frmMain.globDS, "bestand2")
        Try
            'die über die Datei reportParam.xml ermittelten Parameter setzen
            If viewer.getParams.Count > 0 Then
                For Each paramName In viewer.getParams
                    ' Matching is on the upper-cased name, so a report parameter spelled 'Akt' or
                    ' 'akt' lands in Case "AKT"; the mixed-case literals below are upper-cased so
                    ' they can match the same way.
                    Select Case UCase(paramName)
                        'die Spezialparameter
                        Case "SEITENZAHL", "DRUCKDATUM"
                            ' Page number and print date are switched off by passing False.
                            viewer.setParam(paramName, False)
                        Case "VERSION"
                            viewer.setParam(paramName, My.Application.Info.Version.ToString())
                        Case "HEADLINE"
                            viewer.setParam(paramName, "")
                        Case "JAHR"
                            'ignore
                        Case "AKT"
                            viewer.setParam(paramName, akt)
                        Case "VJ"
                            viewer.setParam(paramName, vj)
                        Case "VJTEXT"
                            ' A non-blank benennung1 wins; otherwise the label depends on whether
                            ' the two years differ, e.g. akt "2024" and vj "2023" gives "Vorjahr",
                            ' while equal values mean two stocks of one year and give "Bestand 1".
                            If benennung1.Trim.Length > 0 Then
                                viewer.setParam(paramName, benennung1)
                            Else
                                If akt <> vj Then
                                    viewer.setParam(paramName, "Vorjahr")
                                Else
                                    viewer.setParam(paramName, "Bestand 1")
                                End If
                            End If
                        Case "AKTTEXT"
                            ' Same rule as VJTEXT, using benennung2 and the labels for the current
                            ' year or the second stock.
                            If benennung2.Trim.Length > 0 Then
                                viewer.setParam(paramName, benennung2)
                            Else
                                If akt <> vj Then
                                    viewer.setParam(paramName, "akt. Jahr")
                                Else
                                    viewer.setParam(paramName, "Bestand 2")
                                End If
                            End If
                        Case "BESTAND1"
                            viewer.setParam(paramName, bestand1)
                        Case "BESTAND2"
                            viewer.setParam(paramName, bestand2)
                        Case "UEBERSCHRIFT"
                            ' Free text entered on the main form is passed through unchanged.
                            viewer.setParam(paramName, Baustein.frmMain.txtUeberschrift.Text)
                        Case "BEMERKUNG"
                            viewer.setParam(paramName, Baustein.frmMain.txtBemerkung.Text)
                        Case "vglVerdichtet".ToUpper
                            viewer.setParam(paramName, vglVerdichtet)
                        Case "vglBewegungJePerson".ToUpper
                            viewer.setParam(paramName, vglBewegungJePerson)
                        Case "vglPersonenDaten".ToUpper
                            viewer.setParam(paramName, vglPersonenDaten)
                        Case "vglTeilzeit".ToUpper
                            viewer.setParam(paramName, vglTeilzeit)
                        Case "vglNichtBerechnet".ToUpper
                            viewer.setParam(paramName, vglNichtBerechnet)
                        Case "vglRG".ToUpper
                            viewer.setParam(paramName, vglRG)
                        Case "vglPrognose".ToUpper
                            viewer.setParam(paramName, vglPrognose)
                        Case "vglAltersstruktur".ToUpper
                            viewer.setParam(paramName, vglAltersstruktur)
                        Case "vglRstMandant".ToUpper
                            viewer.setParam(paramName, vglRstMandant)
                        Case "vglBarwertVerlauf".ToUpper
                            viewer.setParam(paramName, vglBarwertVerlauf)
                        Case "USEBW"
                            viewer.setParam(paramName, useBWAkt)
                        Case "konstPraemie".ToUpper
                            viewer.setParam(paramName, vglKonstantePraemie)
                        Case "vglPerioden".ToUpper
                            viewer.setParam(paramName, vglWerteVerbrauch)
                        Case "vglBesonderheiten".ToUpper
                            viewer.setParam(paramName, vglBesonders)
                        Case "vglTechnRentner".ToUpper
                            viewer.setParam(paramName, vglZukuentigeRentner)
                        Case "vglMetadaten".ToUpper
                            viewer.setParam(paramName, vglMetaDaten)
                        Case "vglAnalysePersonen"
                            'ignore
                        Case "anonymisieren".ToUpper
                            viewer.setParam(paramName, Baustein.frmMain.chkAnonymisieren.Checked)
                        Case "differenzen".ToUpper
                            viewer.setParam(paramName, Baustein.frmMain.chkDifferenzen.Checked)
                        Case "ISDEMO"
                            viewer.setParam(paramName, isDemoLizenz)
                        Case "SORTIERUNG"
                            viewer.setParam(paramName, Baustein.frmMain.rbPersNrSortierung.Checked)
                    End Select
                Next
            End If
            'die Footer-Parameter setzen
            viewer.setFooter("Bestandsanalyse",
                             New NORRERIOVersion(My.Application.Info.Version.ToString(), "-", "-"))
            ' Reached only after every listed parameter and the footer were set without an
            ' exception.
            Return True
        Catch ex As Exception
            ' paramName is still Nothing only if the failure came before the loop took its first
            ' name, e.g. while reading the parameter list, so the message then names no parameter.
            If paramName Is Nothing Then
                MsgBox("Fehler beim Bericht: " + ex.Message)
            Else
                MsgBox("Fehler beim Setzen des Parameters '" + paramName + "' für den Bericht: " + ex.Message)
            End If
            ' The user has already seen the message box; False only tells the caller that setting
            ' parameters failed.
            Return False
        End Try
    End Function
    ''' <summary>Crystal 'beenden'</summary>
    Friend Sub closeCRX()
        ' Clears the viewer stored by the latest showReport; called before any showReport, the
        ' field is Nothing.
        frxViewer.clear()
    End Sub
    ''' <summary>Zeigt den aktuellen Bericht im Bericht-Viewer an.
    ''' Datensatze müssen beim Aufruf bereits in frmMain.globDS sein.</summary>
    ''' <param name="ds">Datensatz</param>
    ''' <param name="frxViewer">Der Viewer, in dem diese Druckvorschau angezeigt werden soll.</param>
    Friend Function showReport(ds As ds, ByVal frxViewer As FRViewer) As Boolean
        ' Without a data set nothing is loaded and the module field keeps the previous viewer.
        If ds Is Nothing Then
            Return False
        End If
        ' Stored in the module field so that closeCRX can later clear the same viewer.
        CRXPrint.frxViewer = frxViewer

        'FR
        Baustein.frmMain.lblnfo.Text = "Druckvorschau wird geladen"
        ' Lets the status label repaint before loading and filling the report block the UI thread.
        Application.DoEvents()
        ' Runs outside the Try, so errors while loading the report file or changing its connection
        ' reach the caller instead of becoming False.
        fill_report(ds, frxViewer)
        Try
            frxViewer.showReport()
        Catch ex As Exception
            MsgBox("Fehler beim Anzeigen des Berichtes: " & ex.Message)
            Return False
        Finally
        End Try
        Return True
    End Function

    '''<summary>Daten für Rentenstatistik in den aktuellen Berichts-FR-Report eintragen</summary>
    '''Datensatze müssen beim Aufruf bereits in frmMain.globDS sein.
    Friend Sub fill_report(ds As ds, ByVal frxViewer As FRViewer)
        ' in der Initialisierung .frx laden, wenn das geht
        'framework gibt Fehler, designeransicht nachher leider auch
        frxViewer.loadReport(getProgramData() & "\ReportsPRINOVIK\reportsPRINOVIK.frx") 'muss vorher gemacht werden
        ' The report definition has to be loaded first, because the connection and parameter steps
        ' below act on whatever report the viewer currently holds.
        Application.DoEvents()

        ' Binds the freshly loaded report to the given data set before the parameters are filled
        ' in.
        frxViewer.changeConnection(ds) ' und den Namensgebungskram
        ' Parameters are set last; the False that putReportParams returns on an error is not
        ' checked, so fill_report finishes either way.
        putReportParams(frxViewer)
    End Sub

    ''' <summary>
    ''' When blank or whitespace, VJTEXT and AKTTEXT fall back to year or stock labels in
    ''' putReportParams.
    ''' </summary>
    Friend benennung2 As String = "" 'globale Variable, die vom Scripting aufgezaehlt wird
    Friend benennung1 As String = ""
#End Region

End Module

' Lets the user pick two databases, either Access files (.mdb/.accdb) or SQL Server sources, and
' optionally one client from each, then runs dbVergleich.doAuswertungMandant on them and shows the
' returned dataset in frxViewer, with export to Excel or to one PDF per client. Load restores
' window bounds and the user's choices from My.Settings, checks the licence through
' buildStartScreen and fills the client lists. The lists and text boxes write their values back to
' My.Settings as they change, and FormClosing saves the rest. Paths enter through txtDB1/txtDB2
' and are vetted by isHPRDB before fillCmbMandanten reloads the client lists. The connections in
' dbVergleich.privConn1/privConn2 are shared by the list loading, the SQL Server buttons and the
' analysis, and fillCmbMandanten closes them after each load.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Permissions
Imports System.ComponentModel

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class frmBestand
    ''' <summary>
    ''' Dataset from the latest analysis or total result; showReport, fill_report and the PDF export
    ''' read it, and it is overwritten with whatever an analysis returns, Nothing included, and
    ''' cleared when the form closes.
    ''' </summary>
    Friend globDS As ds = Nothing

#Region "Properties"

#End Region

    ''' <summary>
    ''' Form_Closing
    ''' 
    ''' Sichern der aktuellen Grössen- und -positionseinstellungen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBestand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Errors while saving are skipped line by line, so a failing setting cannot stop the form
        ' from closing.
        On Error Resume Next

        ' Paths, client texts and mode are stored here as well, in addition to the immediate saves
        ' made by the change handlers.
        My.Settings.db1 = Me.txtDB1.Text
        My.Settings.db2 = Me.txtDB2.Text
        My.Settings.mandant1 = Me.cmbMandant1.Text
        My.Settings.mandant2 = Me.cmbMandant2.Text
        My.Settings.useBestand = Me.optBestand.Checked
        My.Settings.useBW = Me.chkNurBW.Checked
        ' Betrachtung des aktuellen Status des Hauptfensters
        Select Case Me.WindowState
            ' A minimized window reports far off-screen coordinates, so nothing is saved and the
            ' bounds from the last save stay in place; Load also rejects positions outside its
            ' limits.
            Case FormWindowState.Minimized
                ' Do Nothing
            Case FormWindowState.Maximized

                ' Abfangen des maximierten Fensters
                Me.WindowState = FormWindowState.Normal
                ' Restoring first makes Height, Width, Top and Left report the normal bounds
                ' instead of the maximized ones; hiding keeps the restore from being seen, and
                ' DoEvents lets the resize take effect before the values are read.
                Me.Visible = False
                Application.DoEvents()
                ' Sichern der Grösse
                My.Settings.frmBestandHeight = Me.Height
                My.Settings.frmBestandWidth = Me.Width
                ' Sichern der Position
                My.Settings.frmBestandTop = Me.Top
                My.Settings.frmBestandLeft = Me.Left

            Case FormWindowState.Normal

                ' Sichern der Grösse
                My.Settings.frmBestandHeight = Me.Height
                My.Settings.frmBestandWidth = Me.Width
                ' Sichern der Position
                My.Settings.frmBestandTop = Me.Top
                My.Settings.frmBestandLeft = Me.Left

        End Select

        ' Settings -> Benutzer speichern
        My.Settings.Save()
        closeCRX()

        frmMain = Nothing

        ' MDI-Child schliessen
        Me.globDS = Nothing
        frmMain = Nothing

    End Sub

    ''' <summary>
    ''' Tastatursteuerung
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBestand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.Control Then

            Select Case e.KeyCode

                Case Keys.D
                    ' Ctrl+D toggles debug mode only when a program database (.pdb) file exists in
                    ' the current directory; the two launch buttons follow the flag in any case,
                    ' so without that file the key merely reapplies the current state.
                    If File.Exists("ZalmeTro.pdb") Then
                        isDebugMode = Not isDebugMode
                    End If
                    Button1.Visible = isDebugMode
                    Button2.Visible = isDebugMode

                Case Keys.E

                Case Keys.F

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Form_Load
    ''' 
    ''' Initiale Formatierung der Textboxen im AUswertungsteil
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBestand_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These global references are set first, because auswerten, mnuExport and the closing code
        ' reach this form's label through frmMain.
        frmMain = Me
        NORRERIO.globFrmBestand = Me
        Try
            ' Upgrade copies the user settings of a previous application version once; the flag
            ' then stops it running again, and any failure is ignored so the form still opens.
            If My.Settings.SettingsUpgraded = False Then
                My.Settings.Upgrade()
                My.Settings.SettingsUpgraded = True
            End If
        Catch ex As Exception

        End Try

        Try
            ' isEntwUmgebung becomes True only when a hosting-process executable sits in the
            ' working directory; any error leaves it False.
            isEntwUmgebung = File.Exists(My.Computer.FileSystem.CurrentDirectory & "\ZalmeTro.vshost.exe")

            Application.DoEvents()
        Catch ex As Exception
            isEntwUmgebung = False
        End Try

        Try

            ' Anordnung des Startfensters entsprechend den gespeicherten Settings
            If (My.Settings.frmBestandTop > -10) And (My.Settings.frmBestandTop < My.Computer.Screen.Bounds.Bottom) Then
                Me.Top = My.Settings.frmBestandTop
            End If
            If (My.Settings.frmBestandLeft > -100) And (My.Settings.frmBestandLeft < My.Computer.Screen.Bounds.Right) Then
                Me.Left = My.Settings.frmBestandLeft
            End If

            Try
                ' A height of 977 or less, or one not below the screen bottom, falls back to 977.
                ' Example with a screen bottom of 1080: a saved 1000 is applied, while 800 and
                ' 1100 both become 977.
                If (My.Settings.frmBestandHeight > 977) And (My.Settings.frmBestandHeight < My.Computer.Screen.Bounds.Bottom) Then
                    Me.Height = My.Settings.frmBestandHeight
                Else
                    Me.Height = 977
                End If
            Catch ex As Exception

            End Try

            Try
                ' A width from 101 up to just below the screen's right edge is applied, and a
                ' wider one is clipped to it, e.g. 2500 becomes 1920 on a 1920-wide screen; 100 or
                ' less keeps the designer's width.
                If (My.Settings.frmBestandWidth > 100) And (My.Settings.frmBestandWidth < My.Computer.Screen.Bounds.Right) Then
                    Me.Width = My.Settings.frmBestandWidth
                ElseIf My.Settings.frmBestandWidth >= My.Computer.Screen.Bounds.Right Then
                    Me.Width = My.Computer.Screen.Bounds.Right
                End If
            Catch ex As Exception

            End Try

            ' Eintragen des Programmpfades in die Registry unter 'HKEY_CURRENT_USER\Software\Qualelio Information GmbH'
            Settings.setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "ZalmeTroApplicPath", applicationPath)

        Catch ex2 As Exception
            MsgBox("Fehler in Zeile 102: " + ex2.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, header)
        End Try

        Try
            ' Pairs each file extension with a provider type in provider before any database is
            ' opened further down.
            provider.Add(providerFactory.AdoNetProvider.JET, "mdb")
            provider.Add(providerFactory.AdoNetProvider.OLEDB, "accdb")
            ' The licence check and title come first; fillPnlStart then restores paths and
            ' options, and their change events may already load the client lists, in which case
            ' the explicit fillCmbMandanten call returns early through its cache. The checked-list
            ' settings are applied last.
            buildStartScreen()
            setBerechtigung()
            fillPnlStart()
            fillCmbMandanten()
            txtUeberschrift.Text = "Bestandsanalyse vom " + Format(Now(), "dd.MM.yyyy")

            getSettingsforPersonengruppe()
            getSettingsForOptionen()

        Catch ex As Exception
            MsgBox("Fehler in Zeile 131: " + ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Exclamation, header)
        End Try


    End Sub

    Private Sub fillPnlStart()

        ' Any failing line is skipped, so a start without command-line arguments leaves the saved
        ' paths in the boxes.
        On Error Resume Next
        Me.txtDB1.Text = My.Settings.db1
        Me.txtDB2.Text = My.Settings.db2
        ' falls wir per Doppelklick gestartet werden
        Dim commandLineArgs() As String = System.Environment.GetCommandLineArgs()
        ' Arguments given at start replace the saved paths after FileInfo makes them absolute;
        ' with a single argument, as the launch buttons pass, only the first box changes.
        Dim db1 As String = (New System.IO.FileInfo(commandLineArgs(1))).FullName
        Dim db2 As String = (New System.IO.FileInfo(commandLineArgs(2))).FullName
        If db1 <> "" Then Me.txtDB1.Text = db1
        If db2 <> "" Then Me.txtDB2.Text = db2
        ' Loading the clients below selects each list's first one, which overwrites the saved clients,
        ' so they are chosen again once the lists are filled.
        Dim mandant1 As String = My.Settings.mandant1
        Dim mandant2 As String = My.Settings.mandant2
        ' Setting these radio buttons and the selector's index raises their change handlers, which
        ' can reload the client lists and, through the combo boxes' SelectedIndexChanged,
        ' overwrite My.Settings.mandant1/2.
        Me.optBestand.Checked = My.Settings.useBestand
        Me.optMandantName.Checked = Not My.Settings.useBestand
        Me.chkNurBW.Checked = My.Settings.useBW
        Me.cmbMandantSelect.Items.Clear()
        Me.cmbMandantSelect.Items.Add("Name")
        Me.cmbMandantSelect.Items.Add("Nummer")
        Me.cmbMandantSelect.SelectedIndex = 0
        Me.cmbMandant1.Text = mandant1
        Me.cmbMandant2.Text = mandant2

    End Sub
    ''' <summary>
    ''' Fixed positions tie each entry of clbPersonengruppe to its setting;
    ''' getSettingsforPersonengruppe reads the same seven positions, so reordering the designer
    ''' items needs both methods changed.
    ''' </summary>
    Private Sub savePersonengruppe()
        With My.Settings
            .chkAktive = clbPersonengruppe.GetItemChecked(0)
            .chkEhemAktive = clbPersonengruppe.GetItemChecked(1)
            .chkInvalide = clbPersonengruppe.GetItemChecked(2)
            .chkRentner = clbPersonengruppe.GetItemChecked(3)
            .chkWitwe = clbPersonengruppe.GetItemChecked(4)
            .chkWaise = clbPersonengruppe.GetItemChecked(5)
            .chkWaiseLB = clbPersonengruppe.GetItemChecked(6)
        End With

    End Sub
    ''' <summary>
    ''' Positions 0 to 16 of clbOptionen map to one setting each, mirrored in
    ''' getSettingsForOptionen; positions 12, 15 and 16 also govern the three text boxes, here and
    ''' in clbOptionen_ItemCheck.
    ''' </summary>
    Private Sub saveOptionen()
        With My.Settings
            .chkMetaDaten = clbOptionen.GetItemChecked(0)
            .chkVerdichtet = clbOptionen.GetItemChecked(1)
            .chkMandant = clbOptionen.GetItemChecked(2)
            .chkRG = clbOptionen.GetItemChecked(3)
            .chkBewegungJePerson = clbOptionen.GetItemChecked(4)
            .chkNichtBerechnet = clbOptionen.GetItemChecked(5)
            .chkPersonendaten = clbOptionen.GetItemChecked(6)
            .chkTeilzeit = clbOptionen.GetItemChecked(7)
            .chkPrognose = clbOptionen.GetItemChecked(8)
            .chkUnverfallbar = clbOptionen.GetItemChecked(9)
            .chkWerteVerbrauch = clbOptionen.GetItemChecked(10)
            .chkAltersStruktur = clbOptionen.GetItemChecked(11)
            .chkBwVerlauf = clbOptionen.GetItemChecked(12)
            .chkKonstPraemie = clbOptionen.GetItemChecked(13)
            .chkHBLWert = clbOptionen.GetItemChecked(14)
            .chkBesonderheiten = clbOptionen.GetItemChecked(15)
            .chkZukuenftigeRentner = clbOptionen.GetItemChecked(16)
            .txtVerlaufRueckstellung = txtVerlaufRueckstellung.Text
            ' The threshold box txtSchwelle is stored in the setting txtBesonderheiten, which
            ' belongs to the list entry at position 15.
            .txtBesonderheiten = txtSchwelle.Text
            .txtJahreZukuenftigeRentner = txtZukuenftigeRentner.Text
            .anonymisieren = chkAnonymisieren.Checked
            .differenzen = chkDifferenzen.Checked

        End With

    End Sub
    Private Sub getSettingsforPersonengruppe()
        With My.Settings
            clbPersonengruppe.SetItemChecked(0, .chkAktive)
            clbPersonengruppe.SetItemChecked(1, .chkEhemAktive)
            clbPersonengruppe.SetItemChecked(2, .chkInvalide)
            clbPersonengruppe.SetItemChecked(3, .chkRentner)
            clbPersonengruppe.SetItemChecked(4, .chkWitwe)
            clbPersonengruppe.SetItemChecked(5, .chkWaise)
            clbPersonengruppe.SetItemChecked(6, .chkWaiseLB)
        End With
    End Sub
    Private Sub getSettingsForOptionen()
        With My.Settings
            clbOptionen.SetItemChecked(0, .chkMetaDaten)
            clbOptionen.SetItemChecked(1, .chkVerdichtet)
            clbOptionen.SetItemChecked(2, .chkMandant)
            clbOptionen.SetItemChecked(3, .chkRG)
            clbOptionen.SetItemChecked(4, .chkBewegungJePerson)
            clbOptionen.SetItemChecked(5, .chkNichtBerechnet)
            clbOptionen.SetItemChecked(6, .chkPersonendaten)
            clbOptionen.SetItemChecked(7, .chkTeilzeit)
            clbOptionen.SetItemChecked(8, .chkPrognose)
            clbOptionen.SetItemChecked(9, .chkUnverfallbar)
            clbOptionen.SetItemChecked(10, .chkWerteVerbrauch)
            clbOptionen.SetItemChecked(11, .chkAltersStruktur)
            clbOptionen.SetItemChecked(12, .chkBwVerlauf)
            clbOptionen.SetItemChecked(13, .chkKonstPraemie)
            clbOptionen.SetItemChecked(14, .chkHBLWert)
            clbOptionen.SetItemChecked(15, .chkBesonderheiten)
            clbOptionen.SetItemChecked(16, .chkZukuenftigeRentner)
            ' Each text box is enabled only while its option is checked (positions 12, 16 and 15),
            ' the same rule clbOptionen_ItemCheck applies later.
            txtVerlaufRueckstellung.Enabled = .chkBwVerlauf
            txtVerlaufRueckstellung.Text = .txtVerlaufRueckstellung
            txtZukuenftigeRentner.Enabled = .chkZukuenftigeRentner
            txtZukuenftigeRentner.Text = .txtJahreZukuenftigeRentner
            txtSchwelle.Enabled = .chkBesonderheiten
            txtSchwelle.Text = .txtBesonderheiten
            chkAnonymisieren.Checked = .anonymisieren
            chkDifferenzen.Checked = .differenzen

        End With

    End Sub

    Private Sub fillCmbMandanten()

        ' These statics survive between calls and hold the paths and display column of the last
        ' successful load; a call with all three unchanged returns before the lists are touched.
        Static differDB1 As String = ""
        Static differDB2 As String = ""
        Static differDisplay As String = ""

        Try
            ' Lists are loaded only in client mode; in whole-inventory mode they keep what they
            ' held.
            If optMandantName.Checked = False Then Exit Sub
            ' "Name" shows and sorts by MandantName, any other selector text by Mitglied. The
            ' column is kept in dbVergleich.displayMember, which mnuExport changes for a while.
            Select Case cmbMandantSelect.Text
                Case "Name"
                    dbVergleich.displayMember = "MandantName"
                Case Else
                    dbVergleich.displayMember = "Mitglied"
            End Select

            ' Abbruch wenn es nichts zu tun gibt
            If differDB1 = txtDB1.Text And
               differDB2 = txtDB2.Text And
               differDisplay = dbVergleich.displayMember Then Exit Sub

            ' Because the early exit above lies inside Try, Finally still runs for it, closing any
            ' open connections and leaving the wait state.
            screenwait(True, "lade Mandanten")

            ' Unbinding first empties both lists, so if the checks below fail the lists stay empty
            ' instead of showing clients of the previous databases.
            cmbMandant1.DataSource = Nothing
            cmbMandant2.DataSource = Nothing
            If dbVergleich.plausi(txtDB1.Text, txtDB2.Text, True) Then
                If dbVergleich.openDB(txtDB1.Text, txtDB2.Text, True) Then
                    Dim clause1 As String
                    ' A value above -1 restricts the query to rows with that SQLBestand; -1 or
                    ' less reads all clients. Example: sqlBestand1 = 7 with "Name" selected gives
                    ' "select id,MandantName from mandant  WHERE SQLBestand = 7 order by
                    ' MandantName".
                    If dbVergleich.sqlBestand1 > -1 Then
                        clause1 = " WHERE SQLBestand = " & dbVergleich.sqlBestand1
                    Else
                        clause1 = ""
                    End If
                    Dim clause2 As String
                    If dbVergleich.sqlBestand2 > -1 Then
                        clause2 = " WHERE SQLBestand = " & dbVergleich.sqlBestand2
                    Else
                        clause2 = ""
                    End If
                    Dim ds1 As New clsMultiDS("select id," & dbVergleich.displayMember & " from mandant " & clause1 & " order by " & dbVergleich.displayMember, "mandant", dbVergleich.privConn1)
                    Dim ds2 As New clsMultiDS("select id," & dbVergleich.displayMember & " from mandant " & clause2 & " order by " & dbVergleich.displayMember, "mandant", dbVergleich.privConn2)

                    Dim dt1 As DataTable = ds1.DataTable("mandant")
                    Dim dt2 As DataTable = ds2.DataTable("mandant")

                    ' DisplayMember is set before DataSource, so each list shows the chosen column
                    ' from the moment it is bound.
                    cmbMandant1.DisplayMember = dbVergleich.displayMember

                    cmbMandant2.DisplayMember = dbVergleich.displayMember

                    cmbMandant1.DataSource = dt1
                    cmbMandant2.DataSource = dt2
                    ' Stand merken, um unnötiges Neuladen zu vermeiden
                    differDB1 = txtDB1.Text
                    ' Reached only after both lists are bound; after an exception or a failed
                    ' plausi/openDB the old values stay, so the same new paths are tried again on
                    ' the next call.
                    differDB2 = txtDB2.Text
                    differDisplay = dbVergleich.displayMember

                End If
            End If


        Catch ex As Exception
            MsgBox("Fehler in Zeile 33: " + ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)

        Finally
            ' Connections are closed after every load; Access connection objects are also
            ' discarded, whereas SQL Server ones stay in privConn1/privConn2, closed.
            If dbVergleich.privConn1 IsNot Nothing Then
                If Not (dbVergleich.privConn1.isClosed) Then dbVergleich.privConn1.CloseConn()
                If dbVergleich.privConn1.server = HPRDB.serverTyp.ACCESS Then
                    dbVergleich.privConn1 = Nothing
                End If
            End If
            If dbVergleich.privConn2 IsNot Nothing Then
                If Not (dbVergleich.privConn2.isClosed) Then dbVergleich.privConn2.CloseConn()
                If dbVergleich.privConn2.server = HPRDB.serverTyp.ACCESS Then
                    dbVergleich.privConn2 = Nothing
                End If
            End If
            screenwait(False, "")
        End Try

    End Sub

    Private Sub setBerechtigung()

    End Sub

    Private Sub cmdDB1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The dialog starts in the folder of the current path; an error deriving it, e.g. for a
        ' SQL Server entry, is ignored. Cancel changes nothing, and only a file accepted by
        ' isHPRDB replaces the path and reloads the lists.
        Dim openDB As New OpenFileDialog
        With openDB
            .Title = header & "   Datenbank 1"
            .CheckFileExists = True
            .Multiselect = False

            Try
                If txtDB1.Text.Length > 0 Then
                    Dim tmp As String = System.IO.Path.GetDirectoryName(txtDB1.Text)
                    If tmp.Length > 0 Then
                        .InitialDirectory = tmp
                    End If
                End If
            Catch ex As Exception

            End Try
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            If isHPRDB(.FileName) Then
                txtDB1.Text = .FileName
                fillCmbMandanten()
            End If
        End With
    End Sub

    Private Sub cmdDB2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same steps as cmdDB1_Click, for the second database box.
        Dim openDB As New OpenFileDialog
        With openDB
            .Title = header & "   Datenbank 2"
            .CheckFileExists = True
            .Multiselect = False

            Try
                If txtDB2.Text.Length > 0 Then
                    Dim tmp As String = System.IO.Path.GetDirectoryName(txtDB2.Text)
                    If tmp.Length > 0 Then
                        .InitialDirectory = tmp
                    End If
                End If
            Catch ex As Exception

            End Try
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            If isHPRDB(.FileName) Then
                txtDB2.Text = .FileName
                fillCmbMandanten()
            End If
        End With

    End Sub

    Private Function auswerten() As Boolean

        ' The confirmation and the report-file check come before Try, so returning False here
        ' skips Finally and leaves the wait state and label untouched.
        If My.Settings.chkZukuenftigeRentner Then
            Dim choice As MsgBoxResult = MsgBox("Sie haben zukünftigte Rentner ausgewählt. Dies ist ein Prozess, welche unter Umständen einige Zeit in Anspruch nehmen kann. Sind Sie wirklich sicher?", MsgBoxStyle.YesNo)
            If choice = vbNo Then
                Return False
            End If
        End If


        ' The report definition must exist below the folder from getProgramData; without it no
        ' analysis starts.
        If Not (File.Exists(getProgramData() + "\ReportsPRINOVIK\reportsPRINOVIK.frx")) Then
            MsgBox("Die Datei '" + getProgramData() + "\ReportsPRINOVIK\reportsPRINOVIK.frx' ist nicht vorhanden", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, header)
            Return False
        End If

        Try

            Dim result As Boolean = False

            Me.screenwait(True)
            Try
                ' Failures while closing the previous report are ignored so that they cannot block
                ' a new analysis.
                closeCRX()
            Catch ex As Exception
            End Try
            frmMain.lblnfo.Text = "Plausiprüfung gestartet"


            ' Each early Return inside Try still passes through Finally, which resets the label,
            ' hides pgInfo and re-enables the form.
            If Me.txtDB1.Text = "" Then
                MsgBox("Bestand 1 wurde nicht angegeben", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
                Me.txtDB1.Focus()
                Return False
            End If
            If Me.txtDB2.Text = "" Then
                MsgBox("Bestand 2 wurde nicht angegeben", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
                Me.txtDB2.Focus()
                Return False
            End If
            ' Entries beginning with "SQL SERVER", in any case, skip the file-existence test;
            ' isHPRDB below accepts them unchecked.
            If Not (Me.txtDB1.Text.ToUpper.StartsWith("SQL SERVER")) Then
                If Not (File.Exists(Me.txtDB1.Text)) Then
                    MsgBox("Bestand 1 nicht vorhanden", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
                    Me.txtDB1.Focus()
                    Return False
                End If
            End If
            If Not (Me.txtDB2.Text.ToUpper.StartsWith("SQL SERVER")) Then
                If Not (File.Exists(Me.txtDB2.Text)) Then
                    MsgBox("Bestand 2 nicht vorhanden", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
                    Me.txtDB2.Focus()
                    Return False
                End If
            End If

            If Not (isHPRDB(Me.txtDB1.Text)) Then Return False
            If Not (isHPRDB(Me.txtDB2.Text)) Then Return False

            ' The captions are copied into the globals benennung1/benennung2 before the analysis
            ' runs.
            benennung1 = Me.txtBenennung1.Text
            benennung2 = Me.txtBenennung2.Text

            Me.pgInfo.Visible = True
            ' Whole-inventory mode passes empty client names; client mode passes the texts of the
            ' two lists, which are MandantName or Mitglied values depending on the selector.
            If Me.optBestand.Checked Then
                Me.globDS = dbVergleich.doAuswertungMandant(Me.txtDB1.Text, Me.txtDB2.Text, "", "",
                                                            Me.chkNurBW.Checked
                                                            )
            End If
            If Me.optMandantName.Checked Then
                Me.globDS = dbVergleich.doAuswertungMandant(Me.txtDB1.Text,
                                                            Me.txtDB2.Text,
                                                            Me.cmbMandant1.Text,
                                                            Me.cmbMandant2.Text,
                                                            Me.chkNurBW.Checked
                                                            )
            End If
            ' A Nothing result yields False, and cmdAuswerten_Click then disables the Excel
            ' export.
            If globDS Is Nothing Then Return False
            showReport(Me.globDS, Me.frxViewer)
            Return True

        Catch ex As Exception
            MsgBox("Fehler in Zeile 104: " + ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
            Return False
        Finally
            frmMain.lblnfo.Text = "Fertig"
            Me.pgInfo.Visible = False
            Me.screenwait(False)
        End Try

    End Function

    Private Sub cmdAuswerten_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Export is enabled only after a successful analysis; a failed one disables it, while the
        ' viewer keeps whatever it showed.
        If auswerten() Then
            Me.cmdExcelExport.Enabled = True
            Me.frxViewer.Visible = True
        Else
            Me.cmdExcelExport.Enabled = False
        End If
        Me.BringToFront()
    End Sub

    Private Sub optMandant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMandantName.CheckedChanged
        ' Both radio handlers test optMandantName, so whichever event fires the combo boxes match
        ' the current mode; this one also reloads the lists and ignores errors.
        If Me.optMandantName.Checked Then
            Me.cmbMandant1.Enabled = True
            Me.cmbMandant2.Enabled = True
        Else
            Me.cmbMandant1.Enabled = False
            Me.cmbMandant2.Enabled = False
        End If
        Try
            Me.fillCmbMandanten()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub optBestand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBestand.CheckedChanged
        ' This handler additionally enables the selector in client mode and disables it in
        ' whole-inventory mode.
        If Me.optMandantName.Checked Then
            Me.cmbMandant1.Enabled = True
            Me.cmbMandant2.Enabled = True
            Me.cmbMandantSelect.Enabled = True
        Else
            Me.cmbMandant1.Enabled = False
            Me.cmbMandant2.Enabled = False
            Me.cmbMandantSelect.Enabled = False
        End If
    End Sub

    Private Sub txtDB1_Validating(ByVal sender As Object,
                                  ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDB1.Validating

        ' SQLSERVER
        Dim server As String
        Dim datenbank As String
        Dim anmeldung As String
        Try
            If Me.txtDB1.Text.ToUpper.StartsWith("SQL SERVER") Then
                ' The text has the form built in cmdSQLServer1_Click, "SQL Server:
                ' W:source:db:name:date", split on colons. Index 1 is W or S, 2 the source and 3
                ' the database. They go to getSQLConn as server, datenbank and anmeldung in that order.
                ' Example: "SQL Server: S:srv:inv:..." gives server "srv", datenbank "inv" and anmeldung
                ' "S". Any error, such as fewer than four parts, is swallowed and privConn1 keeps
                ' its previous value.
                server = Me.txtDB1.Text.Split(":")(2).Trim
                datenbank = Me.txtDB1.Text.Split(":")(3).Trim
                anmeldung = Me.txtDB1.Text.Split(":")(1).Trim.ToUpper
                dbVergleich.privConn1 = sqlServer.getSQLConn(server, datenbank, anmeldung, "")
            End If
        Catch ex As Exception

        End Try

        ' Runs for every entry, not only SQL Server ones: isHPRDB may show a message for an
        ' unsuitable file, and an accepted one reloads the lists. e.Cancel is never set, so focus
        ' can leave the box.
        If isHPRDB(Me.txtDB1.Text) Then
            Me.fillCmbMandanten()
        End If
    End Sub

    Private Sub txtDB2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDB2.Validating
        ' SQLSERVER
        Dim server As String
        Dim datenbank As String
        Dim anmeldung As String
        Try
            If Me.txtDB2.Text.ToUpper.StartsWith("SQL SERVER") Then
                ' Same parsing as txtDB1_Validating, stored in privConn2.
                server = Me.txtDB2.Text.Split(":")(2).Trim
                datenbank = Me.txtDB2.Text.Split(":")(3).Trim
                anmeldung = Me.txtDB2.Text.Split(":")(1).Trim.ToUpper
                dbVergleich.privConn2 = sqlServer.getSQLConn(server, datenbank, anmeldung, "")
            End If
        Catch ex As Exception

        End Try

        If isHPRDB(Me.txtDB2.Text) Then
            Me.fillCmbMandanten()
        End If
    End Sub

    Friend Sub screenwait(ByVal wait As Boolean, Optional ByVal info As String = "-")
        ' Disabling the whole form blocks input during long work, and DoEvents repaints so the
        ' cursor and disabled state show before the work starts.
        If wait Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            Application.DoEvents()
        Else
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Application.DoEvents()
        End If
        ' "-" is the default that leaves lblnfo unchanged; any other value, "" included, replaces
        ' its text.
        If info <> "-" Then lblnfo.Text = info
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' norrerio5.exe merken
        Dim norrerio5ApplicationPath As String = Settings.norrerio5ApplicationPath
        ' Neues Fenster öffnen mit Bestand 2
        Dim commandLineArgs As String = Me.txtDB2.Text
        ' Prefers norrerio6.exe in the stored NORRERIO path and falls back to norrerio5.exe. The path of the
        ' other inventory is passed as the only argument. The button is only visible in debug
        ' mode.
        If System.IO.File.Exists(norrerio5ApplicationPath + "\norrerio6.exe") Then
            Call Process.Start(norrerio5ApplicationPath + "\norrerio6.exe", commandLineArgs)
        Else
            Call Process.Start(norrerio5ApplicationPath + "\norrerio5.exe", commandLineArgs)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' norrerio5.exe merken
        Dim norrerio5ApplicationPath As String = Settings.norrerio5ApplicationPath
        ' Neues Fenster öffnen mit Bestand 1
        Dim commandLineArgs As String = Me.txtDB1.Text
        If System.IO.File.Exists(norrerio5ApplicationPath + "\norrerio6.exe") Then
            Call Process.Start(norrerio5ApplicationPath + "\norrerio6.exe", commandLineArgs)
        Else
            Call Process.Start(norrerio5ApplicationPath + "\norrerio5.exe", commandLineArgs)
        End If
    End Sub

#Region "Menü"

#Region "Lizenz"

    Private Sub btnLicenceOk_Click(sender As Object, e As EventArgs) Handles btnLicenceOk.Click

        Try


            ' The entry boxes are checked with the same 1 that buildStartScreen passes to
            ' doCheckLicence; only on success is the start screen rebuilt, which re-checks the
            ' stored licence, and the licence panel hidden.
            If Startmodul.checkLicenceEingabe(Me.txtLicence,
                                              Me.txtBenutzerName,
                                              Me.txtBenutzerFirma,
                                              "die NORRERIO Bestandsanalyse",
                                              1
                                              ) Then

                ' glob_break is False only while the start screen is rebuilt; after Try it is set
                ' True again whatever the result.
                glob_break = False
                Me.screenwait(True)
                btnLicenceCancel.Enabled = False
                btnLicenceOk.Enabled = False
                buildStartScreen()
                hideLizenz()
            End If
        Catch ex As Exception
        Finally
            ' Finally re-enables both buttons on every path, after a failed check or an exception
            ' too.
            btnLicenceCancel.Enabled = True
            btnLicenceOk.Enabled = True
        End Try

        glob_break = True
        ' screenwait(False) runs even when screenwait(True) was skipped; it only restores the
        ' cursor and enables the form.
        Me.screenwait(False)

    End Sub

    Private Function buildStartScreen() As Boolean

#Region "Disposement der Lizenz"

        Try
            ' Only the ok state hides pnlLicence; the other three listed states show the licence
            ' panel, and any unlisted state changes nothing here.
            Select Case Startmodul.doCheckLicence(Settings.licenceString, 1)

                Case Startmodul.licenceState.abgelaufen
                    lblLicenceDescription.ForeColor = Color.Red
                    lblLicenceDescription.Text = "Ihre Demolizenz ist abgelaufen." & vbCrLf &
                        "Bitte setzen Sie sich mit uns in Verbindung um eine Folgelizenz zu erhalten."
                    showLizenz()


                Case Startmodul.licenceState.ok
                    pnlLicence.Visible = False

                Case Startmodul.licenceState.falscherBaustein

                    lblLicenceDescription.Text = "Diese Lizenz ist nicht gültig."
                    showLizenz()

                Case Startmodul.licenceState.ungültig

                    ' For an invalid licence the message appears only when something has been
                    ' typed; with an empty box the panel shows without it.
                    If Me.txtLicence.Text.Length > 0 Then
                        lblLicenceDescription.Text = "Diese Lizenz ist nicht gültig."
                    End If
                    showLizenz()

            End Select


            ' The path boxes' width from the first call (the designer's), so that a later call, after a
            ' licence is entered, sets them anew instead of widening them again.
            Static pathWidth As Integer = txtDB2.Width
            ' With SQL Server available the buttons show and the boxes take the designer width;
            ' without it the buttons hide and the boxes grow by one button width. Example:
            ' pathWidth 400 and a 30-wide button give 430 for both boxes.
            If sqlServer.hasGlobSQLServer Then

                Me.cmdSQLServer1.Visible = True
                Me.cmdSQLServer2.Visible = True
                txtDB2.Width = pathWidth
                txtDB1.Width = txtDB2.Width
            Else

                Me.cmdSQLServer1.Visible = False
                Me.cmdSQLServer2.Visible = False

                txtDB2.Width = pathWidth + cmdSQLServer1.Width
                txtDB1.Width = txtDB2.Width

            End If
            ' The demo label and the export menu follow the globals isDemoLizenz and
            ' exportfunktion.
            lblDemo.Visible = isDemoLizenz

            mnuExport.Enabled = exportfunktion

        Catch ex As Exception
        Finally
            ' Finally resets the cursor and rebuilds the title even after an exception in the
            ' licence check.
            Me.Cursor = Cursors.Default
            ' A later call starts again from the plain title, so the version is added once.
            header = header.Split({" - DEMOVERSION - ", "  Version "}, StringSplitOptions.None)(0)
            If isDemoLizenz Then
                ' Example: a plain title T in demo mode becomes "T - DEMOVERSION - Version " plus
                ' the assembly version, and the next call splits at that marker and gets T back.
                header &= " - DEMOVERSION - " + String.Format("Version {0}", My.Application.Info.Version.ToString)
            Else
                header &= "  " + String.Format("Version {0}", My.Application.Info.Version.ToString)
            End If
            Me.Text = header
        End Try

#End Region

    End Function

    ''' <summary>
    ''' Anzeigen der Lizenz im Hauptmenü
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showLizenz()

        ' Deaktivieren des Arbeitsbereiches
        pnlAnalyse.Enabled = False

        ' Setzen der in den Settings enthaltenen Einstellungen
        txtBenutzerFirma.Text = Settings.firma
        txtBenutzerName.Text = Settings.registrierterBenutzerName

        ' Anzeigen des Lizenz-Panel
        pnlLizenz.Visible = True
        ' Docking fills the form and BringToFront places the panel above the analysis area, while
        ' the menu is hidden as long as the panel shows.
        pnlLizenz.Dock = DockStyle.Fill
        pnlLizenz.BringToFront()

        pnlLicence.Visible = True
        MenuStrip1.Visible = False
    End Sub

    ''' <summary>
    ''' Verstecken der Lizenz im Hauptmenü
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub hideLizenz()

        ' Verstecken des Lizenz-Panel
        pnlLizenz.Visible = False
        ' Aktivieren des Arbeitsbereiches
        pnlAnalyse.Enabled = True

        ' The menu returns here after showLizenz hid it.
        MenuStrip1.Visible = True
    End Sub

    ''' <summary>
    ''' Klick auf den 'Beenden'-Button innerhalb der Eingabe der Lizenz
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLicenceCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicenceCancel.Click

        ' Every path ends in Application.Exit: an empty entry, each failing state and also a valid
        ' licence reach one of the Exit calls. Application.Exit returns to the caller, so the
        ' Select still runs after the first Exit.
        If Me.txtLicence.Text.Trim = "" Then
            Application.Exit()
        End If

        Select Case Startmodul.doCheckLicence(Me.txtLicence.Text.Trim, 1)

            Case Startmodul.licenceState.abgelaufen
                Application.Exit()

            Case Startmodul.licenceState.ungültig
                Application.Exit()

            Case Startmodul.licenceState.falscherBaustein
                Application.Exit()

        End Select
        Application.Exit()
    End Sub
    Private Sub txtDB2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDB2.DragEnter

        ' Only the first dropped file is checked, and its lower-cased extension must be .mdb or
        ' .accdb. The effect must be Move for DragDrop to be raised; None shows the no-drop
        ' cursor.
        If e.Data.GetDataPresent("FileDrop") Then
            ' Dateityp überprüfen

            Dim myFiles As Object = e.Data.GetData("FileDrop")
            Dim fileExtension As String = System.IO.Path.GetExtension(myFiles(0))
            fileExtension = fileExtension.ToLower
            If fileExtension = ".mdb" OrElse fileExtension = ".accdb" Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub txtDB1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDB1.DragEnter

        ' Same test as txtDB2_DragEnter, for the first box.
        If e.Data.GetDataPresent("FileDrop") Then
            ' Dateityp überprüfen
            Dim myFiles As Object = e.Data.GetData("FileDrop")
            Dim fileExtension As String = System.IO.Path.GetExtension(myFiles(0))
            fileExtension = fileExtension.ToLower
            If fileExtension = ".mdb" OrElse fileExtension = ".accdb" Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Ablegen einer Datei in der Textbox txtDB1
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDB1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDB1.DragDrop

        Dim myFiles() As String
        Dim dropFileName As String = ""
        ' Assign the files to an array.
        myFiles = CType(e.Data.GetData("FileDrop"), String())
        ' Überprüfung, ob es sich um eine NORRERIO-Datenbank handelt
        dropFileName = myFiles(0)
        If isHPRDB(dropFileName) Then
            txtDB1.Text = dropFileName
            fillCmbMandanten()
        End If

    End Sub

    ''' <summary>
    ''' "SQL SERVER" entries are accepted without any check. Files count only with the extension
    ''' .mdb or .accdb, in any case, and only when they exist. isNORRERIO6ValidDB then decides.
    ''' </summary>
    Private Function isHPRDB(ByVal fileName As String) As Boolean
        Try
            If fileName.ToUpper.StartsWith("SQL SERVER") Then
                Return True
            End If

            Dim fileExtension As String = System.IO.Path.GetExtension(fileName)
            fileExtension = fileExtension.ToLower
            If fileExtension = ".mdb" OrElse
               fileExtension = ".accdb" Then

                If File.Exists(fileName) Then
                    Dim retVal As Collection = isNORRERIO6ValidDB(fileName)
                    ' ret 0 accepts; 1 and 2 reject after a message, 2 also showing the checker's
                    ' own message text; any other value falls through to True.
                    Select Case CShort(retVal.Item("ret"))
                        Case 0 ' Alles OK
                        Case 1 ' NORRERIO Version 4 Datenbank
                            MsgBox("Die Datei '" & fileName & "' ist eine NORRERIO-4 Datenbank! Sie kann nur mit NORRERIO Version 4 geöffnet werden." & vbNewLine &
                                   "Benutzen Sie ggf. das Menü 'Bestand->Import/Export->Daten aus NORRERIO4 importieren' um die Daten zu übernehmen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, header)
                            Return False
                        Case 2 ' Keine NORRERIO4/5/6-Datenbank
                            MsgBox(
                                   "Die Datei '" & fileName & "' ist KEINE NORRERIO Datenbank!" & vbCrLf & vbCrLf &
                                   retVal.Item("message"),
                                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, header)
                            Return False
                    End Select
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Errors, such as a Nothing fileName or a missing "ret" key, show a message and return
            ' False.
            MsgBox("Fehler in Zeile 110: " + ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, header)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Ablegen einer Datei in der Textbox txtDB2
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDB2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDB2.DragDrop

        Dim myFiles() As String
        Dim dropFileName As String = ""
        ' Assign the files to an array.
        myFiles = CType(e.Data.GetData("FileDrop"), String())
        ' Überprüfung, ob es sich um eine NORRERIO-Datenbank handelt
        dropFileName = myFiles(0)
        ' DragEnter has already admitted only .mdb/.accdb, but isHPRDB can still reject the file
        ' with a message before the second path and the lists change.
        If isHPRDB(dropFileName) Then
            txtDB2.Text = dropFileName
            fillCmbMandanten()
        End If

    End Sub

#End Region

    Private Sub cmdGesErg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.screenwait(True)
        Try
            Try
                closeCRX()
            Catch ex As Exception
            End Try

            ' Gesamtergebnis aufsetzen
            globDS = gespErgAnz.showGesErgebnis
            If globDS Is Nothing Then Exit Sub
            showReport(Me.globDS, Me.frxViewer)
        Catch ex As Exception
            MsgBox("Fehler in Zeile 690: " + ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, header)
        Finally
            Me.screenwait(False)
        End Try
    End Sub

    Private Sub cmbMandantSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMandantSelect.SelectedIndexChanged

        ' Switching between "Name" and "Nummer" changes displayMember, so the cache in
        ' fillCmbMandanten sees a change and reloads both lists.
        fillCmbMandanten()

    End Sub

    Private Sub tlBerechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The result is discarded; unlike cmdAuswerten_Click this leaves the export button and
        ' viewer visibility as they are.
        auswerten()
    End Sub

    Private Sub mnuProgrammClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub mnuLizenz_Click(sender As Object, e As EventArgs) Handles mnuLizenz.Click
        showLizenz()
    End Sub

    Private Sub mnuAnalyseStarten_Click(sender As Object, e As EventArgs) Handles mnuAnalyseStarten.Click
        ' Same as tlBerechnen_Click: the export button and viewer visibility are not updated here.
        auswerten()
    End Sub

    Private Sub mnuSystem_DropDownOpened(sender As Object, e As EventArgs) Handles mnuSystem.DropDownOpened
        ' The licence entry turns red in demo mode and otherwise takes its parent menu's color.
        If isDemoLizenz Then
            mnuLizenz.ForeColor = Color.Red

        Else
            mnuLizenz.ForeColor = mnuSystem.ForeColor
        End If
    End Sub

    Private Sub chkAlleKeine_Click(sender As Object, e As EventArgs) Handles chkAlleKeine.Click
        Dim i As Integer = 0
        ' Each option takes the state of chkAlleKeine. SetItemChecked raises ItemCheck, which
        ' updates the three text boxes, and all states are saved at once because MouseUp does not
        ' fire for this change.
        For i = 0 To Me.clbOptionen.Items.Count - 1
            clbOptionen.SetItemChecked(i, chkAlleKeine.Checked)
        Next
        saveOptionen()
    End Sub

    Private Sub cmdSQLServer1_Click(sender As Object, e As EventArgs) Handles cmdSQLServer1.Click
        Try
            ' getSQLConn is called with empty arguments; a Nothing result ends the handler with
            ' txtDB1 unchanged.
            dbVergleich.privConn1 = sqlServer.getSQLConn("", "", "", "")
            If dbVergleich.privConn1 Is Nothing Then Exit Sub
            Dim nutzung As String
            ' "W:" marks integrated security, detected by "=SSPI;" in the connection string, and
            ' "S:" anything else; txtDB1_Validating reads this letter back as the login kind.
            ' Example: source srv and database inv with a SQL login give "SQL Server: S:srv:inv".
            If dbVergleich.privConn1.ConnStr.IndexOf("=SSPI;") > -1 Then
                nutzung = "W:"
            Else
                nutzung = "S:"
            End If
            Me.txtDB1.Text = "SQL Server: " & nutzung & dbVergleich.privConn1.source & ":" & dbVergleich.privConn1.db
            Dim frm As New frmSQLBestand()
            frm.init("lesend", Nothing, dbVergleich.privConn1)
            frm.ShowDialog()

            ' The inventory name and date are appended once the dialog closes, whatever way it was
            ' closed, so the text holds whatever those two properties return.
            Me.txtDB1.Text = txtDB1.Text & ":" & frm.SQLBestandsName & ":" & frm.SQLBestandStichtag
            fillCmbMandanten()

        Catch ex As Exception
            MsgBox("Fehler in Zeile 19410:" & ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.Exclamation, header)
        End Try
    End Sub

    Private Sub cmdSQLServer2_Click(sender As Object, e As EventArgs) Handles cmdSQLServer2.Click
        Try
            ' Same steps as cmdSQLServer1_Click, for the second database and privConn2.
            dbVergleich.privConn2 = sqlServer.getSQLConn("", "", "", "")
            If dbVergleich.privConn2 Is Nothing Then Exit Sub
            Dim nutzung As String
            If dbVergleich.privConn2.ConnStr.IndexOf("=SSPI;") > -1 Then
                nutzung = "W:"
            Else
                nutzung = "S:"
            End If
            Me.txtDB2.Text = "SQL Server: " & nutzung & dbVergleich.privConn2.source & ":" & dbVergleich.privConn2.db
            Dim frm As New frmSQLBestand()
            frm.init("lesend", Nothing, dbVergleich.privConn2)
            frm.ShowDialog()

            Me.txtDB2.Text = txtDB2.Text & ":" & frm.SQLBestandsName & ":" & frm.SQLBestandStichtag
            fillCmbMandanten()

        Catch ex As Exception
            MsgBox("Fehler in Zeile 19423:" & ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.Exclamation, header)
        End Try
    End Sub

    Private Sub cmdExcelExport_Click(sender As Object, e As EventArgs) Handles cmdExcelExport.Click
        Try
            Dim saveFile As New SaveFileDialog
            saveFile.Filter = "Excel|*.xlsx"
            saveFile.Title = "Excel Datei auswählen, in welche gespeichert werden soll."

            Dim ret As DialogResult = saveFile.ShowDialog()
            If ret = Windows.Forms.DialogResult.OK Then
                ' Only the report currently in frxViewer is written to the chosen .xlsx file;
                ' errors show only their message.
                Me.frxViewer.exportReportToExcel(saveFile.FileName)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbMandant1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMandant1.SelectedIndexChanged
        ' The selection is saved at once, so a list reload that picks the first entry overwrites
        ' it too; fillPnlStart therefore keeps the saved values in locals.
        My.Settings.mandant1 = cmbMandant1.Text
    End Sub

    Private Sub cmbMandant2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMandant2.SelectedIndexChanged
        My.Settings.mandant2 = cmbMandant2.Text
    End Sub


    Private Sub clbPersonengruppe_MouseUp(sender As Object, e As MouseEventArgs) Handles clbPersonengruppe.MouseUp

        ' MouseUp is used because ItemCheck fires before the new state is stored, so
        ' GetItemChecked read there would return the old values.
        savePersonengruppe()

    End Sub
    Private Sub clbOptionen_MouseUp(sender As Object, e As MouseEventArgs) Handles clbOptionen.MouseUp

        saveOptionen()

    End Sub

    Private Sub txtVerlaufRueckstellung_TextChanged(sender As Object, e As EventArgs) Handles txtVerlaufRueckstellung.TextChanged, txtSchwelle.TextChanged
        With My.Settings

            ' One handler serves both boxes and writes both settings on each change.
            .txtBesonderheiten = txtSchwelle.Text
            .txtVerlaufRueckstellung = txtVerlaufRueckstellung.Text
        End With
    End Sub

    Private Sub clbOptionen_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbOptionen.ItemCheck

        ' e.NewValue is needed because the item keeps its old state during ItemCheck; CheckState
        ' converts to Boolean with Unchecked (0) False and Checked (1) or Indeterminate (2) True.
        If e.Index = 12 Then
            txtVerlaufRueckstellung.Enabled = e.NewValue
        End If
        If e.Index = 15 Then
            txtSchwelle.Enabled = e.NewValue
        End If
        If e.Index = 16 Then
            txtZukuenftigeRentner.Enabled = e.NewValue
        End If

    End Sub

    Private Sub txtZukuenftigeRentner_TextChanged(sender As Object, e As EventArgs) Handles txtZukuenftigeRentner.TextChanged

        ' Stored as typed, on each change.
        My.Settings.txtJahreZukuenftigeRentner = txtZukuenftigeRentner.Text

    End Sub

    Private Sub mnuExport_Click(sender As Object, e As EventArgs) Handles mnuExport.Click
        Dim folder As New FolderBrowserDialog
        With folder
            .Description = "Es wird für jeden Mandanten ein PDF im angegebenen Verzeichnis abgelegt"
            .ShowNewFolderButton = True
        End With

        Dim ret As DialogResult = folder.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            Dim targetDir As String = folder.SelectedPath

            ' Clients are collected keyed by their shown value, so Contains merges values found in
            ' both databases; Collection keys compare case-insensitively, so values differing only
            ' in case become one entry.
            Dim mandanten As New Collection
            Dim db1 As String = Me.txtDB1.Text
            Dim db2 As String = Me.txtDB2.Text
            If dbVergleich.plausi(db1, db2, False) Then
                If dbVergleich.openDB(db1, db2, False) Then

                    Dim con1 As clsConn = dbVergleich.privConn1
                    Dim con2 As clsConn = dbVergleich.privConn2

                    Dim displayMem As String
                    ' The files are named after the column the client picker shows, as the lists do.
                    If Me.cmbMandantSelect.Text = "Name" Then
                        displayMem = "MandantName"
                    Else
                        displayMem = "mitglied"
                    End If

                    ' Unlike the lookups below, this listing has no SQLBestand filter and reads
                    ' every client row of each table.
                    Dim mn As clsMultiDS = New clsMultiDS("Select " + displayMem + " from mandant order by " + displayMem, "mandant", dbVergleich.privConn1)
                    Dim dt As DataTable = mn.DataTable("mandant")
                    Dim row As DataRow
                    For Each row In dt.Rows
                        If Not mandanten.Contains(row(displayMem).ToString) Then mandanten.Add(row(displayMem).ToString, row(displayMem).ToString)
                    Next
                    mn = New clsMultiDS("Select " + displayMem + " from mandant order by " + displayMem, "mandant", dbVergleich.privConn2)
                    dt = mn.DataTable("mandant")
                    For Each row In dt.Rows
                        If Not mandanten.Contains(row(displayMem).ToString) Then mandanten.Add(row(displayMem).ToString, row(displayMem).ToString)

                    Next

                    ' Kept because displayMember is forced to MandantName inside the loop and must
                    ' be restored for the lists.
                    Dim listDisplay As String = dbVergleich.displayMember
                    Try
                        screenwait(True)

                        ' The Collection is 1-based, so the loop runs from 1 to Count; blank
                        ' values are skipped.
                        For i As Integer = 1 To mandanten.Count
                            Dim subclause1 As String
                            Dim subclause2 As String
                            frmMain.lblnfo.Text = "Daten für " & mandanten(i) & "in Datenbank 1 werden gesucht"
                            ' Neue Auswertung durchführen
                            If Not (mandanten(i).Trim = "") Then
                                If dbVergleich.sqlBestand1 > -1 Then
                                    subclause1 = " AND SQLBestand =" & dbVergleich.sqlBestand1
                                Else
                                    subclause1 = ""
                                End If
                                ' The value matches either column, with single quotes doubled for
                                ' the SQL literal, e.g. A'B becomes 'A''B'. A client is exported
                                ' only when exactly one row matches in database 1 and then exactly
                                ' one in database 2; zero or several matches skip it without a
                                ' message.
                                mn = New clsMultiDS("SELECT MandantName from Mandant WHERE (MandantName='" & mandanten(i).Trim.Replace("'", "''") & "' OR Mitglied='" & mandanten(i).Trim.Replace("'", "''") & "')" & subclause1, "Mandant", con1)
                                dt = mn.DataTable("Mandant")
                                If dt.Rows.Count = 1 Then
                                    Dim mandant1 As String = dt.Rows(0)("MandantName")
                                    frmMain.lblnfo.Text = "Daten für " & mandanten(i) & "in Datenbank 2 werden gesucht"
                                    If dbVergleich.sqlBestand2 > -1 Then
                                        subclause2 = " AND SQLBestand =" & dbVergleich.sqlBestand2
                                    Else
                                        subclause2 = ""
                                    End If
                                    mn = New clsMultiDS("SELECT MandantName from Mandant WHERE (MandantName='" & mandanten(i).Trim.Replace("'", "''") & "' OR Mitglied='" & mandanten(i).Trim.Replace("'", "''") & "')" & subclause2, "Mandant", con2)
                                    dt = mn.DataTable("Mandant")
                                    If dt.Rows.Count = 1 Then
                                        Dim mandant2 As String = dt.Rows(0)("MandantName")
                                        ' doAuswertungMandant receives MandantName values here,
                                        ' whatever the list showed. Finally sets the lists'
                                        ' column back for the next analysis.
                                        dbVergleich.displayMember = "MandantName"
                                        Me.globDS = dbVergleich.doAuswertungMandant(Me.txtDB1.Text, Me.txtDB2.Text, mandant1, mandant2, Me.chkNurBW.Checked)

                                        If Not globDS Is Nothing Then
                                            Try
                                                frmMain.lblnfo.Text = mandanten(i) & " wird bearbeitet"
                                                Application.DoEvents()
                                                ' fill_report loads the dataset into the viewer,
                                                ' then the PDF is named after the shown value in the
                                                ' chosen folder, e.g. folder target and client X
                                                ' give target/X.pdf. A failing client shows a
                                                ' message and the loop goes on.
                                                fill_report(Me.globDS, Me.frxViewer)
                                                Me.frxViewer.exportReportToPDF(targetDir & "/" & mandanten(i) & ".pdf")

                                            Catch ex As Exception
                                                MsgBox(ex.Message)
                                            End Try

                                        Else
                                            Continue For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        ' Finally restores the lists' display column and re-enables the form even
                        ' if the loop stops midway.
                        dbVergleich.displayMember = listDisplay
                        screenwait(False)
                    End Try
                    frmMain.lblnfo.Text = "Fertig"
                End If
            End If
        End If

    End Sub


#End Region


End Class

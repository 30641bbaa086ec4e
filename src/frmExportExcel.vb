' Dialog for choosing an existing Excel file, one of its worksheets, a report type, a start cell
' and a header option, then opening that workbook in Excel through late-bound COM. The worksheet
' drop-down opens the file briefly to list its sheet names and closes it again. The export button
' reopens the workbook, keeps the matching sheet in workSheet and closes the dialog. The caller
' then reads the choices through the getter functions and workSheet. The cancel flag makes
' getExcelFile return an empty string, and closeme drops the held COM references.
Imports System.IO

Friend Class frmExportExcel
    Friend cancel As Boolean = False            ' user canceled operation
    Friend workSheet = Nothing            ' object to targeted worksheet
    Dim wb = Nothing             ' object to workbook

    Dim excelApp = Nothing         'Excel.application

    Friend Function withHeader() As Boolean
        withHeader = chkHeader.Checked
    End Function
    Friend Function getAuswertung() As String
        getAuswertung = cmbAuswertung.Text
    End Function
    Friend Function getBeginCell() As String
        getBeginCell = txtZelle.Text
    End Function
    ''' <summary>
    ''' Returns an empty string when the dialog was canceled or the path does not name an existing
    ''' file, so callers can test one value for both cases.
    ''' </summary>
    Friend Function getExcelFile() As String
        If cancel Then
            getExcelFile = ""
            Exit Function
        End If
        If Not File.Exists(txtExcelFile.Text) Then
            getExcelFile = ""
        Else
            getExcelFile = txtExcelFile.Text
        End If
    End Function
    ''' <summary>
    ''' Because CheckFileExists is set, only existing files can be picked. If the user cancels, the
    ''' current text box value comes back unchanged rather than an empty string.
    ''' </summary>
    Private Function getExcelDest(ByVal InitialDirectory As String) As String
        Dim usersTitle As String
        Using diaDoc As New SaveFileDialog
            With diaDoc
                usersTitle = .Title
                .InitialDirectory = InitialDirectory
                .Title = header & " Excel"
                .CheckFileExists = True
                If txtExcelFile.Text.Length > 0 Then
                    ' A path already in the text box takes precedence over the passed directory,
                    ' so the dialog reopens where the last file was.
                    .InitialDirectory = Path.GetDirectoryName(txtExcelFile.Text)
                End If
                .Filter = "Microsoft Excel (*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx"
                .CreatePrompt = False
                .OverwritePrompt = False

                If .ShowDialog = DialogResult.Cancel Then
                    Return txtExcelFile.Text
                Else
                    getExcelDest = .FileName
                End If
                .Title = usersTitle
            End With
        End Using
    End Function


    Private Sub txtExcelFile_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtExcelFile.Validating
        ' Editing the path invalidates the listed sheet names; they are read again on the next
        ' drop-down.
        cmbTabellenBlatt.Items.Clear()
        If Not File.Exists(txtExcelFile.Text) Then
        Else
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Set before closing so getExcelFile reports no file to the caller.
        cancel = True
        closeme()
        Me.Close()
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click

        Dim wsheet = Nothing

        Try

            ' Disabling the form blocks further clicks while Excel automation runs. DoEvents lets
            ' the disabled state repaint first.
            Me.Enabled = False
            Application.DoEvents()

            ' Validation failures leave through Exit Sub. The Finally block re-enables the form,
            ' but Me.Close is skipped, so the dialog stays open for correction.
            If cmbAuswertung.Text = "" Then
                cmbAuswertung.Focus()
                MsgBox("Auswertung fehlt", MsgBoxStyle.Information, header)
                Exit Sub
            End If
            If Not File.Exists(txtExcelFile.Text) Then
                MsgBox("Exceldatei nicht vorhanden", MsgBoxStyle.Information, header)
                Exit Sub
            End If
            excelApp = GetObject("", "Excel.application")

            If excelApp Is Nothing Then
                MsgBox("Microsoft Excel konnte nicht gestartet werden", MsgBoxStyle.Exclamation, header)
                Exit Sub
            End If

            ' Excel is made visible before the workbook opens, so the user sees it and it stays
            ' open for the caller to write into.
            excelApp.visible = True
            Application.DoEvents()
            wb = excelApp.Workbooks.Open(txtExcelFile.Text)
            ' Cleared so a sheet found in an earlier attempt cannot survive a failed lookup.
            workSheet = Nothing
            For Each wsheet In wb.Sheets
                ' The comparison is exact and case-sensitive. For example, "tabelle1" does not
                ' match a sheet named "Tabelle1".
                If wsheet.Name.Equals(cmbTabellenBlatt.Text) Then
                    workSheet = wsheet
                    Exit For
                End If
            Next
            If workSheet Is Nothing Then
                MsgBox("Tabellenblatt '" & cmbTabellenBlatt.Text & "' nicht gefunden", MsgBoxStyle.Information, header)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, header)
        Finally
            Me.Enabled = True
        End Try
        ' Any failure, shown above, also ends here and closes the dialog. workSheet may then still
        ' be Nothing.
        Me.Close()

    End Sub


    Private Sub cmdExcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExcelFile.Text = getExcelDest(txtExcelFile.Text)
    End Sub

    ''' <summary>
    ''' Only the form's references to the sheet and workbook are dropped. Excel itself is left
    ''' running and visible with the workbook still open.
    ''' </summary>
    Friend Sub closeme()
        If Not workSheet Is Nothing Then
            workSheet = Nothing
        End If
        If Not wb Is Nothing Then
            wb = Nothing
        End If
        If Not excelApp Is Nothing Then
            excelApp.Visible = True
        End If
    End Sub


    Private Sub frmExportExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults apply only when the designer or a prior use left the fields empty: sheet
        ' "Tabelle1", start cell "A1".
        If cmbTabellenBlatt.Text = "" Then
            cmbTabellenBlatt.Text = "Tabelle1"
        End If
        If txtZelle.Text = "" Then
            txtZelle.Text = "A1"
        End If
        cmbAuswertung.Items.Add("Verdichtete Darstellung")
        cmbAuswertung.Items.Add("Rückstellung je Mandant")
        cmbAuswertung.Items.Add("Unterschiede der Rechengrundlagen")
        cmbAuswertung.Items.Add("Unterschiede bei Mandanten")
        cmbAuswertung.Items.Add("Abweichende Prognoseangaben")
        cmbAuswertung.Items.Add("Zu- und Abgänge von Personen")
        cmbAuswertung.Items.Add("Periodengerechter Werteverbrauch")
        cmbAuswertung.Items.Add("nicht berechnete Personen")
        cmbAuswertung.Items.Add("Änderungen der Personendaten")
        cmbAuswertung.Items.Add("Altersstruktur")
        cmbAuswertung.Items.Add("Verlauf Barwerte")
        ' Restores the report type chosen last time from the application settings.
        cmbAuswertung.Text = My.Settings.ExcelAuswertung
    End Sub

    Friend Sub init(ByVal reportDocument As FastReportViewer.FRViewer)
    End Sub

    Private Sub cmbTabellenBlatt_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTabellenBlatt.DropDown

        ' Cleared first so repeated drop-downs do not append duplicate names.
        cmbTabellenBlatt.Items.Clear()

        Dim wsheet = Nothing

        Try
            Me.Enabled = False

            If Not File.Exists(txtExcelFile.Text) Then
                MsgBox("Exceldatei nicht vorhanden", MsgBoxStyle.Information, header)
                Exit Sub
            End If
            excelApp = GetObject("", "Excel.application")
            If excelApp Is Nothing Then
                ' If no automation object came back, a new Excel instance is created as a fallback
                ' before giving up.
                excelApp = CreateObject("Excel.application")
            End If
            If excelApp Is Nothing Then
                MsgBox("Microsoft Excel konnte nicht gestartet werden", MsgBoxStyle.Exclamation, header)
                Exit Sub
            End If
            wb = excelApp.Workbooks.Open(txtExcelFile.Text)
            For Each wsheet In wb.Sheets
                cmbTabellenBlatt.Items.Add(wsheet.Name)
            Next
            wsheet = Nothing
            ' The workbook is closed after its sheet names are read, so listing leaves no file
            ' open. The export button opens it again.
            wb.Close()
            wb = Nothing
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, header)
        Finally
            Me.Enabled = True
        End Try
    End Sub
End Class

Imports System.ComponentModel

''' <summary>
''' Job 8: inventories on a SQL Server. The stand-in server is a folder whose database Bestaende.mdf holds the 2023
''' inventory as "Abschluss 2023" and the 2024 one as "Abschluss 2024" (Inventar.SqlServer).
''' </summary>
Public Class SqlServerTests

    ''' <summary>
    ''' Answers a SQL Server button's dialogs: the InputBoxes with the answers in turn (Nothing cancels), then
    ''' frmSQLBestand, where every date is looked at (its inventories go to gesehen) before the given date and inventory
    ''' are chosen (their counts and totals go to gesehen) and opened.
    ''' </summary>
    Private Shared Function Dialoge(antworten As Queue(Of String), stichtag As String, bestand As String, gesehen As List(Of String)) As Func(Of Form, Boolean)
        ' The dialog timer ticks every 50 ms while a form is still open, so each form is answered
        ' at most once; Add returns False on a repeat.
        Dim erledigt As New HashSet(Of Form)
        Return Function(f As Form)
                   If Not erledigt.Add(f) Then Return False
                   If TypeOf f Is ZalmeTro.frmSQLBestand Then
                       Dim tage As ListBox = CType(Ui.Find(f, "lstStichtag"), ListBox)
                       Dim bestaende As ListBox = CType(Ui.Find(f, "lstBestand"), ListBox)
                       ' The dates are copied first so the loop runs over a fixed list. Selecting
                       ' each date fills lstBestand with that date's inventories, e.g.
                       ' "31.12.2024: Abschluss 2024, Planung 2024".
                       For Each tag As String In tage.Items.Cast(Of String).ToList()
                           tage.SelectedItem = tag
                           gesehen.Add(tag & ": " & String.Join(", ", bestaende.Items.Cast(Of String)))
                       Next
                       tage.SelectedItem = stichtag
                       bestaende.SelectedItem = bestand
                       ' This records the client count, person count and the two totals shown for
                       ' the chosen inventory, e.g. "3 8 2310000 2150000".
                       gesehen.Add(String.Join(" ", {"txtMandant", "txtPerson", "txtBarwert", "txtTeilwert"}.Select(Function(n) Ui.Find(f, n).Text)))
                       ' Returning True makes answerDialogs clear DialogHandler.
                       CType(Ui.Find(f, "cmdOpen"), Button).PerformClick()
                       Return True
                   End If
                   ' Every other modal form is taken for an InputBox, answered from the queue in
                   ' order; an empty queue makes Dequeue throw.
                   Dim antwort As String = antworten.Dequeue()
                   If antwort IsNot Nothing Then f.Controls.OfType(Of TextBox).Single().Text = antwort
                   f.DialogResult = If(antwort Is Nothing, DialogResult.Cancel, DialogResult.OK)
                   ' The handler stays active until a cancel, or until the last answer when no
                   ' frmSQLBestand follows. With {server, "Fehlt"} and no inventory, the first
                   ' call returns False and the second True.
                   Return antwort Is Nothing OrElse (antworten.Count = 0 AndAlso bestand Is Nothing)
               End Function
    End Function

    ''' <summary>Runs a whole-inventory analysis of clients (movements and parameters) and gives its Mandant table.</summary>
    Private Shared Function Vergleiche(frm As ZalmeTro.frmBestand) As String()
        Ui.Run(Sub()
                   For i As Integer = 0 To frm.clbOptionen.Items.Count - 1
                       ' Only analyses 1 and 2 stay checked, so the run yields just the Mandant
                       ' comparison read below.
                       frm.clbOptionen.SetItemChecked(i, i = 1 OrElse i = 2)
                   Next
                   ZalmeTro.My.Settings.chkZukuenftigeRentner = False
                   CType(Ui.Find(frm, "optBestand"), RadioButton).Checked = True
               End Sub)
        ' The click runs on the UI thread and returns only after its handler ends; modal dialogs
        ' it opens are answered by the timer meanwhile.
        Ui.Click("cmdAuswerten")
        ' Each client row becomes its name plus its Akt value, e.g. "Stadt Adorf 1.9".
        Return Ui.Eval(Function() frm.globDS.Tables("Mandant").Rows.Cast(Of DataRow).Select(Function(r) r("Mandantname").ToString & " " & r("Akt").ToString).ToArray())
    End Function

    ''' <summary>The client names that a client list of the main window offers.</summary>
    Private Shared Function Mandanten(frm As ZalmeTro.frmBestand, liste As String) As String()
        ' The combo box is bound to rows, so its items are DataRowViews read by their MandantName
        ' column.
        Return Ui.Eval(Function() CType(Ui.Find(frm, liste), ComboBox).Items.Cast(Of DataRowView).Select(Function(r) CStr(r("MandantName"))).ToArray())
    End Function

    <Fact>
    Public Sub SqlServerButtonWaehltBestandUndAnalyseVergleichtIhnMitDatei()
        Dim server As String = Inventar.SqlServer()
        Dim datei As String = Inventar.Bestaende()(1)
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Dim gesehen As New List(Of String)
        Ui.Run(Sub()
                   Ui.Find(frm, "txtDB2").Text = datei
                   CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = True
                   CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 0
               End Sub)
        ' The flag takes effect only once Startbild rebuilds the start screen, which shows the SQL
        ' Server buttons. The Finally block clears it and rebuilds again so later tests start
        ' without them.
        ZalmeTro.GlobalVars.glob_SQLSERVER = True
        Try
            Ui.Startbild()
            Assert.True(Ui.Eval(Function() Ui.Find(frm, "cmdSQLServer1").Visible))
            Ui.ClearMessages()
            ' The queue answers the server folder and then the database name; frmSQLBestand is
            ' then answered with the given date and inventory.
            Ui.DialogHandler = Dialoge(New Queue(Of String)({server, "Bestaende"}), "31.12.2023", "Abschluss 2023", gesehen)
            Ui.Click("cmdSQLServer1")
        Finally
            ZalmeTro.GlobalVars.glob_SQLSERVER = False
            Ui.Startbild()
        End Try
        Assert.Equal({"31.12.2024: Abschluss 2024, Planung 2024", "31.12.2023: Abschluss 2023", "3 8 2310000 2150000"}, gesehen)
        ' The chosen inventory is written as "SQL Server: W:", server, database, inventory and
        ' date joined by colons.
        Assert.Equal("SQL Server: W:" & server & ":Bestaende:Abschluss 2023:31.12.2023", Ui.Eval(Function() Ui.Find(frm, "txtDB1").Text))
        Assert.Equal({"Amt Cedorf", "Gemeinde Bedorf", "Stadt Adorf"}, Mandanten(frm, "cmbMandant1"))
        ' Clients in both inventories show their value, Amt Cedorf, found only in 2023, is
        ' "entfallen", and Stadt Dedorf, found only in 2024, is "hinzugekommen".
        Assert.Equal({"Stadt Adorf 1.9", "Gemeinde Bedorf 1.9", "Amt Cedorf entfallen", "400 Stadt Dedorf hinzugekommen"}, Vergleiche(frm))
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub GetippteBeschreibungVergleichtZweiSqlServerBestaende()
        Dim server As String = Inventar.SqlServer()
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Dim bestand As String = "SQL Server: W:" & server & ":Bestaende:"
        Ui.ClearMessages()
        Ui.Run(Sub()
                   CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = True
                   CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 0
                   For Each feld As String() In {({"txtDB1", "Abschluss 2023:31.12.2023"}), ({"txtDB2", "Abschluss 2024:31.12.2024"})}
                       Ui.Find(frm, feld(0)).Text = bestand & feld(1)
                       ' Setting Text does not validate, so Validating is raised by hand to load
                       ' the typed inventory as a button choice would.
                       Ui.Raise(Ui.Find(frm, feld(0)), "OnValidating", New CancelEventArgs)
                   Next
               End Sub)
        Assert.Equal({"Amt Cedorf", "Gemeinde Bedorf", "Stadt Adorf"}, Mandanten(frm, "cmbMandant1"))
        Assert.Equal({"Gemeinde Bedorf", "Stadt Adorf", "Stadt Dedorf"}, Mandanten(frm, "cmbMandant2"))
        Assert.Equal({"Stadt Adorf 1.9", "Gemeinde Bedorf 1.9", "Amt Cedorf entfallen", "400 Stadt Dedorf hinzugekommen"}, Vergleiche(frm))
        Assert.Empty(Ui.Messages)

        ' Abbruch der Eingabe des Servers und eine Datenbank, die es nicht gibt, lassen das Feld, wie es war.
        ZalmeTro.GlobalVars.glob_SQLSERVER = True
        Try
            Ui.Startbild()
            ' A single Nothing cancels the server InputBox.
            Ui.DialogHandler = Dialoge(New Queue(Of String)({Nothing}), Nothing, Nothing, Nothing)
            Ui.Click("cmdSQLServer2")
            ' The second run names a database that does not exist. Both runs must leave txtDB2
            ' unchanged, and only the second adds a message.
            Ui.DialogHandler = Dialoge(New Queue(Of String)({server, "Fehlt"}), Nothing, Nothing, Nothing)
            Ui.Click("cmdSQLServer2")
        Finally
            ZalmeTro.GlobalVars.glob_SQLSERVER = False
            Ui.Startbild()
        End Try
        Assert.Equal(bestand & "Abschluss 2024:31.12.2024", Ui.Eval(Function() Ui.Find(frm, "txtDB2").Text))
        Assert.Single(Ui.Messages)
        Assert.StartsWith("Die Datenbank 'Fehlt' auf dem SQL Server '" & server & "' kann nicht geöffnet werden", Ui.Messages(0))

        ' A database holding one inventory, named without inventory and date: all its clients count.
        Inventar.Erzeuge(Path.Combine("sqlserver", "Einzeln.mdf"), "bestand2024.sql")
        Ui.Run(Sub()
                   ' Only server and database are named, with no inventory or date, so every
                   ' client of the 2024 data counts.
                   Ui.Find(frm, "txtDB2").Text = "SQL Server: W:" & server & ":Einzeln"
                   Ui.Raise(Ui.Find(frm, "txtDB2"), "OnValidating", New CancelEventArgs)
               End Sub)
        Assert.Equal({"Gemeinde Bedorf", "Stadt Adorf", "Stadt Dedorf"}, Mandanten(frm, "cmbMandant2"))
        Assert.Equal({"Stadt Adorf 1.9", "Gemeinde Bedorf 1.9", "Amt Cedorf entfallen", "400 Stadt Dedorf hinzugekommen"}, Vergleiche(frm))
    End Sub

End Class

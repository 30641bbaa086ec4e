''' <summary>
''' Job 3: the two inventories are taken by browsing, typing and drag and drop, each file is checked, and the client
''' lists fill by Name or Nummer; the data layer reads the inventories' Syspar values.
''' </summary>
Public Class DatenTests

    Private ReadOnly frm As ZalmeTro.frmBestand = Ui.Main()

    Private Function Text(name As String) As TextBox
        Return CType(Ui.Find(frm, name), TextBox)
    End Function

    ''' <summary>Die Einträge einer Mandantenliste, wie sie angezeigt werden.</summary>
    Private Function Liste(name As String) As String
        Dim cmb As ComboBox = CType(Ui.Find(frm, name), ComboBox)
        Return String.Join(";", cmb.Items.Cast(Of Object).Select(Function(o) cmb.GetItemText(o)))
    End Function

    ''' <summary>Lässt eine Datei auf das Textfeld fallen, wie Windows Forms es meldet; gibt den Effekt von DragEnter.</summary>
    Private Shared Function Ablegen(box As TextBox, datei As String) As DragDropEffects
        Dim daten As New DataObject("FileDrop", New String() {datei})
        Dim e As New DragEventArgs(daten, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Ui.Raise(box, "OnDragEnter", e)
        If e.Effect <> DragDropEffects.None Then Ui.Raise(box, "OnDragDrop", e)
        Return e.Effect
    End Function

    ''' <summary>Tippt den Pfad in das Textfeld und verlässt es, so dass Validating läuft.</summary>
    Private Sub Tippen(box As TextBox, pfad As String)
        box.Focus()
        box.Text = pfad
        Ui.Find(frm, "txtBenennung1").Focus()
    End Sub

    ''' <summary>
    ''' Bestand 1 by drag and drop, Bestand 2 by the browse button's file dialog: the client lists fill by Name, then by
    ''' Nummer; both paths typed the other way round (validated on leaving the box) swap the lists; a drop onto Bestand 2 refills its list.
    ''' </summary>
    <Fact>
    Public Sub BestaendeWaehlenUndMandantenListen()
        Dim db As String() = Inventar.Bestaende()
        Ui.ClearMessages()
        Ui.Run(Sub()
                   Text("txtDB1").Text = ""
                   Text("txtDB2").Text = ""
                   CType(Ui.Find(frm, "optMandantName"), RadioButton).Checked = True
                   CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 0
                   ' Drag and drop auf Bestand 1
                   Assert.Equal(DragDropEffects.Move, Ablegen(Text("txtDB1"), db(0)))
                   Assert.Equal(db(0), Text("txtDB1").Text)
               End Sub)
        ' Durchsuchen für Bestand 2
        Ui.DialogHandler = Ui.Waehle(db(1))
        Ui.Click("cmdDB2")
        Ui.Run(Sub()
                   Assert.Equal(db(1), Text("txtDB2").Text)
                   Assert.Equal("Amt Cedorf;Gemeinde Bedorf;Stadt Adorf", Liste("cmbMandant1"))
                   Assert.Equal("Gemeinde Bedorf;Stadt Adorf;Stadt Dedorf", Liste("cmbMandant2"))
                   CType(Ui.Find(frm, "cmbMandantSelect"), ComboBox).SelectedIndex = 1
                   Assert.Equal("100;200;300", Liste("cmbMandant1"))
                   Assert.Equal("100;200;400", Liste("cmbMandant2"))
                   ' Getippt, vertauscht
                   Tippen(Text("txtDB1"), db(1))
                   Tippen(Text("txtDB2"), db(0))
                   Assert.Equal("100;200;400", Liste("cmbMandant1"))
                   Assert.Equal("100;200;300", Liste("cmbMandant2"))
                   ' Abgelegt auf Bestand 2: dessen Liste zeigt den abgelegten Bestand
                   Assert.Equal(DragDropEffects.Move, Ablegen(Text("txtDB2"), db(1)))
                   Assert.Equal("100;200;400", Liste("cmbMandant2"))
               End Sub)
        Assert.Empty(Ui.Messages)
    End Sub

    ''' <summary>
    ''' isHPRDB: a NORRERIO 4 inventory (no Release 5 or higher), a file that is no database and an inventory without
    ''' PersErg are refused with their messages, on every way in; DragEnter takes .mdb/.accdb only.
    ''' </summary>
    <Fact>
    Public Sub FremdeDateienAbgelehnt()
        Dim gut As String() = Inventar.Bestaende()
        Dim n4 As String = Inventar.Erzeuge("norrerio4.mdb", "INSERT INTO Syspar (Code, Wert) VALUES ('Release', '4.2'); INSERT INTO Mandant (MandantName, Mitglied) VALUES ('Alt', '1');")
        Dim fremd As String = Path.Combine(Inventar.Ordner, "fremd.accdb")
        File.WriteAllText(fremd, "keine Datenbank")
        Dim ohneErg As String = Inventar.Erzeuge("ohneErg.mdb", "DROP TABLE PersErg; INSERT INTO Syspar (Code, Wert) VALUES ('Release', '6.0');")
        Ui.ClearMessages()
        Ui.Run(Sub()
                   Text("txtDB1").Text = gut(0)
                   Text("txtDB2").Text = gut(1)
                   Assert.Equal(DragDropEffects.None, Ablegen(Text("txtDB1"), Path.ChangeExtension(n4, ".txt")))
                   Assert.Equal(DragDropEffects.Move, Ablegen(Text("txtDB1"), n4))
                   Assert.Equal(gut(0), Text("txtDB1").Text)
               End Sub)
        Ui.DialogHandler = Ui.Waehle(fremd)
        Ui.Click("cmdDB2")
        Ui.Run(Sub()
                   Assert.Equal(gut(1), Text("txtDB2").Text)
                   Tippen(Text("txtDB1"), ohneErg)
               End Sub)
        Assert.Equal(3, Ui.Messages.Count)
        Assert.Contains("ist eine NORRERIO-4 Datenbank", Ui.Messages(0))
        Assert.Contains("ist KEINE NORRERIO Datenbank", Ui.Messages(1))
        Assert.Contains("KEINE NORRERIO Datenbank", Ui.Messages(2))
        Assert.Contains("PersErg", Ui.Messages(2))
    End Sub

    ''' <summary>
    ''' Settings.getSysPar reads each inventory's Syspar values, and the default for a code it lacks; the template under
    ''' the default code RGVorlage; a change that the inventory refuses, and calculation bases it lacks, are reported.
    ''' </summary>
    <Fact>
    Public Sub SysparLesen()
        Dim db As String() = Inventar.Bestaende()
        Inventar.Sqlite(db(1), "INSERT INTO Syspar (Code, Wert) VALUES ('RGVorlage', 'BilMoG'); DROP TABLE Rechengrundlagen;" &
                        "CREATE TRIGGER sperre BEFORE UPDATE ON Syspar BEGIN SELECT RAISE(ABORT, 'gesperrt'); END;")
        Ui.ClearMessages()
        Ui.Run(Sub()
                   Assert.True(ZalmeTro.dbVergleich.openDB(db(0), db(1), True))
                   ZalmeTro.norrerio5Conn = ZalmeTro.dbVergleich.privConn1
                   Assert.Equal("31.12.2023", ZalmeTro.Settings.getSysPar("Stichtag"))
                   Assert.Equal("HGB Teilwertverfahren", ZalmeTro.Settings.getSysPar("aktVorlage60"))
                   Assert.Equal("nichts", ZalmeTro.Settings.getSysPar("gibtsNicht", "nichts"))
                   ZalmeTro.norrerio5Conn = ZalmeTro.dbVergleich.privConn2
                   Assert.Equal("31.12.2024", ZalmeTro.Settings.getSysPar("Stichtag"))
                   Assert.Equal("HGB Anwartschaftsbarwertverfahren (PUC)", ZalmeTro.NORRERIO.getAktVorlage(ZalmeTro.norrerio5Conn))
                   ZalmeTro.Settings.setSysPar("Stichtag", "31.12.2025")
                   Dim namen As New Collection From {"Stichtag"}
                   Dim werte As New Collection
                   werte.Add("31.12.2025", "Stichtag")
                   ZalmeTro.Settings.setSysPar(namen, werte)
                   ZalmeTro.rechengrundlagen.rgInit()
                   Assert.True(ZalmeTro.norrerio5Conn.isClosed)
               End Sub)
        Assert.Equal(3, Ui.Messages.Count)
        Assert.Contains("Stichtag kann nicht gespeichert werden", Ui.Messages(0))
        Assert.Contains("Systemparameter können nicht gespeichert werden", Ui.Messages(1))
        Assert.Contains("Rechengrundlagen können nicht geladen werden", Ui.Messages(2))
        Assert.Equal("31.12.2024", Inventar.Sqlite(db(1), "SELECT Wert FROM Syspar WHERE Code = 'Stichtag'"))
    End Sub

    ''' <summary>
    ''' The system tables (norrerio5System.mdb in the data folder): a year without a row, and tables the database lacks,
    ''' give 0 after a message each.
    ''' </summary>
    <Fact>
    Public Sub SystemtabellenOhneWert()
        Dim ordner As String = Directory.CreateDirectory(Path.Combine(Inventar.Ordner, "system", "Daten")).Parent.FullName
        Inventar.Erzeuge(Path.Combine("system", "Daten", "norrerio5System.mdb"),
                         "CREATE TABLE Properties (Release TEXT); INSERT INTO Properties VALUES ('6.0'); CREATE TABLE Bemessungsgrenze (Jahr INT, West REAL, Ost REAL);")
        Dim vorher As String = Environment.CurrentDirectory
        Ui.ClearMessages()
        Try
            Ui.Run(Sub()
                       ZalmeTro.isEntwUmgebung = True
                       Environment.CurrentDirectory = ordner
                       Assert.True(ZalmeTro.systemTabellenPRINOVIK.openConn(New Label))
                       Dim tag As Date = #12/31/2023#
                       Assert.Equal(New Single() {0, 0, 0, 0, 0}, {ZalmeTro.systemTabellenPRINOVIK.getBBG(2023, "Bund"),
                                    ZalmeTro.systemTabellenPRINOVIK.getAmtZu(tag, ZalmeTro.PrConst.Tab_LBS(5), "Bund"),
                                    ZalmeTro.systemTabellenPRINOVIK.getFeuerWehrZulage(tag, "Bund"),
                                    ZalmeTro.systemTabellenPRINOVIK.getBsgC(tag, "A13", "Bund"),
                                    ZalmeTro.systemTabellenPRINOVIK.getFamilienZuschlagC(tag, "A13", "Bund")})
                       ZalmeTro.systemTabellenPRINOVIK.closeConn()
                   End Sub)
        Finally
            ZalmeTro.isEntwUmgebung = False
            Environment.CurrentDirectory = vorher
        End Try
        Assert.Equal(5, Ui.Messages.Count)
    End Sub

End Class

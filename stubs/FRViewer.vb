' Stand-in for the report viewer control FastReportViewer.FRViewer: shows and exports plainly what the report holds.
Imports System.IO
Imports System.Xml.Linq
Imports MiniExcelLibs
Imports UglyToad.PdfPig.Content
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Fonts.Standard14Fonts
Imports UglyToad.PdfPig.Writer

Namespace FastReportViewer

    ''' <summary>
    ''' Berichtsanzeige. Ein Bericht besteht aus dem Titel und den Parametern seiner .frx-Datei, den
    ''' Werten, die der Aufrufer den Parametern gibt, den Tabellen des übergebenen Datensatzes und der
    ''' Fußzeile. Anzeige, PDF- und Excel-Export geben denselben Inhalt (berichtsinhalt) wieder.
    ''' </summary>
    Public Class FRViewer
        Inherits UserControl

        Private titel As String = ""
        Private paramNamen As New List(Of String)
        Private paramWerte As New Dictionary(Of String, Object)
        Private fussTitel As String = ""
        Private fussVersion As NORRERIOVersion = Nothing
        Private daten As DataSet = Nothing
        Private lstBericht As ListBox

        ''' <summary>Der Inhalt eines Berichtes, aus dem Anzeige und Exporte entstehen.</summary>
        Private Class Berichtsteile
            Friend Titel As String
            ''' <summary>Spalten Parameter und Wert, je Parameter eine Zeile.</summary>
            Friend Parameter As DataTable
            ''' <summary>Die Tabellen des Datensatzes, die Zeilen haben.</summary>
            Friend Tabellen As New List(Of DataTable)
            Friend Fusszeile As String
        End Class

        ''' <summary>Legt die leere Anzeige an.</summary>
        Public Sub New()
            lstBericht = New ListBox With {
                .Name = "lstBericht",
                .IntegralHeight = False,
                .HorizontalScrollbar = True,
                .SelectionMode = SelectionMode.None,
                .Dock = DockStyle.Fill,
                .Font = New Font(FontFamily.GenericMonospace, 9)
            }
            Me.Controls.Add(lstBericht)
        End Sub

        ''' <summary>Der Text, den showReport zuletzt angezeigt hat (leer nach clear).</summary>
        Public ReadOnly Property angezeigterText As String
            Get
                Return String.Join(vbCrLf, lstBericht.Items.Cast(Of String))
            End Get
        End Property

        ''' <summary>Liest die Berichtsdefinition (.frx): Titel und Parameter. Bisherige Werte entfallen.</summary>
        ''' <param name="frxPath">Pfad der .frx-Datei.</param>
        Public Sub loadReport(frxPath As String)
            Dim doc As XDocument
            Using stream As FileStream = File.OpenRead(frxPath)
                doc = XDocument.Load(stream)
            End Using
            titel = If(doc.Root.Attribute("ReportInfo.Name")?.Value, Path.GetFileNameWithoutExtension(frxPath))
            paramNamen = New List(Of String)
            paramWerte = New Dictionary(Of String, Object)
            For Each param As XElement In doc.Root.Elements("Dictionary").Elements("Parameter")
                paramNamen.Add(param.Attribute("Name").Value)
            Next
        End Sub

        ''' <summary>Die Namen der Berichtsparameter in der Reihenfolge der .frx-Datei.</summary>
        Public Function getParams() As List(Of String)
            Return New List(Of String)(paramNamen)
        End Function

        ''' <summary>Setzt den Wert eines Berichtsparameters; ein unbekannter Name kommt hinzu.</summary>
        Public Sub setParam(name As String, value As Object)
            If Not paramNamen.Contains(name) Then paramNamen.Add(name)
            paramWerte(name) = value
        End Sub

        ''' <summary>Setzt die Fußzeile des Berichtes.</summary>
        Public Sub setFooter(title As String, version As NORRERIOVersion)
            fussTitel = title
            fussVersion = version
        End Sub

        ''' <summary>Übergibt den Datensatz, dessen Tabellen der Bericht zeigt.</summary>
        Public Sub changeConnection(data As DataSet)
            daten = data
        End Sub

        ''' <summary>Zeigt den Bericht im Steuerelement an.</summary>
        Public Sub showReport()
            Dim inhalt As Berichtsteile = berichtsinhalt()
            Dim zeilen As List(Of String) = berichtszeilen(inhalt)
            zeilen.Add("")
            zeilen.Add(inhalt.Fusszeile)
            lstBericht.BeginUpdate()
            lstBericht.Items.Clear()
            lstBericht.Items.AddRange(zeilen.ToArray())
            lstBericht.EndUpdate()
        End Sub

        ''' <summary>Leert die Anzeige und vergisst Bericht, Parameter, Fußzeile und Datensatz.</summary>
        Public Sub clear()
            titel = ""
            paramNamen = New List(Of String)
            paramWerte = New Dictionary(Of String, Object)
            fussTitel = ""
            fussVersion = Nothing
            daten = Nothing
            lstBericht.Items.Clear()
        End Sub

        ''' <summary>Schreibt den Bericht als PDF (A4, Helvetica); die Fußzeile steht auf jeder Seite.</summary>
        ''' <param name="fileName">Die Zieldatei; eine vorhandene wird überschrieben.</param>
        Public Sub exportReportToPDF(fileName As String)
            Const rand As Double = 40
            Const schrift As Double = 8
            Const zeilenHoehe As Double = 11
            Dim inhalt As Berichtsteile = berichtsinhalt()
            Dim zeilen As List(Of String) = berichtszeilen(inhalt)

            Using builder As New PdfDocumentBuilder()
                Dim font As PdfDocumentBuilder.AddedFont = builder.AddStandard14Font(Standard14Font.Helvetica)
                Dim seite As PdfPageBuilder = Nothing
                Dim seitenNr As Integer = 0
                Dim y As Double = 0
                For Each zeile As String In zeilen
                    Dim rest As String = pdfText(zeile)
                    ' Eine Zeile, die breiter als die Seite ist, wird dort umbrochen, wo ein Zeichen
                    ' den rechten Rand überschreitet; der Rest folgt eingerückt.
                    Do
                        If seite Is Nothing OrElse y < rand + 2 * zeilenHoehe Then
                            seite = builder.AddPage(PageSize.A4)
                            seitenNr += 1
                            seite.AddText(pdfText(inhalt.Fusszeile & "   Seite " & seitenNr), schrift, New PdfPoint(rand, rand / 2), font)
                            y = seite.PageSize.Height - rand
                        End If
                        Dim umbruch As Integer = -1
                        If rest.Length > 0 Then
                            Dim buchstaben = seite.MeasureText(rest, schrift, New PdfPoint(rand, y), font)
                            For i As Integer = 1 To buchstaben.Count - 1
                                If buchstaben(i).EndBaseLine.X > seite.PageSize.Width - rand Then
                                    umbruch = i
                                    Exit For
                                End If
                            Next
                        End If
                        If umbruch > 0 Then
                            seite.AddText(rest.Substring(0, umbruch), schrift, New PdfPoint(rand, y), font)
                            rest = "    " & rest.Substring(umbruch)
                        Else
                            If rest.Length > 0 Then seite.AddText(rest, schrift, New PdfPoint(rand, y), font)
                            rest = Nothing
                        End If
                        y -= zeilenHoehe
                    Loop While rest IsNot Nothing
                Next
                File.WriteAllBytes(fileName, builder.Build())
            End Using
        End Sub

        ''' <summary>
        ''' Schreibt den Bericht als Excel-Datei: ein Blatt "Bericht" mit Titel, Parametern und
        ''' Fußzeile, dann je Tabelle mit Zeilen ein Blatt mit deren Namen.
        ''' </summary>
        ''' <param name="fileName">Die Zieldatei (.xlsx); eine vorhandene wird überschrieben.</param>
        Public Sub exportReportToExcel(fileName As String)
            Dim inhalt As Berichtsteile = berichtsinhalt()
            Dim blaetter As New Dictionary(Of String, Object)
            Dim bericht As DataTable = inhalt.Parameter.Clone()
            bericht.Rows.Add("Titel", inhalt.Titel)
            For Each row As DataRow In inhalt.Parameter.Rows
                bericht.ImportRow(row)
            Next
            bericht.Rows.Add("Fußzeile", inhalt.Fusszeile)
            blaetter.Add("Bericht", bericht)
            For Each tabelle As DataTable In inhalt.Tabellen
                ' Blattnamen: höchstens 31 Zeichen, ohne : \ / ? * [ ], eindeutig ohne Rücksicht auf
                ' Groß-/Kleinschreibung.
                Dim name As String = New String(tabelle.TableName.Where(Function(c) ":\/?*[]".IndexOf(c) < 0).ToArray())
                If name.Length > 31 Then name = name.Substring(0, 31)
                If name.Length = 0 Then name = "Tabelle"
                Dim nr As Integer = 1
                Dim kandidat As String = name
                Do While blaetter.Keys.Any(Function(k) String.Equals(k, kandidat, StringComparison.OrdinalIgnoreCase))
                    nr += 1
                    kandidat = Strings.Left(name, 31 - CStr(nr).Length - 1) & "_" & nr
                Loop
                ' Als schlichte DataTable: eine typisierte Tabelle ist eine Aufzählung ihrer Zeilen, die
                ' MiniExcel sonst als Objekte mit Indexer abweist.
                Dim blatt As New DataTable(tabelle.TableName)
                blatt.Merge(tabelle)
                blaetter.Add(kandidat, blatt)
            Next
            MiniExcel.SaveAs(fileName, blaetter, True, "Bericht", ExcelType.XLSX, Nothing, True)
        End Sub

        ''' <summary>Stellt den Inhalt des Berichtes aus Definition, Parametern, Fußzeile und Datensatz zusammen.</summary>
        Private Function berichtsinhalt() As Berichtsteile
            Dim inhalt As New Berichtsteile
            inhalt.Titel = titel
            inhalt.Parameter = New DataTable("Parameter")
            inhalt.Parameter.Columns.Add("Parameter", GetType(String))
            inhalt.Parameter.Columns.Add("Wert", GetType(String))
            For Each name As String In paramNamen
                Dim wert As Object = Nothing
                paramWerte.TryGetValue(name, wert)
                inhalt.Parameter.Rows.Add(name, wertText(wert))
            Next
            If daten IsNot Nothing Then
                For Each tabelle As DataTable In daten.Tables
                    If tabelle.Rows.Count > 0 Then inhalt.Tabellen.Add(tabelle)
                Next
            End If
            inhalt.Fusszeile = fussTitel
            If fussVersion IsNot Nothing Then inhalt.Fusszeile &= "   " & fussVersion.ToString()
            Return inhalt
        End Function

        ''' <summary>
        ''' Der Bericht als Textzeilen ohne Fußzeile: Titel, Parameter mit Werten, dann jede Tabelle
        ''' mit Spaltenköpfen und Zeilen, die Spalten auf gleiche Breite aufgefüllt.
        ''' </summary>
        Private Function berichtszeilen(inhalt As Berichtsteile) As List(Of String)
            Dim zeilen As New List(Of String)
            zeilen.Add(inhalt.Titel)
            zeilen.Add("")
            zeilen.Add("Parameter")
            For Each row As DataRow In inhalt.Parameter.Rows
                zeilen.Add("  " & CStr(row("Parameter")) & ": " & CStr(row("Wert")))
            Next
            For Each tabelle As DataTable In inhalt.Tabellen
                zeilen.Add("")
                zeilen.Add("Tabelle " & tabelle.TableName & " (" & tabelle.Rows.Count & " Zeilen)")
                Dim texte As New List(Of String())
                texte.Add(tabelle.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
                For Each row As DataRow In tabelle.Rows
                    texte.Add(row.ItemArray.Select(Function(o) wertText(o)).ToArray())
                Next
                Dim breiten(tabelle.Columns.Count - 1) As Integer
                For Each t As String() In texte
                    For c As Integer = 0 To t.Length - 1
                        breiten(c) = Math.Max(breiten(c), t(c).Length)
                    Next
                Next
                For Each t As String() In texte
                    zeilen.Add("  " & String.Join(" | ", t.Select(Function(s, c) s.PadRight(breiten(c)))).TrimEnd())
                    If t Is texte(0) Then zeilen.Add("  " & String.Join("-+-", breiten.Select(Function(b) New String("-"c, b))))
                Next
            Next
            ' Zeilenumbrüche in Werten (z.B. einer mehrzeiligen Bemerkung) ergeben eigene, eingerückte Zeilen.
            Return zeilen.SelectMany(Function(z) z.Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None).
                                                  Select(Function(t, n) If(n = 0, t, "    " & t))).ToList()
        End Function

        ''' <summary>Ein Wert als Text: leer für Nothing/DBNull, ein Datum ohne Uhrzeit nur als Datum.</summary>
        Private Shared Function wertText(wert As Object) As String
            If wert Is Nothing OrElse IsDBNull(wert) Then Return ""
            If TypeOf wert Is Date Then Return CStr(wert)
            Return Convert.ToString(wert)
        End Function

        ''' <summary>
        ''' Text für die Standardschrift Helvetica, die hier nur die druckbaren ASCII-Zeichen kennt:
        ''' Umlaute und ß werden umschrieben (ä zu ae), andere Buchstaben verlieren ihre Akzente,
        ''' was dann noch fehlt, wird '?'.
        ''' </summary>
        Private Shared Function pdfText(text As String) As String
            Dim sb As New System.Text.StringBuilder
            For Each c As Char In text
                Select Case c
                    Case "ä"c : sb.Append("ae")
                    Case "ö"c : sb.Append("oe")
                    Case "ü"c : sb.Append("ue")
                    Case "Ä"c : sb.Append("Ae")
                    Case "Ö"c : sb.Append("Oe")
                    Case "Ü"c : sb.Append("Ue")
                    Case "ß"c : sb.Append("ss")
                    Case ChrW(&H20AC) : sb.Append("EUR")
                    Case vbTab : sb.Append("    ")
                    Case ChrW(&HA0) : sb.Append(" "c)
                    Case ChrW(&H2013), ChrW(&H2014) : sb.Append("-"c)
                    Case ChrW(&H2018), ChrW(&H2019), ChrW(&H201A) : sb.Append("'"c)
                    Case ChrW(&H201C), ChrW(&H201D), ChrW(&H201E) : sb.Append(""""c)
                    Case Else
                        Dim basis As Char = c.ToString().Normalize(System.Text.NormalizationForm.FormD)(0)
                        sb.Append(If(AscW(basis) >= 32 AndAlso AscW(basis) < 127, basis, "?"c))
                End Select
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace

Option Strict Off
Option Explicit On

'''<summary>
'''Result DataSet of an inventory comparison. The constructor creates all sixteen tables; every
'''column allows DBNull and no column carries a key or unique constraint, because the analyses add
'''rows before they fill them. Codes and names compare case-insensitively, and values given as
'''text (for example "0" &amp; 1234,5) are converted with the current culture.
'''</summary>
Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Private tableMetadaten As MetadatenDataTable
    
    Private tableBesonderheiten As BesonderheitenDataTable
    
    Private tableTechnRentner As TechnRentnerDataTable
    
    Private tableWertAnalysePersonen As Global.System.Data.DataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property Metadaten() As MetadatenDataTable
        Get
            Return Me.tableMetadaten
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property Besonderheiten() As BesonderheitenDataTable
        Get
            Return Me.tableBesonderheiten
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property TechnRentner() As TechnRentnerDataTable
        Get
            Return Me.tableTechnRentner
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property WertAnalysePersonen() As Global.System.Data.DataTable
        Get
            Return Me.tableWertAnalysePersonen
        End Get
    End Property
    
    '''<summary>
    '''Builds the tables in a fixed order; the tables without typed access are plain DataTables
    '''that the analyses reach through Tables(name).
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "ds"
        Me.CaseSensitive = false
        Me.Locale = Global.System.Globalization.CultureInfo.CurrentCulture
        Dim table As Global.System.Data.DataTable
        
        ' Codes such as "Akt" or "Bestand1" with their values, read back by getSysparDS.
        table = New Global.System.Data.DataTable("syspar")
        table.Columns.Add("code", GetType(String))
        table.Columns.Add("wert", GetType(String))
        MyBase.Tables.Add(table)
        
        Me.tableMetadaten = New MetadatenDataTable()
        MyBase.Tables.Add(Me.tableMetadaten)
        
        ' Akt, Vj and parameter hold text: "entfallen"/"hinzugekommen" or the compared client value.
        table = New Global.System.Data.DataTable("Mandant")
        table.Columns.Add("Mandantname", GetType(String))
        table.Columns.Add("Akt", GetType(String))
        table.Columns.Add("Vj", GetType(String))
        table.Columns.Add("parameter", GetType(String))
        MyBase.Tables.Add(table)
        
        table = New Global.System.Data.DataTable("mandantBW")
        table.Columns.Add("mandantname", GetType(String))
        table.Columns.Add("vj", GetType(Decimal))
        table.Columns.Add("akt", GetType(Decimal))
        MyBase.Tables.Add(table)
        
        ' stichtag is text: it receives both the raw gueltig/stichtag value and that value as String.
        table = New Global.System.Data.DataTable("prognose")
        table.Columns.Add("stichtag", GetType(String))
        table.Columns.Add("Akt", GetType(Decimal))
        table.Columns.Add("Vj", GetType(Decimal))
        table.Columns.Add("personengruppe", GetType(String))
        table.Columns.Add("abstichtagAkt", GetType(String))
        table.Columns.Add("abstichtagVj", GetType(String))
        MyBase.Tables.Add(table)
        
        table = New Global.System.Data.DataTable("Rechengrundlagen")
        table.Columns.Add("parameter", GetType(String))
        table.Columns.Add("vj", GetType(String))
        table.Columns.Add("akt", GetType(String))
        MyBase.Tables.Add(table)
        
        table = New Global.System.Data.DataTable("Fehler")
        table.Columns.Add("personengruppe", GetType(String))
        table.Columns.Add("fehlertext", GetType(String))
        table.Columns.Add("persnr", GetType(String))
        table.Columns.Add("persname", GetType(String))
        table.Columns.Add("gebdat", GetType(Date))
        table.Columns.Add("status", GetType(String))
        table.Columns.Add("stichtag", GetType(Date))
        MyBase.Tables.Add(table)
        
        ' gebdat is text, because additions and departures write it as gebdat & "", which is "" for
        ' a missing birth date.
        table = New Global.System.Data.DataTable("BestandsBewegung")
        table.Columns.Add("personengruppe", GetType(String))
        table.Columns.Add("bewegung", GetType(String))
        table.Columns.Add("persNr", GetType(String))
        table.Columns.Add("persname", GetType(String))
        table.Columns.Add("gebdat", GetType(String))
        table.Columns.Add("DatumErstZugang", GetType(Date))
        table.Columns.Add("MandantName", GetType(String))
        table.Columns.Add("Hinweis", GetType(String))
        table.Columns.Add("RkstVJ", GetType(Decimal))
        table.Columns.Add("RkstAkt", GetType(Decimal))
        MyBase.Tables.Add(table)
        
        ' The name is compared case-sensitively in getATZOrJub.
        table = New Global.System.Data.DataTable("Personverbrauch")
        table.Columns.Add("name", GetType(String))
        table.Columns.Add("persNr", GetType(String))
        table.Columns.Add("geschl", GetType(String))
        table.Columns.Add("gebdat", GetType(Date))
        table.Columns.Add("Personengruppe", GetType(String))
        table.Columns.Add("Mitglied", GetType(String))
        table.Columns.Add("vj", GetType(Decimal))
        table.Columns.Add("akt", GetType(Decimal))
        table.Columns.Add("vjKP", GetType(Decimal))
        table.Columns.Add("aktKP", GetType(Decimal))
        table.Columns.Add("vjGehalt", GetType(Decimal))
        table.Columns.Add("aktGehalt", GetType(Decimal))
        table.Columns.Add("vsatz", GetType(Decimal))
        MyBase.Tables.Add(table)
        
        ' One summary row per person group ("Verdichtete Darstellung").
        table = New Global.System.Data.DataTable("Person")
        table.Columns.Add("personengruppe", GetType(String))
        table.Columns.Add("anzVJ", GetType(Integer))
        table.Columns.Add("anzAkt", GetType(Integer))
        table.Columns.Add("abgang", GetType(Integer))
        table.Columns.Add("zugang", GetType(Integer))
        table.Columns.Add("RkStVJ", GetType(Decimal))
        table.Columns.Add("RkStAkt", GetType(Decimal))
        table.Columns.Add("zinsAnteil", GetType(Decimal))
        MyBase.Tables.Add(table)
        
        table = New Global.System.Data.DataTable("Personendaten")
        table.Columns.Add("persnr", GetType(String))
        table.Columns.Add("name", GetType(String))
        table.Columns.Add("parameter", GetType(String))
        table.Columns.Add("vj", GetType(String))
        table.Columns.Add("akt", GetType(String))
        table.Columns.Add("RkstVJ", GetType(Decimal))
        table.Columns.Add("RkstAkt", GetType(Decimal))
        MyBase.Tables.Add(table)
        
        table = New Global.System.Data.DataTable("Altersstruktur")
        table.Columns.Add("gebdat", GetType(Date))
        table.Columns.Add("anzVJ", GetType(Integer))
        table.Columns.Add("anzAkt", GetType(Integer))
        table.Columns.Add("age", GetType(Integer))
        MyBase.Tables.Add(table)
        
        ' The current-year pass finds its row with the RowFilter "Stichtag='<date as text>'".
        table = New Global.System.Data.DataTable("BWVerlauf")
        table.Columns.Add("bwvj", GetType(Decimal))
        table.Columns.Add("twvj", GetType(Decimal))
        table.Columns.Add("bwAkt", GetType(Decimal))
        table.Columns.Add("twAkt", GetType(Decimal))
        table.Columns.Add("Stichtag", GetType(Date))
        MyBase.Tables.Add(table)
        
        Me.tableBesonderheiten = New BesonderheitenDataTable()
        MyBase.Tables.Add(Me.tableBesonderheiten)
        
        Me.tableTechnRentner = New TechnRentnerDataTable()
        MyBase.Tables.Add(Me.tableTechnRentner)
        
        Me.tableWertAnalysePersonen = New Global.System.Data.DataTable("WertAnalysePersonen")
        Me.tableWertAnalysePersonen.Columns.Add("id", GetType(Long))
        Me.tableWertAnalysePersonen.Columns.Add("PersNr", GetType(String))
        Me.tableWertAnalysePersonen.Columns.Add("Name", GetType(String))
        Me.tableWertAnalysePersonen.Columns.Add("Versorgungsart", GetType(String))
        Me.tableWertAnalysePersonen.Columns.Add("Personengruppe", GetType(String))
        Me.tableWertAnalysePersonen.Columns.Add("tw1", GetType(Decimal))
        Me.tableWertAnalysePersonen.Columns.Add("bw1", GetType(Decimal))
        Me.tableWertAnalysePersonen.Columns.Add("tw2", GetType(Decimal))
        Me.tableWertAnalysePersonen.Columns.Add("bw2", GetType(Decimal))
        Me.tableWertAnalysePersonen.Columns.Add("stichtag", GetType(String))
        MyBase.Tables.Add(Me.tableWertAnalysePersonen)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class MetadatenDataTable
        Inherits Global.System.Data.TypedTableBase(Of MetadatenRow)
        
        Private columnPfad As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnBesitzer As Global.System.Data.DataColumn
        
        Private columnErstellt As Global.System.Data.DataColumn
        
        Private columnGeaendert As Global.System.Data.DataColumn
        
        Private columnGroesse As Global.System.Data.DataColumn
        
        Private columnVersion As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Metadaten"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PfadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPfad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BesitzerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBesitzer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ErstelltColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErstellt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GeaendertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGeaendert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GroesseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroesse
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnPfad = New Global.System.Data.DataColumn("Pfad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPfad)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnBesitzer = New Global.System.Data.DataColumn("Besitzer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBesitzer)
            Me.columnErstellt = New Global.System.Data.DataColumn("Erstellt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErstellt)
            Me.columnGeaendert = New Global.System.Data.DataColumn("Geaendert", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeaendert)
            Me.columnGroesse = New Global.System.Data.DataColumn("Groesse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroesse)
            Me.columnVersion = New Global.System.Data.DataColumn("Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersion)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMetadatenRow() As MetadatenRow
            Return CType(Me.NewRow,MetadatenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MetadatenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MetadatenRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class BesonderheitenDataTable
        Inherits Global.System.Data.TypedTableBase(Of BesonderheitenRow)
        
        Private columnpersname As Global.System.Data.DataColumn
        
        Private columnpersnr As Global.System.Data.DataColumn
        
        Private columnBesonderheit As Global.System.Data.DataColumn
        
        Private columnTyp As Global.System.Data.DataColumn
        
        Private columnBWTWLJ As Global.System.Data.DataColumn
        
        Private columnBWTWVJ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Besonderheiten"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property persnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpersname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property persnrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpersnr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BesonderheitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBesonderheit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BWTWLJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBWTWLJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BWTWVJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBWTWVJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnpersname = New Global.System.Data.DataColumn("persname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpersname)
            Me.columnpersnr = New Global.System.Data.DataColumn("persnr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpersnr)
            Me.columnBesonderheit = New Global.System.Data.DataColumn("Besonderheit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBesonderheit)
            Me.columnTyp = New Global.System.Data.DataColumn("Typ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTyp)
            Me.columnBWTWLJ = New Global.System.Data.DataColumn("BWTWLJ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBWTWLJ)
            Me.columnBWTWVJ = New Global.System.Data.DataColumn("BWTWVJ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBWTWVJ)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BesonderheitenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BesonderheitenRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class TechnRentnerDataTable
        Inherits Global.System.Data.TypedTableBase(Of TechnRentnerRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnMandantName As Global.System.Data.DataColumn
        
        Private columnMandantMitglied As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnPersNr As Global.System.Data.DataColumn
        
        Private columnBarwert As Global.System.Data.DataColumn
        
        Private columnTeilwert As Global.System.Data.DataColumn
        
        Private columnStichtagVJ As Global.System.Data.DataColumn
        
        Private columnStichtagAkt As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TechnRentner"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MandantNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMandantName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MandantMitgliedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMandantMitglied
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PersNrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPersNr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BarwertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBarwert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TeilwertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTeilwert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StichtagVJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStichtagVJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StichtagAktColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStichtagAkt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnMandantName = New Global.System.Data.DataColumn("MandantName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMandantName)
            Me.columnMandantMitglied = New Global.System.Data.DataColumn("MandantMitglied", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMandantMitglied)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnPersNr = New Global.System.Data.DataColumn("PersNr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPersNr)
            Me.columnBarwert = New Global.System.Data.DataColumn("Barwert", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBarwert)
            Me.columnTeilwert = New Global.System.Data.DataColumn("Teilwert", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeilwert)
            Me.columnStichtagVJ = New Global.System.Data.DataColumn("StichtagVJ", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStichtagVJ)
            Me.columnStichtagAkt = New Global.System.Data.DataColumn("StichtagAkt", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStichtagAkt)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TechnRentnerRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TechnRentnerRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MetadatenRow
        Inherits Global.System.Data.DataRow
        
        Private tableMetadaten As MetadatenDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMetadaten = CType(Me.Table,MetadatenDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Pfad() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.PfadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Pfad in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.PfadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Name in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Besitzer() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.BesitzerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Besitzer in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.BesitzerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Erstellt() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.ErstelltColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Erstellt in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.ErstelltColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Geaendert() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.GeaendertColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Geaendert in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.GeaendertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Groesse() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.GroesseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Groesse in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.GroesseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Version() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetadaten.VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Version in Tabelle Metadaten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetadaten.VersionColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class BesonderheitenRow
        Inherits Global.System.Data.DataRow
        
        Private tableBesonderheiten As BesonderheitenDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBesonderheiten = CType(Me.Table,BesonderheitenDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property persname() As String
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.persnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte persname in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.persnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property persnr() As String
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.persnrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte persnr in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.persnrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Besonderheit() As String
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.BesonderheitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Besonderheit in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.BesonderheitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Typ() As String
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.TypColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Typ in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.TypColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BWTWLJ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.BWTWLJColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte BWTWLJ in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.BWTWLJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BWTWVJ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBesonderheiten.BWTWVJColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte BWTWVJ in Tabelle Besonderheiten ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBesonderheiten.BWTWVJColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TechnRentnerRow
        Inherits Global.System.Data.DataRow
        
        Private tableTechnRentner As TechnRentnerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTechnRentner = CType(Me.Table,TechnRentnerDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte ID in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MandantName() As String
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.MandantNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte MandantName in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.MandantNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MandantMitglied() As String
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.MandantMitgliedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte MandantMitglied in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.MandantMitgliedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Name in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PersNr() As String
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.PersNrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte PersNr in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.PersNrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Barwert() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.BarwertColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Barwert in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.BarwertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Teilwert() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.TeilwertColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Teilwert in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.TeilwertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StichtagVJ() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.StichtagVJColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte StichtagVJ in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.StichtagVJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StichtagAkt() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTechnRentner.StichtagAktColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte StichtagAkt in Tabelle TechnRentner ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTechnRentner.StichtagAktColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Friend Class dsPlanung
    Inherits Global.System.Data.DataSet
    
    Partial Public Class planungDataTable
        Inherits Global.System.Data.TypedTableBase(Of planungRow)
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnjahr As Global.System.Data.DataColumn
        
        Private columnbcanzAktive As Global.System.Data.DataColumn
        
        Private columnbcanzLE As Global.System.Data.DataColumn
        
        Private columnbc As Global.System.Data.DataColumn
        
        Private columnwc As Global.System.Data.DataColumn
        
        Private columnrc As Global.System.Data.DataColumn
        
        Private columnbc5 As Global.System.Data.DataColumn
        
        Private columnwc5 As Global.System.Data.DataColumn
        
        Private columnrc5 As Global.System.Data.DataColumn
        
        Private columnbc10 As Global.System.Data.DataColumn
        
        Private columnwc10 As Global.System.Data.DataColumn
        
        Private columnrc10 As Global.System.Data.DataColumn
        
        Private columnwcanzAktive As Global.System.Data.DataColumn
        
        Private columnrcanzAktive As Global.System.Data.DataColumn
        
        Private columnwcanzLE As Global.System.Data.DataColumn
        
        Private columnrcanzLE As Global.System.Data.DataColumn
        
        Private columnrstbc As Global.System.Data.DataColumn
        
        Private columnrstwc As Global.System.Data.DataColumn
        
        Private columnrstrc As Global.System.Data.DataColumn
        
        Private columnJahrCSTR As Global.System.Data.DataColumn
        
        Private columnstichtag As Global.System.Data.DataColumn
        
        Private columnbcAktive As Global.System.Data.DataColumn
        
        Private columnbcLE As Global.System.Data.DataColumn
        
        Private columnwcAktive As Global.System.Data.DataColumn
        
        Private columnwcLE As Global.System.Data.DataColumn
        
        Private columnrcAktive As Global.System.Data.DataColumn
        
        Private columnrcLE As Global.System.Data.DataColumn
        
        Private columnrstbcAktive As Global.System.Data.DataColumn
        
        Private columnrstbcLE As Global.System.Data.DataColumn
        
        Private columnrstwcAktive As Global.System.Data.DataColumn
        
        Private columnrstwcLE As Global.System.Data.DataColumn
        
        Private columnrstrcAktive As Global.System.Data.DataColumn
        
        Private columnrstrcLE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property jahrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjahr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcanzLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcanzLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcanzLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JahrCSTRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJahrCSTR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stichtagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstichtag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbcLE
            End Get
        End Property
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As planungRow
            Get
                Return CType(Me.Rows(index),planungRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowChanging As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowChanged As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowDeleting As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowDeleted As planungRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddplanungRow(ByVal row As planungRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddplanungRow( _
                    ByVal jahr As Short,  _
                    ByVal bcanzAktive As Integer,  _
                    ByVal bcanzLE As Integer,  _
                    ByVal bc As Decimal,  _
                    ByVal wc As Decimal,  _
                    ByVal rc As Decimal,  _
                    ByVal bc5 As Decimal,  _
                    ByVal wc5 As Decimal,  _
                    ByVal rc5 As Decimal,  _
                    ByVal bc10 As Decimal,  _
                    ByVal wc10 As Decimal,  _
                    ByVal rc10 As Decimal,  _
                    ByVal wcanzAktive As Integer,  _
                    ByVal rcanzAktive As Integer,  _
                    ByVal wcanzLE As Integer,  _
                    ByVal rcanzLE As Integer,  _
                    ByVal rstbc As Decimal,  _
                    ByVal rstwc As Decimal,  _
                    ByVal rstrc As Decimal,  _
                    ByVal JahrCSTR As String,  _
                    ByVal stichtag As String,  _
                    ByVal bcAktive As Decimal,  _
                    ByVal bcLE As Decimal,  _
                    ByVal wcAktive As Decimal,  _
                    ByVal wcLE As Decimal,  _
                    ByVal rcAktive As Decimal,  _
                    ByVal rcLE As Decimal,  _
                    ByVal rstbcAktive As Decimal,  _
                    ByVal rstbcLE As Decimal,  _
                    ByVal rstwcAktive As Decimal,  _
                    ByVal rstwcLE As Decimal,  _
                    ByVal rstrcAktive As Decimal,  _
                    ByVal rstrcLE As Decimal) As planungRow
            Dim rowplanungRow As planungRow = CType(Me.NewRow,planungRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, jahr, bcanzAktive, bcanzLE, bc, wc, rc, bc5, wc5, rc5, bc10, wc10, rc10, wcanzAktive, rcanzAktive, wcanzLE, rcanzLE, rstbc, rstwc, rstrc, JahrCSTR, stichtag, bcAktive, bcLE, wcAktive, wcLE, rcAktive, rcLE, rstbcAktive, rstbcLE, rstwcAktive, rstwcLE, rstrcAktive, rstrcLE}
            rowplanungRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowplanungRow)
            Return rowplanungRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByid(ByVal id As Long) As planungRow
            Return CType(Me.Rows.Find(New Object() {id}),planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As planungDataTable = CType(MyBase.Clone,planungDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New planungDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnjahr = MyBase.Columns("jahr")
            Me.columnbcanzAktive = MyBase.Columns("bcanzAktive")
            Me.columnbcanzLE = MyBase.Columns("bcanzLE")
            Me.columnbc = MyBase.Columns("bc")
            Me.columnwc = MyBase.Columns("wc")
            Me.columnrc = MyBase.Columns("rc")
            Me.columnbc5 = MyBase.Columns("bc5")
            Me.columnwc5 = MyBase.Columns("wc5")
            Me.columnrc5 = MyBase.Columns("rc5")
            Me.columnbc10 = MyBase.Columns("bc10")
            Me.columnwc10 = MyBase.Columns("wc10")
            Me.columnrc10 = MyBase.Columns("rc10")
            Me.columnwcanzAktive = MyBase.Columns("wcanzAktive")
            Me.columnrcanzAktive = MyBase.Columns("rcanzAktive")
            Me.columnwcanzLE = MyBase.Columns("wcanzLE")
            Me.columnrcanzLE = MyBase.Columns("rcanzLE")
            Me.columnrstbc = MyBase.Columns("rstbc")
            Me.columnrstwc = MyBase.Columns("rstwc")
            Me.columnrstrc = MyBase.Columns("rstrc")
            Me.columnJahrCSTR = MyBase.Columns("JahrCSTR")
            Me.columnstichtag = MyBase.Columns("stichtag")
            Me.columnbcAktive = MyBase.Columns("bcAktive")
            Me.columnbcLE = MyBase.Columns("bcLE")
            Me.columnwcAktive = MyBase.Columns("wcAktive")
            Me.columnwcLE = MyBase.Columns("wcLE")
            Me.columnrcAktive = MyBase.Columns("rcAktive")
            Me.columnrcLE = MyBase.Columns("rcLE")
            Me.columnrstbcAktive = MyBase.Columns("rstbcAktive")
            Me.columnrstbcLE = MyBase.Columns("rstbcLE")
            Me.columnrstwcAktive = MyBase.Columns("rstwcAktive")
            Me.columnrstwcLE = MyBase.Columns("rstwcLE")
            Me.columnrstrcAktive = MyBase.Columns("rstrcAktive")
            Me.columnrstrcLE = MyBase.Columns("rstrcLE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnjahr = New Global.System.Data.DataColumn("jahr", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjahr)
            Me.columnbcanzAktive = New Global.System.Data.DataColumn("bcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcanzAktive)
            Me.columnbcanzLE = New Global.System.Data.DataColumn("bcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcanzLE)
            Me.columnbc = New Global.System.Data.DataColumn("bc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc)
            Me.columnwc = New Global.System.Data.DataColumn("wc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc)
            Me.columnrc = New Global.System.Data.DataColumn("rc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc)
            Me.columnbc5 = New Global.System.Data.DataColumn("bc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc5)
            Me.columnwc5 = New Global.System.Data.DataColumn("wc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc5)
            Me.columnrc5 = New Global.System.Data.DataColumn("rc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc5)
            Me.columnbc10 = New Global.System.Data.DataColumn("bc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc10)
            Me.columnwc10 = New Global.System.Data.DataColumn("wc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc10)
            Me.columnrc10 = New Global.System.Data.DataColumn("rc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc10)
            Me.columnwcanzAktive = New Global.System.Data.DataColumn("wcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcanzAktive)
            Me.columnrcanzAktive = New Global.System.Data.DataColumn("rcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcanzAktive)
            Me.columnwcanzLE = New Global.System.Data.DataColumn("wcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcanzLE)
            Me.columnrcanzLE = New Global.System.Data.DataColumn("rcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcanzLE)
            Me.columnrstbc = New Global.System.Data.DataColumn("rstbc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbc)
            Me.columnrstwc = New Global.System.Data.DataColumn("rstwc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwc)
            Me.columnrstrc = New Global.System.Data.DataColumn("rstrc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrc)
            Me.columnJahrCSTR = New Global.System.Data.DataColumn("JahrCSTR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJahrCSTR)
            Me.columnstichtag = New Global.System.Data.DataColumn("stichtag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstichtag)
            Me.columnbcAktive = New Global.System.Data.DataColumn("bcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcAktive)
            Me.columnbcLE = New Global.System.Data.DataColumn("bcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcLE)
            Me.columnwcAktive = New Global.System.Data.DataColumn("wcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcAktive)
            Me.columnwcLE = New Global.System.Data.DataColumn("wcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcLE)
            Me.columnrcAktive = New Global.System.Data.DataColumn("rcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcAktive)
            Me.columnrcLE = New Global.System.Data.DataColumn("rcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcLE)
            Me.columnrstbcAktive = New Global.System.Data.DataColumn("rstbcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbcAktive)
            Me.columnrstbcLE = New Global.System.Data.DataColumn("rstbcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbcLE)
            Me.columnrstwcAktive = New Global.System.Data.DataColumn("rstwcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwcAktive)
            Me.columnrstwcLE = New Global.System.Data.DataColumn("rstwcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwcLE)
            Me.columnrstrcAktive = New Global.System.Data.DataColumn("rstrcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrcAktive)
            Me.columnrstrcLE = New Global.System.Data.DataColumn("rstrcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrcLE)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid}, true))
            Me.columnid.AutoIncrement = true
            Me.columnid.AllowDBNull = false
            Me.columnid.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewplanungRow() As planungRow
            Return CType(Me.NewRow,planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New planungRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent planungRowChanged(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent planungRowChanging(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent planungRowDeleted(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent planungRowDeleting(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveplanungRow(ByVal row As planungRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsPlanung = New dsPlanung()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "planungDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class planungRow
        Inherits Global.System.Data.DataRow
        
        Private tableplanung As planungDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableplanung = CType(Me.Table,planungDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property id() As Long
            Get
                Return CType(Me(Me.tableplanung.idColumn),Long)
            End Get
            Set
                Me(Me.tableplanung.idColumn) = value
            End Set
        End Property
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property jahr() As Short
            Get
                Try 
                    Return CType(Me(Me.tableplanung.jahrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte jahr in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.jahrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bcanzAktive() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bcanzAktiveColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bcanzAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bcanzAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bcanzLE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bcanzLEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bcanzLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bcanzLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bc5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bc5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bc5 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bc5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wc5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wc5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wc5 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wc5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rc5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rc5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rc5 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rc5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bc10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bc10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bc10 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bc10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wc10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wc10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wc10 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wc10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rc10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rc10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rc10 in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rc10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wcanzAktive() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wcanzAktiveColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wcanzAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wcanzAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rcanzAktive() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rcanzAktiveColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rcanzAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rcanzAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wcanzLE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wcanzLEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wcanzLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wcanzLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rcanzLE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rcanzLEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rcanzLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rcanzLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstbc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstbcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstbc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstbcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstwc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstwcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstwc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstwcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstrc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstrcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstrc in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstrcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JahrCSTR() As String
            Get
                Try 
                    Return CType(Me(Me.tableplanung.JahrCSTRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte JahrCSTR in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.JahrCSTRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property stichtag() As String
            Get
                Try 
                    Return CType(Me(Me.tableplanung.stichtagColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte stichtag in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.stichtagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.bcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte bcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.bcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property wcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.wcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte wcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.wcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstbcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstbcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstbcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstbcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstbcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstbcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstbcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstbcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstwcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstwcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstwcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstwcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstwcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstwcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstwcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstwcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstrcAktive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstrcAktiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstrcAktive in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstrcAktiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rstrcLE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableplanung.rstrcLEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte rstrcLE in Tabelle planung ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableplanung.rstrcLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsjahrNull() As Boolean
            Return Me.IsNull(Me.tableplanung.jahrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetjahrNull()
            Me(Me.tableplanung.jahrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbcanzAktiveNull() As Boolean
            Return Me.IsNull(Me.tableplanung.bcanzAktiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbcanzAktiveNull()
            Me(Me.tableplanung.bcanzAktiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbcanzLENull() As Boolean
            Return Me.IsNull(Me.tableplanung.bcanzLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbcanzLENull()
            Me(Me.tableplanung.bcanzLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbcNull() As Boolean
            Return Me.IsNull(Me.tableplanung.bcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbcNull()
            Me(Me.tableplanung.bcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IswcNull() As Boolean
            Return Me.IsNull(Me.tableplanung.wcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetwcNull()
            Me(Me.tableplanung.wcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsrcNull() As Boolean
            Return Me.IsNull(Me.tableplanung.rcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetrcNull()
            Me(Me.tableplanung.rcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isbc5Null() As Boolean
            Return Me.IsNull(Me.tableplanung.bc5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setbc5Null()
            Me(Me.tableplanung.bc5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Iswc5Null() As Boolean
            Return Me.IsNull(Me.tableplanung.wc5Column)
        End Function
        
    End Class
    
End Class

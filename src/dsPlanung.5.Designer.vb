Partial Friend Class dsPlanung
    Inherits Global.System.Data.DataSet
    
    Partial Public Class planungRow
        Inherits Global.System.Data.DataRow
        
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

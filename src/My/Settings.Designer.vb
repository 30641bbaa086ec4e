Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property


        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property db1() As String
            Get
                Return CType(Me("db1"), String)
            End Get
            Set
                Me("db1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property db2() As String
            Get
                Return CType(Me("db2"), String)
            End Get
            Set
                Me("db2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property mandant1() As String
            Get
                Return CType(Me("mandant1"), String)
            End Get
            Set
                Me("mandant1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property mandant2() As String
            Get
                Return CType(Me("mandant2"), String)
            End Get
            Set
                Me("mandant2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property useBestand() As Boolean
            Get
                Return CType(Me("useBestand"), Boolean)
            End Get
            Set
                Me("useBestand") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property useBW() As Boolean
            Get
                Return CType(Me("useBW"), Boolean)
            End Get
            Set
                Me("useBW") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("977")>
        Public Property frmBestandHeight() As Integer
            Get
                Return CType(Me("frmBestandHeight"), Integer)
            End Get
            Set
                Me("frmBestandHeight") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1280")>
        Public Property frmBestandWidth() As Integer
            Get
                Return CType(Me("frmBestandWidth"), Integer)
            End Get
            Set
                Me("frmBestandWidth") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("20")>
        Public Property frmBestandTop() As Integer
            Get
                Return CType(Me("frmBestandTop"), Integer)
            End Get
            Set
                Me("frmBestandTop") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("20")>
        Public Property frmBestandLeft() As Integer
            Get
                Return CType(Me("frmBestandLeft"), Integer)
            End Get
            Set
                Me("frmBestandLeft") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property SettingsUpgraded() As Boolean
            Get
                Return CType(Me("SettingsUpgraded"), Boolean)
            End Get
            Set
                Me("SettingsUpgraded") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkAktive() As Boolean
            Get
                Return CType(Me("chkAktive"), Boolean)
            End Get
            Set
                Me("chkAktive") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkEhemAktive() As Boolean
            Get
                Return CType(Me("chkEhemAktive"), Boolean)
            End Get
            Set
                Me("chkEhemAktive") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkInvalide() As Boolean
            Get
                Return CType(Me("chkInvalide"), Boolean)
            End Get
            Set
                Me("chkInvalide") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkRentner() As Boolean
            Get
                Return CType(Me("chkRentner"), Boolean)
            End Get
            Set
                Me("chkRentner") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkWitwe() As Boolean
            Get
                Return CType(Me("chkWitwe"), Boolean)
            End Get
            Set
                Me("chkWitwe") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkWaise() As Boolean
            Get
                Return CType(Me("chkWaise"), Boolean)
            End Get
            Set
                Me("chkWaise") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkWaiseLB() As Boolean
            Get
                Return CType(Me("chkWaiseLB"), Boolean)
            End Get
            Set
                Me("chkWaiseLB") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkMetaDaten() As Boolean
            Get
                Return CType(Me("chkMetaDaten"), Boolean)
            End Get
            Set
                Me("chkMetaDaten") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkVerdichtet() As Boolean
            Get
                Return CType(Me("chkVerdichtet"), Boolean)
            End Get
            Set
                Me("chkVerdichtet") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkMandant() As Boolean
            Get
                Return CType(Me("chkMandant"), Boolean)
            End Get
            Set
                Me("chkMandant") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkRG() As Boolean
            Get
                Return CType(Me("chkRG"), Boolean)
            End Get
            Set
                Me("chkRG") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkBewegungJePerson() As Boolean
            Get
                Return CType(Me("chkBewegungJePerson"), Boolean)
            End Get
            Set
                Me("chkBewegungJePerson") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkNichtBerechnet() As Boolean
            Get
                Return CType(Me("chkNichtBerechnet"), Boolean)
            End Get
            Set
                Me("chkNichtBerechnet") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkPersonendaten() As Boolean
            Get
                Return CType(Me("chkPersonendaten"), Boolean)
            End Get
            Set
                Me("chkPersonendaten") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkTeilzeit() As Boolean
            Get
                Return CType(Me("chkTeilzeit"), Boolean)
            End Get
            Set
                Me("chkTeilzeit") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkPrognose() As Boolean
            Get
                Return CType(Me("chkPrognose"), Boolean)
            End Get
            Set
                Me("chkPrognose") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkUnverfallbar() As Boolean
            Get
                Return CType(Me("chkUnverfallbar"), Boolean)
            End Get
            Set
                Me("chkUnverfallbar") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkWerteVerbrauch() As Boolean
            Get
                Return CType(Me("chkWerteVerbrauch"), Boolean)
            End Get
            Set
                Me("chkWerteVerbrauch") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkAltersStruktur() As Boolean
            Get
                Return CType(Me("chkAltersStruktur"), Boolean)
            End Get
            Set
                Me("chkAltersStruktur") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkBwVerlauf() As Boolean
            Get
                Return CType(Me("chkBwVerlauf"), Boolean)
            End Get
            Set
                Me("chkBwVerlauf") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkKonstPraemie() As Boolean
            Get
                Return CType(Me("chkKonstPraemie"), Boolean)
            End Get
            Set
                Me("chkKonstPraemie") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkHBLWert() As Boolean
            Get
                Return CType(Me("chkHBLWert"), Boolean)
            End Get
            Set
                Me("chkHBLWert") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property chkBesonderheiten() As Boolean
            Get
                Return CType(Me("chkBesonderheiten"), Boolean)
            End Get
            Set
                Me("chkBesonderheiten") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property chkZukuenftigeRentner() As Boolean
            Get
                Return CType(Me("chkZukuenftigeRentner"), Boolean)
            End Get
            Set
                Me("chkZukuenftigeRentner") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property txtVerlaufRueckstellung() As String
            Get
                Return CType(Me("txtVerlaufRueckstellung"), String)
            End Get
            Set
                Me("txtVerlaufRueckstellung") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property txtBesonderheiten() As String
            Get
                Return CType(Me("txtBesonderheiten"), String)
            End Get
            Set
                Me("txtBesonderheiten") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property txtJahreZukuenftigeRentner() As String
            Get
                Return CType(Me("txtJahreZukuenftigeRentner"), String)
            End Get
            Set
                Me("txtJahreZukuenftigeRentner") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property anonymisieren() As Boolean
            Get
                Return CType(Me("anonymisieren"), Boolean)
            End Get
            Set
                Me("anonymisieren") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property differenzen() As Boolean
            Get
                Return CType(Me("differenzen"), Boolean)
            End Get
            Set
                Me("differenzen") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("heubeck|zins|besoldung|gehaltstrend|rententrend|")>
        Public Property ExtendedParams() As String
            Get
                Return CType(Me("ExtendedParams"), String)
            End Get
            Set
                Me("ExtendedParams") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ExtendedDelDB() As Boolean
            Get
                Return CType(Me("ExtendedDelDB"), Boolean)
            End Get
            Set
                Me("ExtendedDelDB") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ReportsDesc() As String
            Get
                Return CType(Me("ReportsDesc"), String)
            End Get
            Set
                Me("ReportsDesc") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ExcelAuswertung() As String
            Get
                Return CType(Me("ExcelAuswertung"), String)
            End Get
            Set
                Me("ExcelAuswertung") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("A1")>
        Public Property ExcelCell() As String
            Get
                Return CType(Me("ExcelCell"), String)
            End Get
            Set
                Me("ExcelCell") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ExcelSheet() As String
            Get
                Return CType(Me("ExcelSheet"), String)
            End Get
            Set
                Me("ExcelSheet") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ExcelFile() As String
            Get
                Return CType(Me("ExcelFile"), String)
            End Get
            Set
                Me("ExcelFile") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ExcelExportHeader() As Boolean
            Get
                Return CType(Me("ExcelExportHeader"), Boolean)
            End Get
            Set
                Me("ExcelExportHeader") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Vorjahr")>
        Public Property Bestand1() As String
            Get
                Return CType(Me("Bestand1"), String)
            End Get
            Set
                Me("Bestand1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Aktuell")>
        Public Property Bestand2() As String
            Get
                Return CType(Me("Bestand2"), String)
            End Get
            Set
                Me("Bestand2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Bestandsanalyse")>
        Public Property Benennung() As String
            Get
                Return CType(Me("Benennung"), String)
            End Get
            Set
                Me("Benennung") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Bennenung2() As String
            Get
                Return CType(Me("Bennenung2"), String)
            End Get
            Set
                Me("Bennenung2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property AltersstrukturJahre() As String
            Get
                Return CType(Me("AltersstrukturJahre"), String)
            End Get
            Set
                Me("AltersstrukturJahre") = Value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.ZalmeTro.My.MySettings
            Get
                Return Global.ZalmeTro.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict Off
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lastsaved() As String
            Get
                Return CType(Me("lastsaved"), String)
            End Get
            Set(ByVal value As String)
                Me("lastsaved") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property company() As String
            Get
                Return CType(Me("company"), String)
            End Get
            Set(ByVal value As String)
                Me("company") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property heslonumber() As String
            Get
                Return CType(Me("heslonumber"), String)
            End Get
            Set(ByVal value As String)
                Me("heslonumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property registrationdate() As String
            Get
                Return CType(Me("registrationdate"), String)
            End Get
            Set(ByVal value As String)
                Me("registrationdate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property mserver() As String
            Get
                Return CType(Me("mserver"), String)
            End Get
            Set(ByVal value As String)
                Me("mserver") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property user() As String
            Get
                Return CType(Me("user"), String)
            End Get
            Set(ByVal value As String)
                Me("user") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property heslochar() As String
            Get
                Return CType(Me("heslochar"), String)
            End Get
            Set(ByVal value As String)
                Me("heslochar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property dskDICcreate() As String
            Get
                Return CType(Me("dskDICcreate"), String)
            End Get
            Set(ByVal value As String)
                Me("dskDICcreate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property show() As Boolean
            Get
                Return CType(Me("show"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("show") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property firststart() As Boolean
            Get
                Return CType(Me("firststart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("firststart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property backup() As String
            Get
                Return CType(Me("backup"), String)
            End Get
            Set(ByVal value As String)
                Me("backup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property lang() As Integer
            Get
                Return CType(Me("lang"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("lang") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property usermail() As String
            Get
                Return CType(Me("usermail"), String)
            End Get
            Set(ByVal value As String)
                Me("usermail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property always() As Boolean
            Get
                Return CType(Me("always"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("always") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TWcount() As Integer
            Get
                Return CType(Me("TWcount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TWcount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property pocetspustenil() As String
            Get
                Return CType(Me("pocetspustenil"), String)
            End Get
            Set(ByVal value As String)
                Me("pocetspustenil") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property pocetvietk() As String
            Get
                Return CType(Me("pocetvietk"), String)
            End Get
            Set(ByVal value As String)
                Me("pocetvietk") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property questionlong() As Boolean
            Get
                Return CType(Me("questionlong"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("questionlong") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property qusestionfirsttime() As Boolean
            Get
                Return CType(Me("qusestionfirsttime"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("qusestionfirsttime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property classshowas() As Integer
            Get
                Return CType(Me("classshowas"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("classshowas") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property classforeach() As Integer
            Get
                Return CType(Me("classforeach"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("classforeach") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property paypallid() As String
            Get
                Return CType(Me("paypallid"), String)
            End Get
            Set(ByVal value As String)
                Me("paypallid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property numeral_key() As String
            Get
                Return CType(Me("numeral_key"), String)
            End Get
            Set(ByVal value As String)
                Me("numeral_key") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property alphabet_key() As String
            Get
                Return CType(Me("alphabet_key"), String)
            End Get
            Set(ByVal value As String)
                Me("alphabet_key") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property verzia() As String
            Get
                Return CType(Me("verzia"), String)
            End Get
            Set(ByVal value As String)
                Me("verzia") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property o() As String
            Get
                Return CType(Me("o"), String)
            End Get
            Set(ByVal value As String)
                Me("o") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property opravamedzierpred() As Boolean
            Get
                Return CType(Me("opravamedzierpred"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("opravamedzierpred") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property chýbajúca_čiarka_pred_úvodzovkami() As Boolean
            Get
                Return CType(Me("chýbajúca_čiarka_pred_úvodzovkami"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chýbajúca_čiarka_pred_úvodzovkami") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property oprava_úvodzovkyzpozačiarky_dopredu() As Boolean
            Get
                Return CType(Me("oprava_úvodzovkyzpozačiarky_dopredu"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("oprava_úvodzovkyzpozačiarky_dopredu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property oprava_úvodzovkyodstránenie_medzery() As Boolean
            Get
                Return CType(Me("oprava_úvodzovkyodstránenie_medzery"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("oprava_úvodzovkyodstránenie_medzery") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property oprava_úvodzovkyzpozadvojbodky_dopredu() As Boolean
            Get
                Return CType(Me("oprava_úvodzovkyzpozadvojbodky_dopredu"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("oprava_úvodzovkyzpozadvojbodky_dopredu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property oprava_dvojbodkapridanie_medzery() As Boolean
            Get
                Return CType(Me("oprava_dvojbodkapridanie_medzery"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("oprava_dvojbodkapridanie_medzery") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property odstranenie_medzery_za_úvodzovkami() As Boolean
            Get
                Return CType(Me("odstranenie_medzery_za_úvodzovkami"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("odstranenie_medzery_za_úvodzovkami") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property odstranenie_medzery_preklepu() As Boolean
            Get
                Return CType(Me("odstranenie_medzery_preklepu"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("odstranenie_medzery_preklepu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property pridanie_chýbajúcich_úvodzoviek() As Boolean
            Get
                Return CType(Me("pridanie_chýbajúcich_úvodzoviek"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("pridanie_chýbajúcich_úvodzoviek") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami() As Boolean
            Get
                Return CType(Me("odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property opravamedzierza() As Boolean
            Get
                Return CType(Me("opravamedzierza"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("opravamedzierza") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property msgboxshow() As Boolean
            Get
                Return CType(Me("msgboxshow"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("msgboxshow") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.comma.My.MySettings
            Get
                Return Global.comma.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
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
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\DAS5Database.sdf"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)>  _
        Public ReadOnly Property DAS5DatabaseConnectionString() As String
            Get
                Return CType(Me("DAS5DatabaseConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomerGridViewSettings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("CustomerGridViewSettings"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("CustomerGridViewSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MainTabControlIndex() As Integer
            Get
                Return CType(Me("MainTabControlIndex"),Integer)
            End Get
            Set
                Me("MainTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property KundenTabControlIndex() As Integer
            Get
                Return CType(Me("KundenTabControlIndex"),Integer)
            End Get
            Set
                Me("KundenTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessorteTabControlIndex() As Integer
            Get
                Return CType(Me("MessorteTabControlIndex"),Integer)
            End Get
            Set
                Me("MessorteTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessungenTabControlIndex() As Integer
            Get
                Return CType(Me("MessungenTabControlIndex"),Integer)
            End Get
            Set
                Me("MessungenTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessdatenTabControlIndex() As Integer
            Get
                Return CType(Me("MessdatenTabControlIndex"),Integer)
            End Get
            Set
                Me("MessdatenTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DatabaseTabControlIndex() As String
            Get
                Return CType(Me("DatabaseTabControlIndex"),String)
            End Get
            Set
                Me("DatabaseTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SQLCommand() As String
            Get
                Return CType(Me("SQLCommand"),String)
            End Get
            Set
                Me("SQLCommand") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BackupPath() As String
            Get
                Return CType(Me("BackupPath"),String)
            End Get
            Set
                Me("BackupPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CSVFile() As String
            Get
                Return CType(Me("CSVFile"),String)
            End Get
            Set
                Me("CSVFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CSVSeparator() As String
            Get
                Return CType(Me("CSVSeparator"),String)
            End Get
            Set
                Me("CSVSeparator") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CSVSelIndex() As Integer
            Get
                Return CType(Me("CSVSelIndex"),Integer)
            End Get
            Set
                Me("CSVSelIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CSVModIndex() As Integer
            Get
                Return CType(Me("CSVModIndex"),Integer)
            End Get
            Set
                Me("CSVModIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CSVTablename() As String
            Get
                Return CType(Me("CSVTablename"),String)
            End Get
            Set
                Me("CSVTablename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LastBackup() As String
            Get
                Return CType(Me("LastBackup"),String)
            End Get
            Set
                Me("LastBackup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AutoBackupIndex() As Byte
            Get
                Return CType(Me("AutoBackupIndex"),Byte)
            End Get
            Set
                Me("AutoBackupIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Muster Messtechnik")>  _
        Public Property MyCompany() As String
            Get
                Return CType(Me("MyCompany"),String)
            End Get
            Set
                Me("MyCompany") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Musterstrasse 1")>  _
        Public Property MyStreet() As String
            Get
                Return CType(Me("MyStreet"),String)
            End Get
            Set
                Me("MyStreet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12345 Musterstadt")>  _
        Public Property MyTown() As String
            Get
                Return CType(Me("MyTown"),String)
            End Get
            Set
                Me("MyTown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00000-0000")>  _
        Public Property MyPhone() As String
            Get
                Return CType(Me("MyPhone"),String)
            End Get
            Set
                Me("MyPhone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00000-00001")>  _
        Public Property MyFax() As String
            Get
                Return CType(Me("MyFax"),String)
            End Get
            Set
                Me("MyFax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MyMobile() As String
            Get
                Return CType(Me("MyMobile"),String)
            End Get
            Set
                Me("MyMobile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("info@company.example")>  _
        Public Property MyEmail() As String
            Get
                Return CType(Me("MyEmail"),String)
            End Get
            Set
                Me("MyEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.company.example")>  _
        Public Property MyHomepage() As String
            Get
                Return CType(Me("MyHomepage"),String)
            End Get
            Set
                Me("MyHomepage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MyLogoPath() As String
            Get
                Return CType(Me("MyLogoPath"),String)
            End Get
            Set
                Me("MyLogoPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Messungstyp() As Byte
            Get
                Return CType(Me("Messungstyp"),Byte)
            End Get
            Set
                Me("Messungstyp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImportMPath() As String
            Get
                Return CType(Me("ImportMPath"),String)
            End Get
            Set
                Me("ImportMPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowDBID() As Boolean
            Get
                Return CType(Me("ShowDBID"),Boolean)
            End Get
            Set
                Me("ShowDBID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KundenGridViewSetting() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("KundenGridViewSetting"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("KundenGridViewSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MessorteGridViewSetting() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MessorteGridViewSetting"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("MessorteGridViewSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MessungenGridViewSetting() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MessungenGridViewSetting"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("MessungenGridViewSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MessdatenGridViewSetting() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MessdatenGridViewSetting"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("MessdatenGridViewSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MyTechniker() As String
            Get
                Return CType(Me("MyTechniker"),String)
            End Get
            Set
                Me("MyTechniker") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Messgeraet() As String
            Get
                Return CType(Me("Messgeraet"),String)
            End Get
            Set
                Me("Messgeraet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessgeraetCOM() As String
            Get
                Return CType(Me("MessgeraetCOM"),String)
            End Get
            Set
                Me("MessgeraetCOM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property KundenPosition() As Integer
            Get
                Return CType(Me("KundenPosition"),Integer)
            End Get
            Set
                Me("KundenPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessortePosition() As Integer
            Get
                Return CType(Me("MessortePosition"),Integer)
            End Get
            Set
                Me("MessortePosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessungenPosition() As Integer
            Get
                Return CType(Me("MessungenPosition"),Integer)
            End Get
            Set
                Me("MessungenPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property OnlineOfflineTabControlIndex() As Integer
            Get
                Return CType(Me("OnlineOfflineTabControlIndex"),Integer)
            End Get
            Set
                Me("OnlineOfflineTabControlIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CSVIOFolder() As String
            Get
                Return CType(Me("CSVIOFolder"),String)
            End Get
            Set
                Me("CSVIOFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property MessgeraetBaudRate() As String
            Get
                Return CType(Me("MessgeraetBaudRate"),String)
            End Get
            Set
                Me("MessgeraetBaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BigDisplaySettings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("BigDisplaySettings"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("BigDisplaySettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChartValueSettings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ChartValueSettings"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ChartValueSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BemerkungsText() As String
            Get
                Return CType(Me("BemerkungsText"),String)
            End Get
            Set
                Me("BemerkungsText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiagramCheckSettings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DiagramCheckSettings"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("DiagramCheckSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WithBluetooth() As Boolean
            Get
                Return CType(Me("WithBluetooth"),Boolean)
            End Get
            Set
                Me("WithBluetooth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Sprache() As String
            Get
                Return CType(Me("Sprache"),String)
            End Get
            Set
                Me("Sprache") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DB.xml")>  _
        Public Property DBFilename() As String
            Get
                Return CType(Me("DBFilename"),String)
            End Get
            Set
                Me("DBFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C")>  _
        Public Property TemperatureUnit() As String
            Get
                Return CType(Me("TemperatureUnit"),String)
            End Get
            Set
                Me("TemperatureUnit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192.168.1.1")>  _
        Public Property IPAddress() As String
            Get
                Return CType(Me("IPAddress"),String)
            End Get
            Set
                Me("IPAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseTCPIP() As Boolean
            Get
                Return CType(Me("UseTCPIP"),Boolean)
            End Get
            Set
                Me("UseTCPIP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CxHyPercent() As Boolean
            Get
                Return CType(Me("CxHyPercent"),Boolean)
            End Get
            Set
                Me("CxHyPercent") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DAS51.My.MySettings
            Get
                Return Global.DAS51.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings), Settings)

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

    Public Shared ReadOnly Property [Default]() As Settings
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

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property HelpFile() As String
        Get
            Return CType(Me("HelpFile"), String)
        End Get
        Set(ByVal value As String)
            Me("HelpFile") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property HelpFileAdmin() As String
        Get
            Return CType(Me("HelpFileAdmin"), String)
        End Get
        Set(ByVal value As String)
            Me("HelpFileAdmin") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property HideLogin() As Boolean
        Get
            Return CType(Me("HideLogin"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("HideLogin") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
    Public Property MainFormPosition() As Global.System.Drawing.Point
        Get
            Return CType(Me("MainFormPosition"), Global.System.Drawing.Point)
        End Get
        Set(ByVal value As Global.System.Drawing.Point)
            Me("MainFormPosition") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ReceiptPostlude() As String
        Get
            Return CType(Me("ReceiptPostlude"), String)
        End Get
        Set(ByVal value As String)
            Me("ReceiptPostlude") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ReceiptPrinter() As String
        Get
            Return CType(Me("ReceiptPrinter"), String)
        End Get
        Set(ByVal value As String)
            Me("ReceiptPrinter") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("40")> _
    Public Property ReceiptWidth() As Integer
        Get
            Return CType(Me("ReceiptWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ReceiptWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ReportConfig() As String
        Get
            Return CType(Me("ReportConfig"), String)
        End Get
        Set(ByVal value As String)
            Me("ReportConfig") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ReportTemplate() As String
        Get
            Return CType(Me("ReportTemplate"), String)
        End Get
        Set(ByVal value As String)
            Me("ReportTemplate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property SettingsUpgraded() As Boolean
        Get
            Return CType(Me("SettingsUpgraded"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SettingsUpgraded") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property UseReceipts() As Boolean
        Get
            Return CType(Me("UseReceipts"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UseReceipts") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Server=localhost;Database=Library;User ID=library;Password=library")> _
    Public Property DBConnection() As String
        Get
            Return CType(Me("DBConnection"), String)
        End Get
        Set(ByVal value As String)
            Me("DBConnection") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property LicenseFileLocation() As String
        Get
            Return CType(Me("LicenseFileLocation"), String)
        End Get
        Set(ByVal value As String)
            Me("LicenseFileLocation") = value
        End Set
    End Property
End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Library.Settings
            Get
                Return Global.Library.Settings.Default
            End Get
        End Property
    End Module
End Namespace

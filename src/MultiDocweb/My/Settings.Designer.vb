Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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


        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50, 50")> _
        Public Property Location() As System.Drawing.Point
            Get
                Return CType(Me("Location"), System.Drawing.Point)
            End Get
            Set(ByVal value As System.Drawing.Point)
                Me("Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("900, 650")> _
        Public Property Size() As System.Drawing.Size
            Get
                Return CType(Me("Size"), System.Drawing.Size)
            End Get
            Set(ByVal value As System.Drawing.Size)
                Me("Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property option_TextMode() As Integer
            Get
                Return CType(Me("option_TextMode"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("option_TextMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property TextTool() As Boolean
            Get
                Return CType(Me("TextTool"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TextTool") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Startupp() As Boolean
            Get
                Return CType(Me("Startupp"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Startupp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Startup() As Boolean
            Get
                Return CType(Me("Startup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Startup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DisplaySplited() As Boolean
            Get
                Return CType(Me("DisplaySplited"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DisplaySplited") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Splited_Web() As Boolean
            Get
                Return CType(Me("Splited_Web"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Splited_Web") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Splited_text() As Boolean
            Get
                Return CType(Me("Splited_text"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Splited_text") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property option_web_allowpopup() As Boolean
            Get
                Return CType(Me("option_web_allowpopup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("option_web_allowpopup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property option_web_ShowScriptError() As Boolean
            Get
                Return CType(Me("option_web_ShowScriptError"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("option_web_ShowScriptError") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Option_OnTop() As Boolean
            Get
                Return CType(Me("Option_OnTop"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Option_OnTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("about:Tabs")> _
        Public Property NewTabUrl() As String
            Get
                Return CType(Me("NewTabUrl"), String)
            End Get
            Set(ByVal value As String)
                Me("NewTabUrl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property NewTabAtStart() As Boolean
            Get
                Return CType(Me("NewTabAtStart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("NewTabAtStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutoLoadPresetB() As Boolean
            Get
                Return CType(Me("AutoLoadPresetB"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoLoadPresetB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AutoLoadPresetPath() As String
            Get
                Return CType(Me("AutoLoadPresetPath"), String)
            End Get
            Set(ByVal value As String)
                Me("AutoLoadPresetPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartUp_ShowHide() As Integer
            Get
                Return CType(Me("StartUp_ShowHide"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("StartUp_ShowHide") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property Popup_BlockT() As Integer
            Get
                Return CType(Me("Popup_BlockT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Popup_BlockT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property Nav_BlockT() As Integer
            Get
                Return CType(Me("Nav_BlockT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Nav_BlockT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property G_Rem_Loc() As Boolean
            Get
                Return CType(Me("G_Rem_Loc"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("G_Rem_Loc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property G_Rem_Size() As Boolean
            Get
                Return CType(Me("G_Rem_Size"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("G_Rem_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property G_Rem_Split() As Boolean
            Get
                Return CType(Me("G_Rem_Split"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("G_Rem_Split") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property G_Rem_ToolBox() As Boolean
            Get
                Return CType(Me("G_Rem_ToolBox"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("G_Rem_ToolBox") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Document")> _
        Public Property DefaultDocument() As String
            Get
                Return CType(Me("DefaultDocument"), String)
            End Get
            Set(ByVal value As String)
                Me("DefaultDocument") = value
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
        Friend ReadOnly Property Settings() As Global.MultiDoc_web.My.MySettings
            Get
                Return Global.MultiDoc_web.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On

Namespace My

    'NOTE: This file is auto-generated; do not modify it directly.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property LastMDBPath() As String
            Get
                Return CType(Me("LastMDBPath"), String)
            End Get
            Set
                Me("LastMDBPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property pagi() As String
            Get
                Return CType(Me("pagi"), String)
            End Get
            Set
                Me("pagi") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property sore() As String
            Get
                Return CType(Me("sore"), String)
            End Get
            Set
                Me("sore") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property lastTarik() As String
            Get
                Return CType(Me("lastTarik"), String)
            End Get
            Set
                Me("lastTarik") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property intervalTarik() As String
            Get
                Return CType(Me("intervalTarik"), String)
            End Get
            Set
                Me("intervalTarik") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property server() As String
            Get
                Return CType(Me("server"), String)
            End Get
            Set
                Me("server") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property porttarik() As String
            Get
                Return CType(Me("porttarik"), String)
            End Get
            Set
                Me("porttarik") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property autotarikopenapps() As Boolean
            Get
                Return CType(Me("autotarikopenapps"), Boolean)
            End Get
            Set
                Me("autotarikopenapps") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.MDBReaderApp.My.MySettings
            Get
                Return Global.MDBReaderApp.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

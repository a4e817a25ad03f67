Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The units chosen in frmEnv, kept per user. The application framework saves them on exit.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                    addedHandler = True
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("℃")> _
        Public Property _sTunit() As String
            Get
                Return CType(Me("_sTunit"), String)
            End Get
            Set(ByVal value As String)
                Me("_sTunit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("MPa")> _
        Public Property _sPunit() As String
            Get
                Return CType(Me("_sPunit"), String)
            End Get
            Set(ByVal value As String)
                Me("_sPunit") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Rcycle.My.MySettings
            Get
                Return Global.Rcycle.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

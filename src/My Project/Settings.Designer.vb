'------------------------------------------------------------------------------
' My.Settings (My Project\Settings.settings の設定)
' 既定値は製作者のサイトのアドレス。実際の値は exe と並ぶ caldelix.exe.config (app.config) で与える。
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        '最新バージョンを記したファイルのアドレス
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.pelrolio.example/download/cdn-01-latest-version.txt")> _
        Public ReadOnly Property latest_version_url() As String
            Get
                Return CType(Me("latest_version_url"), String)
            End Get
        End Property

        '最新バージョンを取得するページのアドレス
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.pelrolio.example/download/")> _
        Public ReadOnly Property download_url() As String
            Get
                Return CType(Me("download_url"), String)
            End Get
        End Property

        'バグレポートの送信先のアドレス
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.pelrolio.example/bug_report/")> _
        Public ReadOnly Property bug_report_url() As String
            Get
                Return CType(Me("bug_report_url"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.caldelix.My.MySettings
            Get
                Return Global.caldelix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

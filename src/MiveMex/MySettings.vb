Namespace My

    ''' <summary>
    ''' The program's settings (My.Settings), read from applicationSettings in MiveMex.exe.config; each
    ''' default is the address the code names. FeedbackUrl: where Send feedback posts; ReportUrl: where
    ''' Send report posts.
    ''' </summary>
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("https://www.feedback-portal.example/Feedback.php")>
        Public ReadOnly Property FeedbackUrl As String
            Get
                Return CStr(Me("FeedbackUrl"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("http://www.reports.example/write.php")>
        Public ReadOnly Property ReportUrl As String
            Get
                Return CStr(Me("ReportUrl"))
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

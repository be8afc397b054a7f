Namespace My
    ' The program's settings: where the database is, the resident-number key, the current user,
    ' and the saved screen layout of each report (화면저장/화면초기화).
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public ReadOnly Property Server() As String
            Get
                Return CType(Me("Server"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3306")>
        Public ReadOnly Property Port() As String
            Get
                Return CType(Me("Port"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("stat")>
        Public ReadOnly Property DbUser() As String
            Get
                Return CType(Me("DbUser"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("stat")>
        Public ReadOnly Property DbPassword() As String
            Get
                Return CType(Me("DbPassword"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("cs2002")>
        Public ReadOnly Property Database() As String
            Get
                Return CType(Me("Database"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("stat-jumin-key")>
        Public ReadOnly Property EncKey() As String
            Get
                Return CType(Me("EncKey"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("admin")>
        Public ReadOnly Property UserID() As String
            Get
                Return CType(Me("UserID"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("관리자")>
        Public ReadOnly Property UserName() As String
            Get
                Return CType(Me("UserName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property UserSelect() As String
            Get
                Return CType(Me("UserSelect"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property UserInsert() As String
            Get
                Return CType(Me("UserInsert"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property UserDelete() As String
            Get
                Return CType(Me("UserDelete"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_청구상병별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_청구상병별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_청구상병별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_청구행위별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_청구행위별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_청구행위별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_청구과목별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_청구과목별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_청구과목별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_상병별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_상병별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_상병별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_약수가통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_약수가통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_약수가통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_특정약품소모대장() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_특정약품소모대장"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_특정약품소모대장") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_지역별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_지역별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_지역별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_연령별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_연령별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_연령별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_진료비현황() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_진료비현황"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_진료비현황") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_외래진료현황() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_외래진료현황"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_외래진료현황") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_시설기호별통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_시설기호별통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_시설기호별통계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_정신현황조사표() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_정신현황조사표"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_정신현황조사표") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_수납현황() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_수납현황"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_수납현황") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_미수금현황() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_미수금현황"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_미수금현황") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_수납집계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_수납집계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_수납집계") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_일일진료실적보고서() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_일일진료실적보고서"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_일일진료실적보고서") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_기간별인원건수() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_기간별인원건수"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_기간별인원건수") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()>
        Public Property size_가정간호통계() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("size_가정간호통계"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("size_가정간호통계") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

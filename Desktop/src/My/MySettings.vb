Namespace My
    ''' <summary>The program's settings: the user's choices, and the addresses of the maker's pages (placeholders).</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#If _MyType = "WindowsForms" Then
        ' The desktop program saves the settings when it closes, as SaveMySettingsOnExit asks; the
        ' service, which builds this file too, has no My.Application.
        Shared Sub New()
            AddHandler My.Application.Shutdown, Sub(sender, e) If My.Application.SaveMySettingsOnExit Then My.Settings.Save()
        End Sub
#End If

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property lang() As String
            Get
                Return CType(Me("lang"), String)
            End Get
            Set(value As String)
                Me("lang") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property upgraded() As Boolean
            Get
                Return CType(Me("upgraded"), Boolean)
            End Get
            Set(value As Boolean)
                Me("upgraded") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property copied_v41() As Boolean
            Get
                Return CType(Me("copied_v41"), Boolean)
            End Get
            Set(value As Boolean)
                Me("copied_v41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property em_distance() As Integer
            Get
                Return CType(Me("em_distance"), Integer)
            End Get
            Set(value As Integer)
                Me("em_distance") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/version.txt")>
        Public ReadOnly Property u_ver() As String
            Get
                Return CType(Me("u_ver"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/updates.htm")>
        Public ReadOnly Property u_updates() As String
            Get
                Return CType(Me("u_updates"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/download.htm")>
        Public ReadOnly Property u_installer() As String
            Get
                Return CType(Me("u_installer"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/download/amsbe-")>
        Public ReadOnly Property u_max_ver() As String
            Get
                Return CType(Me("u_max_ver"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/order.htm?source=ui")>
        Public ReadOnly Property u_order() As String
            Get
                Return CType(Me("u_order"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/de/order.htm?source=ui")>
        Public ReadOnly Property u_order_de() As String
            Get
                Return CType(Me("u_order_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/sc/order.htm?source=ui")>
        Public ReadOnly Property u_order_sc() As String
            Get
                Return CType(Me("u_order_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/tc/order.htm?source=ui")>
        Public ReadOnly Property u_order_tc() As String
            Get
                Return CType(Me("u_order_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/about.htm")>
        Public ReadOnly Property u_about() As String
            Get
                Return CType(Me("u_about"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/company.htm")>
        Public ReadOnly Property u_company() As String
            Get
                Return CType(Me("u_company"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/de/company.htm")>
        Public ReadOnly Property u_company_de() As String
            Get
                Return CType(Me("u_company_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/fr/company.htm")>
        Public ReadOnly Property u_company_fr() As String
            Get
                Return CType(Me("u_company_fr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/sc/company.htm")>
        Public ReadOnly Property u_company_sc() As String
            Get
                Return CType(Me("u_company_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/tc/company.htm")>
        Public ReadOnly Property u_company_tc() As String
            Get
                Return CType(Me("u_company_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/index.htm")>
        Public ReadOnly Property u_home() As String
            Get
                Return CType(Me("u_home"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/de/index.htm")>
        Public ReadOnly Property u_home_de() As String
            Get
                Return CType(Me("u_home_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/sc/index.htm")>
        Public ReadOnly Property u_home_sc() As String
            Get
                Return CType(Me("u_home_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/tc/index.htm")>
        Public ReadOnly Property u_home_tc() As String
            Get
                Return CType(Me("u_home_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/")>
        Public ReadOnly Property u_home_clean() As String
            Get
                Return CType(Me("u_home_clean"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/greeting-cards/select.htm")>
        Public ReadOnly Property u_sel_card() As String
            Get
                Return CType(Me("u_sel_card"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/greeting-cards/select-")>
        Public ReadOnly Property u_sel_card_lang() As String
            Get
                Return CType(Me("u_sel_card_lang"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/contact-editor.htm")>
        Public ReadOnly Property u_contact_editor() As String
            Get
                Return CType(Me("u_contact_editor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/contacts-searcher.htm")>
        Public ReadOnly Property u_contacts_searcher() As String
            Get
                Return CType(Me("u_contacts_searcher"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/employees-manager.htm")>
        Public ReadOnly Property u_emp_manager() As String
            Get
                Return CType(Me("u_emp_manager"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/employees-searcher.htm")>
        Public ReadOnly Property u_emp_searcher() As String
            Get
                Return CType(Me("u_emp_searcher"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/enterprise-structure.htm")>
        Public ReadOnly Property u_enter_struct() As String
            Get
                Return CType(Me("u_enter_struct"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/import.htm")>
        Public ReadOnly Property u_imp_explain() As String
            Get
                Return CType(Me("u_imp_explain"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/queue-log.htm")>
        Public ReadOnly Property u_log_manager() As String
            Get
                Return CType(Me("u_log_manager"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/macro-editor.htm")>
        Public ReadOnly Property u_macro_editor() As String
            Get
                Return CType(Me("u_macro_editor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/macros-manager.htm")>
        Public ReadOnly Property u_macros_manager() As String
            Get
                Return CType(Me("u_macros_manager"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/multi-update.htm")>
        Public ReadOnly Property u_multi_update() As String
            Get
                Return CType(Me("u_multi_update"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/proxy-editor.htm")>
        Public ReadOnly Property u_proxy_editor() As String
            Get
                Return CType(Me("u_proxy_editor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/select-department.htm")>
        Public ReadOnly Property u_sel_dept() As String
            Get
                Return CType(Me("u_sel_dept"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/select-persons.htm")>
        Public ReadOnly Property u_sel_persons() As String
            Get
                Return CType(Me("u_sel_persons"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/smtp-editor.htm")>
        Public ReadOnly Property u_smtp_editor() As String
            Get
                Return CType(Me("u_smtp_editor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://www.product-site.example/help/templates.htm")>
        Public ReadOnly Property u_templates() As String
            Get
                Return CType(Me("u_templates"), String)
            End Get
        End Property
    End Class
End Namespace

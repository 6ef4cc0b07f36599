Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property BoxNummeric() As Boolean
            Get
                Return CType(Me("BoxNummeric"), Boolean)
            End Get
            Set
                Me("BoxNummeric") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BoxAlphaNummeric() As Boolean
            Get
                Return CType(Me("BoxAlphaNummeric"), Boolean)
            End Get
            Set
                Me("BoxAlphaNummeric") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("8")>
        Public Property PassLength() As Integer
            Get
                Return CType(Me("PassLength"), Integer)
            End Get
            Set
                Me("PassLength") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Lindex() As Integer
            Get
                Return CType(Me("Lindex"), Integer)
            End Get
            Set
                Me("Lindex") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property BlockFinal() As Integer
            Get
                Return CType(Me("BlockFinal"), Integer)
            End Get
            Set
                Me("BlockFinal") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Block() As Boolean
            Get
                Return CType(Me("Block"), Boolean)
            End Get
            Set
                Me("Block") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property BlockLength() As Integer
            Get
                Return CType(Me("BlockLength"), Integer)
            End Get
            Set
                Me("BlockLength") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SpecialChar() As String
            Get
                Return CType(Me("SpecialChar"), String)
            End Get
            Set
                Me("SpecialChar") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("!?#$%*/")>
        Public ReadOnly Property SpecialChar1() As String
            Get
                Return CType(Me("SpecialChar1"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("+-=.:;@")>
        Public ReadOnly Property SpecialChar2() As String
            Get
                Return CType(Me("SpecialChar2"), String)
            End Get
        End Property

    End Class

End Namespace

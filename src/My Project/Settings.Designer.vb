Namespace My
    ''' <summary>
    ''' The user's inputs, kept between runs. Reset() restores the defaults; My.Application saves
    ''' them when the program exits.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("0.5")>
        Public Property Cell() As Double
            Get
                Return CType(Me("Cell"), Double)
            End Get
            Set
                Me("Cell") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("20")>
        Public Property Length() As Double
            Get
                Return CType(Me("Length"), Double)
            End Get
            Set
                Me("Length") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("20")>
        Public Property Width() As Double
            Get
                Return CType(Me("Width"), Double)
            End Get
            Set
                Me("Width") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("25")>
        Public Property Height() As Double
            Get
                Return CType(Me("Height"), Double)
            End Get
            Set
                Me("Height") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("2")>
        Public Property Slope() As Double
            Get
                Return CType(Me("Slope"), Double)
            End Get
            Set
                Me("Slope") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("1")>
        Public Property Thickness() As Double
            Get
                Return CType(Me("Thickness"), Double)
            End Get
            Set
                Me("Thickness") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("5")>
        Public Property x_max() As Double
            Get
                Return CType(Me("x_max"), Double)
            End Get
            Set
                Me("x_max") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("5")>
        Public Property y_max() As Double
            Get
                Return CType(Me("y_max"), Double)
            End Get
            Set
                Me("y_max") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("10")>
        Public Property z_min() As Double
            Get
                Return CType(Me("z_min"), Double)
            End Get
            Set
                Me("z_min") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("20")>
        Public Property z_max() As Double
            Get
                Return CType(Me("z_max"), Double)
            End Get
            Set
                Me("z_max") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.FDS_RoofGenerator.My.MySettings
            Get
                Return Global.FDS_RoofGenerator.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My

    ''' <summary>
    ''' The user-scoped settings that the main window binds to (FileMask, Folder, FormLocn) and
    ''' the expression lists that BFR_Load reads and BFR_FormClosing saves. The lists have no
    ''' default, so they are Nothing until first saved and the Init routines fill them.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono writes a setting still at its default as an empty value, so FileMask would come
        ''' back empty. Setting each value again has it written as it is.
        ''' </summary>
        Public Overrides Sub Save()
            For Each V As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                V.PropertyValue = V.PropertyValue
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("*.*")> _
        Public Property FileMask() As String
            Get
                Return CType(Me("FileMask"), String)
            End Get
            Set(ByVal value As String)
                Me("FileMask") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Folder() As String
            Get
                Return CType(Me("Folder"), String)
            End Get
            Set(ByVal value As String)
                Me("Folder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property FormLocn() As Global.System.Drawing.Point
            Get
                Return CType(Me("FormLocn"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("FormLocn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property NAMES_0() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("NAMES_0"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("NAMES_0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property NAMES_1() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("NAMES_1"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("NAMES_1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property NAMES_2() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("NAMES_2"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("NAMES_2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FILES_0() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FILES_0"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FILES_0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FILES_1() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FILES_1"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FILES_1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property DATES_0() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DATES_0"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("DATES_0") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BFR.My.MySettings
            Get
                Return Global.BFR.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

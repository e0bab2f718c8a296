'------------------------------------------------------------------------------
' My.Settings: the saved bookmarks (BMK), the first-run flag (First), the homepage (HP)
' and the search prefix (Search), all user-scoped.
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

        ''' <summary>
        ''' Mono saves a setting that still holds its default, or a list changed in place, as an empty
        ''' value; setting each value again first makes it save them all as they are.
        ''' </summary>
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & _
            "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property BMK() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("BMK"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("BMK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property First() As Boolean
            Get
                Return CType(Me("First"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("First") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.google.com")> _
        Public Property HP() As String
            Get
                Return CType(Me("HP"), String)
            End Get
            Set(ByVal value As String)
                Me("HP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.google.com/search?q=")> _
        Public Property Search() As String
            Get
                Return CType(Me("Search"), String)
            End Get
            Set(ByVal value As String)
                Me("Search") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.ObraLix.My.MySettings
            Get
                Return Global.ObraLix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

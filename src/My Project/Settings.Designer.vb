Option Strict On
Option Explicit On

Namespace My

    ' User-scoped settings: the look, the options, the radio names and where the display stands.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Arial, 12pt")>
        Public Property TextFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("TextFont"), Global.System.Drawing.Font)
            End Get
            Set
                Me("TextFont") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Arial, 9.75pt")>
        Public Property freqFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("freqFont"), Global.System.Drawing.Font)
            End Get
            Set
                Me("freqFont") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>
        Public Property Forecolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Forecolor"), Global.System.Drawing.Color)
            End Get
            Set
                Me("Forecolor") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>
        Public Property freqForecolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("freqForecolor"), Global.System.Drawing.Color)
            End Get
            Set
                Me("freqForecolor") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("White")>
        Public Property Backcolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Backcolor"), Global.System.Drawing.Color)
            End Get
            Set
                Me("Backcolor") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Glassform() As Boolean
            Get
                Return CType(Me("Glassform"), Boolean)
            End Get
            Set
                Me("Glassform") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property showFreq() As Boolean
            Get
                Return CType(Me("showFreq"), Boolean)
            End Get
            Set
                Me("showFreq") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShowInLine() As Boolean
            Get
                Return CType(Me("ShowInLine"), Boolean)
            End Get
            Set
                Me("ShowInLine") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShowFreqMode() As Boolean
            Get
                Return CType(Me("ShowFreqMode"), Boolean)
            End Get
            Set
                Me("ShowFreqMode") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShowClock() As Boolean
            Get
                Return CType(Me("ShowClock"), Boolean)
            End Get
            Set
                Me("ShowClock") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Radio 1")>
        Public Property Radio1() As String
            Get
                Return CType(Me("Radio1"), String)
            End Get
            Set
                Me("Radio1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Radio 2")>
        Public Property Radio2() As String
            Get
                Return CType(Me("Radio2"), String)
            End Get
            Set
                Me("Radio2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("Location"), Global.System.Drawing.Point)
            End Get
            Set
                Me("Location") = Value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.yourRadio.My.MySettings
            Get
                Return Global.yourRadio.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

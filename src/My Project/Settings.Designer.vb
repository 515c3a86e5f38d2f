Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("25")>
        Public Property Rounds() As Integer
            Get
                Return CType(Me("Rounds"), Integer)
            End Get
            Set
                Me("Rounds") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0.4")>
        Public Property TalkDelay() As Double
            Get
                Return CType(Me("TalkDelay"), Double)
            End Get
            Set
                Me("TalkDelay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0.4")>
        Public Property ESPDelay() As Double
            Get
                Return CType(Me("ESPDelay"), Double)
            End Get
            Set
                Me("ESPDelay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property TopNumPlayers() As Integer
            Get
                Return CType(Me("TopNumPlayers"), Integer)
            End Get
            Set
                Me("TopNumPlayers") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Yes")>
        Public Property TimerEnabled() As String
            Get
                Return CType(Me("TimerEnabled"), String)
            End Get
            Set
                Me("TimerEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Yes")>
        Public Property AlwaysOnTop() As String
            Get
                Return CType(Me("AlwaysOnTop"), String)
            End Get
            Set
                Me("AlwaysOnTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Yes")>
        Public Property SayHowToPlay() As String
            Get
                Return CType(Me("SayHowToPlay"), String)
            End Get
            Set
                Me("SayHowToPlay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroOne() As String
            Get
                Return CType(Me("MacroOne"), String)
            End Get
            Set
                Me("MacroOne") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroTwo() As String
            Get
                Return CType(Me("MacroTwo"), String)
            End Get
            Set
                Me("MacroTwo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroThree() As String
            Get
                Return CType(Me("MacroThree"), String)
            End Get
            Set
                Me("MacroThree") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroFour() As String
            Get
                Return CType(Me("MacroFour"), String)
            End Get
            Set
                Me("MacroFour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroFive() As String
            Get
                Return CType(Me("MacroFive"), String)
            End Get
            Set
                Me("MacroFive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroSix() As String
            Get
                Return CType(Me("MacroSix"), String)
            End Get
            Set
                Me("MacroSix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroSeven() As String
            Get
                Return CType(Me("MacroSeven"), String)
            End Get
            Set
                Me("MacroSeven") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MacroEight() As String
            Get
                Return CType(Me("MacroEight"), String)
            End Get
            Set
                Me("MacroEight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property JackpotTotal() As Integer
            Get
                Return CType(Me("JackpotTotal"), Integer)
            End Get
            Set
                Me("JackpotTotal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfAnyType xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>
        Public Property JackpotDonators() As Global.System.Collections.ArrayList
            Get
                Return CType(Me("JackpotDonators"), Global.System.Collections.ArrayList)
            End Get
            Set
                Me("JackpotDonators") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfAnyType xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>
        Public Property DPWinners() As Global.System.Collections.ArrayList
            Get
                Return CType(Me("DPWinners"), Global.System.Collections.ArrayList)
            End Get
            Set
                Me("DPWinners") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property currentRound() As Integer
            Get
                Return CType(Me("currentRound"), Integer)
            End Get
            Set
                Me("currentRound") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property HostName() As String
            Get
                Return CType(Me("HostName"), String)
            End Get
            Set
                Me("HostName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property WindowPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("WindowPosition"), Global.System.Drawing.Point)
            End Get
            Set
                Me("WindowPosition") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property JPWindowPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("JPWindowPosition"), Global.System.Drawing.Point)
            End Get
            Set
                Me("JPWindowPosition") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property TBWindowPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("TBWindowPosition"), Global.System.Drawing.Point)
            End Get
            Set
                Me("TBWindowPosition") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global._21_Hoster.My.MySettings
            Get
                Return Global._21_Hoster.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

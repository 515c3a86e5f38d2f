Imports System.Threading
Imports System.Runtime.InteropServices

'*****************************************************************************************
'               Globals - Shared by all forms
'               Game settings in use, jackpot donators, macros, the wait between
'               lines, the Dapi calls that the forms share and
'               the reading of a number sent by ESP
'*****************************************************************************************
Module Globals

    Public numRounds As Integer
    Public TalkDelay As Double
    Public ESPDelay As Double
    Public TopNumPlayers As Integer
    Public listDonators As New ArrayList
    Public macro1, macro2, macro3, macro4, macro5, macro6, macro7, macro8 As String

    ' Get screen text / Unicode version
    Public Declare Function DapiGetText Lib "vzdapi.dll" _
    (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    'text to speech
    Public Declare Function DapiSpeak Lib "vzdapi.dll" _
      (<MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean
    'text to speech with avatar
    Public Declare Function DapiESP Lib "vzdapi.dll" _
    (<MarshalAs(UnmanagedType.LPStr)> ByVal Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, _
     ByVal Timeout As Integer) As Boolean

    '*****************************************************************************************
    '               Delay - Waits the given seconds between lines
    '               Windows keep handling events meanwhile, so the round timer goes on
    '*****************************************************************************************
    Public Sub Delay(ByVal seconds As Double)
        Dim waitUntil As Date = Now.AddSeconds(seconds)
        Do While Now < waitUntil
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    '*****************************************************************************************
    '               EspNumber - The number a player sent by ESP, rounded as CInt does
    '               One too large for an Integer counts as 0, which no round takes
    '*****************************************************************************************
    Public Function EspNumber(ByVal text As String) As Integer
        Return If(Math.Abs(CDbl(text)) < Integer.MaxValue, CInt(text), 0)
    End Function

End Module

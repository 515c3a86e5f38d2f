Imports System
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.Windows.Forms.ListView
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers, including the settings reads and the random draw below, run before this
    ''' body, so none of them can use controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public eachRound As Integer
    ''' <summary>
    ''' Read once when the form is constructed, so a later change to the saved setting does not
    ''' reach this field unless it is assigned again.
    ''' </summary>
    Public TalkDelay As Double = My.Settings.TalkDelay
    Public ESPDelay As Double = My.Settings.ESPDelay
    Dim rnd As Random = New Random()
    Dim rand As Random = New Random()
    Dim rndNumber As Random = New Random()
    Dim rndPosNumber As Random = New Random()
    Dim rndCount As Integer = 0
    ''' <summary>
    ''' Next(1, 8) excludes the upper bound, so this is 1 to 7. It is drawn once per form instance,
    ''' before the constructor body runs.
    ''' </summary>
    Dim rndPos As Integer = rndPosNumber.Next(1, 8)
    Dim names = New System.Collections.ArrayList()
    Dim dpWinnerList = New System.Collections.ArrayList()
    ''' <summary>
    ''' Starts at 0, so it is not a drawn number until it is assigned.
    ''' </summary>
    Dim repeatNumberDrawn As Integer = 0 'get numberdrawn from list of numbers drawn
    Dim numberDrawn As Integer 'store random draw
    ''' <summary>
    ''' Starts at 0 before any round has been played.
    ''' </summary>
    Dim intRound As Integer = 0
    ''' <summary>
    ''' The default string comparer is case-sensitive, so "Bob" and "bob" are separate players. Add
    ''' throws on a key that already exists, while the indexer overwrites it.
    ''' </summary>
    Dim dicPlayer As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)()
    Dim GetHost As String
    Dim WorldNotFound As Boolean
    ''' <summary>
    ''' Nothing until a column is first sorted.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    ' DLL declarations.
    'start up

    Private Declare Function DapiStart Lib "vzdapi.dll" _
      (ByVal AppName As String) As Boolean
    'end the application
    Private Declare Function DapiStop Lib "vzdapi.dll" _
      () As Integer
    're-check the status of virtual zoom
    Private Declare Function DapiIsVZThere Lib "vzdapi.dll" _
      () As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' components stays Nothing when the designer has added nothing that needs disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ESPToSendaNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents About21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ESPPlayerToSendANumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiebreakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddPlayerToTiebreakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListRoundPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class

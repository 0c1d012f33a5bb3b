Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fields are plain Integers, and nothing here limits them to 0-255.
    ''' </summary>
    Structure ColorStruct
        ''' <summary>
        ''' The struct has no constructor of its own, so a new value starts with r, g, b and a all
        ''' at 0.
        ''' </summary>
        Public r As Integer
        Public g As Integer
        Public b As Integer
        ''' <summary>
        ''' The ColorStruct method below never sets a, so it stays 0 unless code assigns it
        ''' directly.
        ''' </summary>
        Public a As Integer

        ''' <summary>
        ''' Visual Basic constructors are named New, so this is an ordinary method called on an
        ''' existing value. It overwrites r, g and b and leaves a as it was; for example, calling it
        ''' with (255, 128, 0) on a fresh value gives r=255, g=128, b=0, a=0.
        ''' </summary>
        Public Sub ColorStruct(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)
            Me.r = r
            Me.g = g
            Me.b = b
        End Sub
    End Structure

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses. Each field is
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents clbTextures As System.Windows.Forms.CheckedListBox
    Friend WithEvents tabPane As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lbLog As System.Windows.Forms.ListBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents clbSounds As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbInterface As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbOther As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents tbDirLocal As System.Windows.Forms.TextBox
    Friend WithEvents btnDirLocal As System.Windows.Forms.Button
    Friend WithEvents btnDirExternal As System.Windows.Forms.Button
    Friend WithEvents tbDirExternal As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnDirExternalChange As System.Windows.Forms.Button
    Friend WithEvents btnDirLocalChange As System.Windows.Forms.Button
    Friend WithEvents fbdDirectory As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnDirLocalPrefsChange As System.Windows.Forms.Button
    Friend WithEvents tbDirLocalPrefs As System.Windows.Forms.TextBox
    Friend WithEvents btnDirLocalPrefs As System.Windows.Forms.Button
    Friend WithEvents ofdOpenFile As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Together with btnTeamBColor and btnTeam0Color through btnTeam15Color, this makes 18 team
    ''' color buttons, the same count as the entries in colorTeam.
    ''' </summary>
    Friend WithEvents btnTeamAColor As System.Windows.Forms.Button
    Friend WithEvents ttTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnTeamBColor As System.Windows.Forms.Button
    Friend WithEvents btnDelBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRestBack As System.Windows.Forms.Button
    Friend WithEvents btnTeam1Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam0Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam3Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam2Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam7Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam6Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam5Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam4Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam15Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam14Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam13Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam12Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam11Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam10Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam9Color As System.Windows.Forms.Button
    Friend WithEvents btnTeam8Color As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGamePrefsColors As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbColorPresets As System.Windows.Forms.ListBox
    Friend WithEvents btnDeletePreset As System.Windows.Forms.Button
    Friend WithEvents btnSavePreset As System.Windows.Forms.Button
    Friend WithEvents btnLoadPreset As System.Windows.Forms.Button
    Friend WithEvents btnEmergencyRemove As System.Windows.Forms.Button
    Friend WithEvents cdColors As System.Windows.Forms.ColorDialog
    Friend WithEvents cbScrambleColors As System.Windows.Forms.CheckBox
    Friend WithEvents rbTcolDef As System.Windows.Forms.RadioButton
    Friend WithEvents rbTcol0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTcol2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbTcol1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkJunction As System.Windows.Forms.CheckBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents clbMusic As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkNag As System.Windows.Forms.CheckBox
    Friend WithEvents tabIcons As System.Windows.Forms.ImageList
    Friend WithEvents chkTextTabs As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' In Visual Basic the number in the declaration is the upper bound, not the length, so this
    ''' holds 18 values indexed 0 to 17.
    ''' </summary>
    Private colorTeam(17) As ColorStruct
    Private Const strVersion As String = "0.9 SVN"
    ''' <summary>
    ''' Starts at -1 rather than the Integer default of 0.
    ''' </summary>
    Private intTeamplayColors As Integer = -1
    Private localAddonsDir As String
    Private externalAddonsDir As String
    Private localPrefsIni As String
    ''' <summary>
    ''' This is the Visual Basic Collection, whose items are indexed from 1 rather than 0.
    ''' </summary>
    Private modDataList As New Collection
    ''' <summary>
    ''' False is also the Boolean default, so this initializer only makes the starting state
    ''' explicit.
    ''' </summary>
    Private listPopulated As Boolean = False
    ''' <summary>
    ''' This has 18 entries (0 to 17), the same length as colorTeam.
    ''' </summary>
    Private strNames(17) As String
    ''' <summary>
    ''' Starts at 1, not at the Integer default of 0.
    ''' </summary>
    Private logCounter As Integer = 1
    Private formLoaded As Boolean = False
    Private currentButtonImage As String
    'Logging Filestream
    Private logFileStream As FileStream
    Private logStreamWriter As StreamWriter
    Private fullImageFrame As frmImage

    ''' <summary>
    ''' The controls declared above stay Nothing until InitializeComponent has run, so any code in
    ''' this constructor that touches them must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from finalization, and then the managed
            ' components are left alone. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed on unchanged, so the base class makes the same
            ' managed-or-finalizer choice as this override.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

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
        Public r As Integer
        Public g As Integer
        Public b As Integer
        Public a As Integer

        ''' <summary>
        ''' This is an ordinary method, not a constructor, because Visual Basic constructors must be
        ''' named New. Writing New ColorStruct(r, g, b) will not compile. Call it on an existing
        ''' value instead, e.g. c.ColorStruct(255, 0, 0).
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
    ''' These are WithEvents fields, so assigning a new control to one moves its Handles event
    ''' handlers from the old object to the new one.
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
    ''' Visual Basic array bounds are upper indexes, so this holds 18 entries, indexed 0 to 17.
    ''' </summary>
    Private colorTeam(17) As ColorStruct
    Private Const strVersion As String = "0.9 SVN"
    Private intTeamplayColors As Integer = -1
    Private localAddonsDir As String
    Private externalAddonsDir As String
    Private localPrefsIni As String
    ''' <summary>
    ''' A Visual Basic Collection is 1-based, so the first item is modDataList(1), and index 0
    ''' raises an error.
    ''' </summary>
    Private modDataList As New Collection
    Private listPopulated As Boolean = False
    ''' <summary>
    ''' This also has 18 entries (0 to 17), the same length as colorTeam.
    ''' </summary>
    Private strNames(17) As String
    Private logCounter As Integer = 1
    Private formLoaded As Boolean = False
    Private currentButtonImage As String
    'Logging Filestream
    Private logFileStream As FileStream
    Private logStreamWriter As StreamWriter
    Private fullImageFrame As frmImage

    ''' <summary>
    ''' The WithEvents controls stay Nothing until InitializeComponent runs, so it must come before
    ''' any code that uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even when disposing the
        ' components throws.
        Try
            ' When disposing is False, other managed objects must not be touched. components is
            ' Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

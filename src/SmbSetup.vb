' Declares the state of a Windows Forms setup form split across partial class files: rich-text
' equation and unit strings, integer status constants, page-tracking flags, unit and column-size
' fields, data path names, and the designer-created controls. Only fields and constants appear
' here, so every behaviour that reads or writes them lives in other members of the class.
Imports System.Math
Imports System.ComponentModel

Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Six equation strings and three parameter-unit strings are all initialised to the same empty
    ''' value, so a reader cannot tell an unset one from a set one by its initial content alone.
    ''' </summary>
    Dim rtfHenryEq As String = ""
    Dim rtfFreundlichEq As String = ""
    Dim rtfLangmuir_i_Eq As String = ""
    Dim rtfLangmuirEq As String = ""
    Dim rtfLangmuir1Eq As String = ""
    Dim rtfLangmuir2Eq As String = ""

    Dim rtfHenryPara1Unit As String = ""
    Dim rtfFreundlichPara1unitB As String = ""
    Dim rtfLangmuirPara1Unit As String = ""

#Region " Public Declarations "
    Private Const Ver As String = "1.09"
    Private Const nZone As Int32 = 4
    ''' <summary>
    ''' The status codes overlap: NotChangeInvalid and Valid are both 0, ChangeToValid and OverMax
    ''' are both 1, and BelowMin and InValid are both -1, so comparing a result with one constant
    ''' also matches its twin and cannot tell the two apart.
    ''' </summary>
    Private Const NotChangeInvalid As Int32 = 0
    Private Const ChangeToValid As Int32 = 1
    Private Const OverMax As Int32 = 1
    Private Const BelowMin As Int32 = -1
    Private Const Valid As Int32 = 0
    Private Const InValid As Int32 = -1
    Private widPara1Unit As Integer
    Private widPara2Unit As Integer
    ''' <summary>
    ''' The six page flags are Booleans and start False until assigned.
    ''' </summary>
    Private InCompPage As Boolean
    Private InKfavConcPage As Boolean
    Private InApparatusPage As Boolean
    Private InSmbPage As Boolean
    Private InTmbPage As Boolean
    Private InAlphaBetaPage As Boolean

    Private aKfavUnit As String
    Private CUnit As String
    Private AUnit As String
    ''' <summary>
    ''' Diameter and Length are Decimal values kept apart from their unit strings DUnit and LUnit,
    ''' so each number must be read together with its paired unit field.
    ''' </summary>
    Private Diameter As Decimal
    Private DUnit As String
    Private Length As Decimal
    Private LUnit As String
    Private TUnit As String
    Private QUnit As String
    Private uUnit As String
    ''' <summary>
    ''' DataDirName and DataFileName are String fields without initialisers, so they hold Nothing,
    ''' not an empty string, until assigned.
    ''' </summary>
    Private DataDirName As String
    Private DataFileName As String
    Private DoNotHandleEvents As Boolean
    ''' <summary>
    ''' TmbPreview holds a TmbRes reference and is Nothing until assigned.
    ''' </summary>
    Private TmbPreview As TmbRes

#End Region

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Windows フォーム デザイナ "
    ''' <summary>
    ''' Declaring the controls WithEvents lets event handlers bind to them through Handles clauses,
    ''' and reassigning a field rebinds those handlers to the new control.
    ''' </summary>
    Friend WithEvents GammaIII As System.Windows.Forms.NumericUpDown
    Friend WithEvents GammaIV As System.Windows.Forms.NumericUpDown
    Friend WithEvents GammaI As System.Windows.Forms.NumericUpDown
    Friend WithEvents GammaBox As System.Windows.Forms.GroupBox
    Friend WithEvents ManCalc As System.Windows.Forms.Button
    Friend WithEvents AutoCalc As System.Windows.Forms.CheckBox
    Friend WithEvents BetaMode As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents CompPage As System.Windows.Forms.TabPage
    Friend WithEvents KfavConcPage As System.Windows.Forms.TabPage
    Friend WithEvents ApparatusPage As System.Windows.Forms.TabPage
    Friend WithEvents MemoPage As System.Windows.Forms.TabPage
    Friend WithEvents NumCompLbl As System.Windows.Forms.Label
    Friend WithEvents NumComp As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColumnBox As System.Windows.Forms.GroupBox
    Friend WithEvents DiamUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Diam As System.Windows.Forms.TextBox
    Friend WithEvents LengUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Leng As System.Windows.Forms.TextBox
    Friend WithEvents Poro As System.Windows.Forms.TextBox
    Friend WithEvents MemoBox As System.Windows.Forms.TextBox
    Friend WithEvents PoroLbl As System.Windows.Forms.Label
    Friend WithEvents LengLbl As System.Windows.Forms.Label
    Friend WithEvents DiamLbl As System.Windows.Forms.Label
    Friend WithEvents DataPath As System.Windows.Forms.Label
    Friend WithEvents DummyDataPath As System.Windows.Forms.Label
    Friend WithEvents CompBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Per-component controls share a letter suffix, with a name text box, an isotherm combo box,
    ''' Para1 and Para2 text boxes and a label for each letter.
    ''' </summary>
    Friend WithEvents CompNameA As System.Windows.Forms.TextBox
    Friend WithEvents Para2A As System.Windows.Forms.TextBox
    Friend WithEvents Para1A As System.Windows.Forms.TextBox
    Friend WithEvents IsothermA As System.Windows.Forms.ComboBox
    Friend WithEvents CompLblA As System.Windows.Forms.Label
    Friend WithEvents CompLblF As System.Windows.Forms.Label
    Friend WithEvents Para2F As System.Windows.Forms.TextBox
    Friend WithEvents Para1F As System.Windows.Forms.TextBox
    Friend WithEvents IsothermF As System.Windows.Forms.ComboBox
    Friend WithEvents CompNameF As System.Windows.Forms.TextBox
    Friend WithEvents CompLblE As System.Windows.Forms.Label
    Friend WithEvents Para2E As System.Windows.Forms.TextBox
    Friend WithEvents Para1E As System.Windows.Forms.TextBox
    Friend WithEvents IsothermE As System.Windows.Forms.ComboBox
    Friend WithEvents CompNameE As System.Windows.Forms.TextBox
    Friend WithEvents CompLblD As System.Windows.Forms.Label
    Friend WithEvents Para2D As System.Windows.Forms.TextBox
    Friend WithEvents Para1D As System.Windows.Forms.TextBox
    Friend WithEvents IsothermD As System.Windows.Forms.ComboBox
    Friend WithEvents CompNameD As System.Windows.Forms.TextBox
    Friend WithEvents CompLblC As System.Windows.Forms.Label
    Friend WithEvents Para2C As System.Windows.Forms.TextBox
    ''' <summary>
    ''' AdsName and DesName are separate text boxes outside the lettered component sets.
    ''' </summary>
    Friend WithEvents AdsName As System.Windows.Forms.TextBox
    Friend WithEvents DesName As System.Windows.Forms.TextBox
#End Region

End Class

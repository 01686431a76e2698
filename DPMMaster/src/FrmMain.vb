' Main window of the meter-reading program, split as a designer-generated partial class, with the
' form's layout code kept elsewhere. The form has text boxes for per-phase, total, sequence,
' demand and energy readings. Alongside them it keeps state for serial Modbus traffic: a register
' array, a received-frame byte buffer and three fields that hold one decoded value as unsigned,
' signed or floating point. A description table and index lists select which settings rows apply
' to each meter model, and the constructor builds the controls before anything else touches them.
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.text


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form release its window handle even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose; when called from the
            ' finalizer, disposing is False and those objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls through Handles clauses; each field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents nebVoltageTHD_A As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageCN As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageBN As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageAN As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageAC As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageBC As System.Windows.Forms.TextBox
    Friend WithEvents nebVoltageAB As System.Windows.Forms.TextBox
    Friend WithEvents nebTotApparentPower As System.Windows.Forms.TextBox
    Friend WithEvents nebApparentPower_C As System.Windows.Forms.TextBox
    Friend WithEvents nebApparentPower_B As System.Windows.Forms.TextBox
    Friend WithEvents nebApparentPower_A As System.Windows.Forms.TextBox
    Friend WithEvents nebTotRealPower As System.Windows.Forms.TextBox
    Friend WithEvents nebRealPower_C As System.Windows.Forms.TextBox
    Friend WithEvents nebRealPower_B As System.Windows.Forms.TextBox
    Friend WithEvents nebReactiveEnergyP As System.Windows.Forms.TextBox
    Friend WithEvents nebApparentEnergy As System.Windows.Forms.TextBox
    Friend WithEvents nebRealEnergyP As System.Windows.Forms.TextBox
    Friend WithEvents nebCurrentTHD_C As System.Windows.Forms.TextBox
    Friend WithEvents nebCurrentTHD_B As System.Windows.Forms.TextBox
    Friend WithEvents nebCurrentTHD_A As System.Windows.Forms.TextBox
    Friend WithEvents nebTotPowerFactor As System.Windows.Forms.TextBox
    Friend WithEvents ttbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents nebReactiveEnergyN As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nebRealEnergyN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctrNoOfMeter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctrReadSeq As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents nebZeroSeqPhaseVolt As System.Windows.Forms.TextBox
    Friend WithEvents nebNegSeqPhaseVolt As System.Windows.Forms.TextBox
    Friend WithEvents nebPosSeqPhaseVolt As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nebZeroSeqCurrent As System.Windows.Forms.TextBox
    Friend WithEvents nebNegSeqCurrent As System.Windows.Forms.TextBox
    Friend WithEvents nebPosSeqCurrent As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nebCurrentDemandC As System.Windows.Forms.TextBox
    Friend WithEvents nebCurrentDemandB As System.Windows.Forms.TextBox
    Friend WithEvents nebCurrentDemandA As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nebApparentPowerDemand As System.Windows.Forms.TextBox
    Friend WithEvents nebRealPowerDemand As System.Windows.Forms.TextBox
    Friend WithEvents lblApparentPowerDemand As System.Windows.Forms.Label
    Friend WithEvents lblRealPowerDemand As System.Windows.Forms.Label
    Friend WithEvents nebReactivePowerDemand As System.Windows.Forms.TextBox
    Friend WithEvents lblReactivePowerDemand As System.Windows.Forms.Label
    Friend WithEvents nebTotReactivePower As System.Windows.Forms.TextBox
    Friend WithEvents nebReactivePower_C As System.Windows.Forms.TextBox
    Friend WithEvents nebReactivePower_B As System.Windows.Forms.TextBox
    Friend WithEvents nebReactivePower_A As System.Windows.Forms.TextBox
    Friend WithEvents lblTotReativePower As System.Windows.Forms.Label
    Friend WithEvents lblReativePowerC As System.Windows.Forms.Label
    Friend WithEvents lblReativePowerB As System.Windows.Forms.Label
    Friend WithEvents lblReativePowerA As System.Windows.Forms.Label
    Friend WithEvents nebMaxRealPowerDemand As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxRealPowerDemand As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, and nothing here creates the mutex, so it is Nothing until
    ''' some other method assigns it.
    ''' </summary>
    Dim objMutex As System.Threading.Mutex
#Region "Global Variable"
    Private Password As String
    Private Current_Add As Integer  'comm destination

    'Global Modbus Register
    Private GM_Regs(89) As Integer
    'Global Data from received Modbus Frame
    Private rawData(256) As Byte
    ''' <summary>
    ''' The same scaled result is kept in three shapes: this unsigned 64-bit field for values that
    ''' cannot go negative, the signed Int64 below for values that can, and a Single for fractional
    ''' results.
    ''' </summary>
    Private scaled_value As UInt64
    Private scaled_valueSign As Int64
    Private scaled_value2 As Single

    'global declaration
    '================================================
    ''  DataGridView  ''
    '================================================
    Private scale() As Integer = New Integer() {1, 10, 100, 1000, 10000, 100000, 1000000}
    '================================================
    ''  Structure for DataGridView  ''
    '================================================
    Private table As DataTable = New DataTable
    ''' <summary>
    ''' Setting labels are addressed by position, indices 0 through 14, so inserting or reordering
    ''' an entry shifts the meaning of every index in the hiding arrays below.
    ''' </summary>
    Private Table_Description As String() = {"PT Primary", "PT Secondary", "CT Ratio Primary", "CT Ratio Secondary", "Power Demand Interval", "Power Demand Sub Interval", "Current Demand Interval", "Current Demand Sub Interval", "", "System scroll", "Neutral Set", "Minutes", "Hours", "Days", "Max Demand Clear"}
    ''' <summary>
    ''' Each value indexes Table_Description: 4 through 7 pick the power and current demand interval
    ''' and sub-interval rows, and 14 picks "Max Demand Clear", the last valid index.
    ''' </summary>
    Private hiding() As Integer = {4, 5, 6, 7, 8, 14}   ''for DPM685 were available to set in
    ''' <summary>
    ''' Indices here pick rows 8 to 10 of Table_Description; 9 and 10 are "System scroll" and
    ''' "Neutral Set", a different set from the list above.
    ''' </summary>
    Private hiding_DPM680() As Integer = {8, 9, 10}
    ''' <summary>
    ''' Integer fields start at 0 until assigned, so a slave address or cell position read before
    ''' being set will be 0.
    ''' </summary>
    Private to_write_slave As Integer
    Private cell_col As Integer
    Private cell_row As Integer

    ''' <summary>
    ''' Integer and Single fields declared with Dim at class level are Private to the form and start
    ''' at zero.
    ''' </summary>
    Dim AutoUpdate As Integer
    Dim AutoUpdateInterval As Single
    ' The interval that VarStep compares the next value with.
    Dim d As Single
    ''' <summary>
    ''' Both fields are Integers rather than Booleans, so any test on them must compare against a
    ''' specific number.
    ''' </summary>
    Dim bypass_auto_update As Integer
    Dim key_pressed As Integer

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it creates and places the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

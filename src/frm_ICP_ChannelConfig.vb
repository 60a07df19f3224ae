' Holds the designer-side half of a Windows Forms dialog: the control fields, the disposal
' override and a constructor that calls InitializeComponent, plus per-instance state fields.
' Option Compare Text makes string comparisons with = and Like in this file case-insensitive.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form releases its window handle and child controls even
        ' if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so the managed container
            ' is left alone.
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
    ''' WithEvents lets handlers in this class bind to these controls with Handles clauses, and
    ''' rebinds them whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents txtAlarmACC2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAlarmACC3 As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents suggester As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive in Windows Forms, so the
    ''' table layout panels that hold them define which choices exclude each other.
    ''' </summary>
    Friend WithEvents rbAnaLoD2Hi As System.Windows.Forms.RadioButton
    Friend WithEvents tblLoDO2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbAnaLoD2Lo As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaLoD2None As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblLoDO1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbAnaLoD1Hi As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaLoD1Lo As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaLoD1None As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblHiDO2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents rbAnaHiD2Hi As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaHiD2Lo As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaHiD2None As System.Windows.Forms.RadioButton
    Friend WithEvents tblHiDO1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents rbAnaHiD1Hi As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaHiD1Lo As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnaHiD1None As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCheckInputs As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts at -1, a value outside the non-negative range of array indexes, so it stays
    ''' distinguishable until a channel number is assigned.
    ''' </summary>
    Public chNum As Integer = -1 'Keep track of which channel is loaded on this form
    Dim bLoading As Boolean = True
    ''' <summary>
    ''' A single As clause here types both rv and parameter as Object.
    ''' </summary>
    Dim rv, parameter As Object
    Dim bvalid As Boolean
    Dim Vref As Object
    ''' <summary>
    ''' UShort fields hold 0 to 65535, and they start at 0 until assigned.
    ''' </summary>
    Dim chkAnaHiDigHi As UShort
    Dim chkAnaHiDigLo As UShort
    Dim chkAnaLoDigHi As UShort
    Dim chkAnaLoDigLo As UShort
    Dim digEnable As UShort
    Dim digLevel As UShort
    Private bHasChanged As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so every control field is assigned before other code
    ''' touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class

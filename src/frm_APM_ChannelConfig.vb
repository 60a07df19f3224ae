' Declares a Windows Forms dialog's controls and the state that its procedures share. Control
' fields are declared WithEvents so that event handlers can bind to them with Handles clauses.
' Plain fields hold the selected channel, mode flags, scaling numbers and instruction strings
' between calls. The constructor must run InitializeComponent before any control field is used,
' because those fields start as Nothing. Dispose releases the components container only on the
' disposing path, then hands off to the base Form. Option Compare Text makes =, <>, Like and InStr
' compare strings case-insensitively in this file.
Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves every
    ''' Handles-bound handler to that control. Setting one to Nothing detaches those handlers.
    ''' </summary>
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents grpChannelSetting As System.Windows.Forms.GroupBox
    Friend WithEvents rbActiveDigital As Windows.Forms.RadioButton
    Friend WithEvents rbDryContact As Windows.Forms.RadioButton
    Friend WithEvents rbAnalog As Windows.Forms.RadioButton
    Friend WithEvents grpSettingsAnalog As Windows.Forms.GroupBox
    Friend WithEvents grpSettingsDigital As Windows.Forms.GroupBox
    Friend WithEvents grpAlarm As Windows.Forms.GroupBox
    Friend WithEvents grpAccumulator As Windows.Forms.GroupBox
    Friend WithEvents lblEngUnitsMinValue As Windows.Forms.Label
    Friend WithEvents lblEngUnitsDesc As Windows.Forms.Label
    Friend WithEvents lblDeadbandLo As Windows.Forms.Label
    Friend WithEvents lblAlarmLo As Windows.Forms.Label
    Friend WithEvents txtEngUnitsMin As Windows.Forms.TextBox
    Friend WithEvents txtEngineeringUnits As Windows.Forms.TextBox
    Friend WithEvents txtRawLo As Windows.Forms.TextBox
    Friend WithEvents txtDeadBandHi As Windows.Forms.TextBox
    Friend WithEvents txtDeadbandLo As Windows.Forms.TextBox
    Friend WithEvents txtAlarmHi As Windows.Forms.TextBox
    Friend WithEvents txtAlarmLo As Windows.Forms.TextBox
    Friend WithEvents tblAlarmLayout As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAlarmHi As Windows.Forms.Label
    Friend WithEvents lblDeadBandHi As Windows.Forms.Label
    Friend WithEvents tblAnalogLayout As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRawUnitsLo As Windows.Forms.Label
    Friend WithEvents lblEngUnitsLo As Windows.Forms.Label
    Friend WithEvents lblEq1 As Windows.Forms.Label
    Friend WithEvents lblEngUnitsMaxValue As Windows.Forms.Label
    Friend WithEvents txtEngUnitsMax As Windows.Forms.TextBox
    Friend WithEvents lblEngUnitsHi As Windows.Forms.Label
    Friend WithEvents lblEq2 As Windows.Forms.Label
    Friend WithEvents txtRawHi As Windows.Forms.TextBox
    Friend WithEvents lblRawUnitsHi As Windows.Forms.Label
    Friend WithEvents lblResponseFilter As Windows.Forms.Label
    Friend WithEvents txtFilter As Windows.Forms.TextBox
    Friend WithEvents chkTransmitLoAlarm As Windows.Forms.CheckBox
    Friend WithEvents chkTransmitHiAlarm As Windows.Forms.CheckBox
    Friend WithEvents chkRptLoAlarm As Windows.Forms.CheckBox
    Friend WithEvents chkRptHiAlarm As Windows.Forms.CheckBox
    Friend WithEvents lblPersistence As Windows.Forms.Label
    Friend WithEvents txtPersistence As Windows.Forms.TextBox
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents rbLoGain As Windows.Forms.RadioButton
    Friend WithEvents rbHighGain As Windows.Forms.RadioButton
    Friend WithEvents tblDigLayout As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDebounce As Windows.Forms.Label
    Friend WithEvents txtDebounce As Windows.Forms.TextBox
    Friend WithEvents lblDebounceDesc As Windows.Forms.Label
    Friend WithEvents tblAccLayout As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAccValue As Windows.Forms.Label
    Friend WithEvents txtAccValue As Windows.Forms.TextBox
    Friend WithEvents lblAccAlarmValue As Windows.Forms.Label
    Friend WithEvents txtAccAlarmValue As Windows.Forms.TextBox
    Friend WithEvents lblAccResetValue As Windows.Forms.Label
    Friend WithEvents txtAccResetValue As Windows.Forms.TextBox
    Friend WithEvents lblAccAlarmRepeat As Windows.Forms.Label
    Friend WithEvents txtAccAlmRepeat As Windows.Forms.TextBox
    Friend WithEvents chkAccResetLowCh6 As Windows.Forms.CheckBox
    Friend WithEvents chkAccResetHiCh6 As Windows.Forms.CheckBox
    Friend WithEvents chkEnable As Windows.Forms.CheckBox
    Friend WithEvents txtAlarmRepeat As Windows.Forms.TextBox
    Friend WithEvents tblMainLayout As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAlarmRepeat As Windows.Forms.Label
    Friend WithEvents lblAlmHiEngUnits As Windows.Forms.Label
    Friend WithEvents lblDeadbandHiEngUnits As Windows.Forms.Label
    Friend WithEvents lblDeadbandLoEngUnits As Windows.Forms.Label
    Friend WithEvents lblAlmLoEngUnits As Windows.Forms.Label
    Friend WithEvents cmdChangeFilter As Windows.Forms.Button
    Friend WithEvents lblChannelName As Windows.Forms.Label
    Friend WithEvents lblHasChanged As Windows.Forms.Label
    Friend WithEvents lblAccHasChanged As Windows.Forms.Label
    Friend WithEvents lblAnalogSettingsDescription As Windows.Forms.Label
    Friend WithEvents lblTranslatesTo As Windows.Forms.Label
    Friend WithEvents lnkCheckEntries As Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLo As Windows.Forms.Label
    Friend WithEvents lblHi As Windows.Forms.Label
    Friend WithEvents lblBlank As Windows.Forms.Label

    'Variables passed among procedures
    Public ch As Integer = -1
    ''' <summary>
    ''' Both bit-style integers start at zero, so no flag is set until code assigns them. The ch
    ''' field above starts at -1, a value outside any non-negative index, which keeps an unselected
    ''' channel apart from channel 0.
    ''' </summary>
    Dim Flags As Integer = 0
    Dim accFlags As Integer = 0
    ''' <summary>
    ''' Every mode boolean starts False, so the form assumes no gain, on or channel-type state until
    ''' it is set explicitly.
    ''' </summary>
    Dim bIsHighGain As Boolean = False
    Dim bChannelIsOn As Boolean = False
    Dim bIsAnalog As Boolean = False
    Dim bIsDigital As Boolean = False
    Dim bIsAccumulator As Boolean = False
    'string variables used to print out instructions to the user
    Dim strEngUnits As String = Nothing
    ''' <summary>
    ''' These strings start as Nothing rather than "". Under VB string comparison, Nothing = "" is
    ''' True and Len(Nothing) is 0, so those tests treat an unset string as empty. Calling an
    ''' instance member such as .Length on one still throws.
    ''' </summary>
    Dim strEngMin As String = Nothing
    Dim strEngMax As String = Nothing
    Dim strVoltsMin As String = Nothing
    Dim strVoltsMax As String = Nothing
    Dim strRawUnits As String = Nothing
    Dim strAccValue As String = Nothing
    Dim strAccAlarmValue As String = Nothing
    Dim strAccResetValue As String = Nothing
    Dim strResponseFilter As String = Nothing
    Dim strAccAlarmRepeat As String = Nothing
    Dim strAlarmRepeat As String = Nothing
    Dim strLoAlarm As String = Nothing
    Dim strHiAlarm As String = Nothing
    Dim strLoDeadband As String = Nothing
    Dim strHiDeadband As String = Nothing
    Dim strPersistence As String = Nothing
    ''' <summary>
    ''' Gain-like values default to 1 and offsets and limits to 0. A product taken before they are
    ''' assigned therefore leaves the other factor unchanged rather than zeroing it.
    ''' </summary>
    Dim dChannelGain As Double = 1
    Dim dChannelOffset As Double = 0
    Dim dEngUnitsHi As Double = 0
    Dim dEngUnitsLo As Double = 0
    Dim dVoltsLo As Double = 0
    Dim dVoltsHi As Double = 0
    Dim dAlarmHi As Double = 0
    Dim dAlarmLo As Double = 0
    Dim dFilterGain As Double = 1
    ''' <summary>
    ''' Integer fields truncate nothing on their own. Any Double assigned to them is rounded by VB's
    ''' banker's rounding, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Dim nFilterSamples As Integer = 0
    Dim nFilterSeconds As Integer = 0
    Dim nDebounceTime As Integer = 0
    Dim strDebounceFilter As String = Nothing
    ''' <summary>
    ''' This multiplier defaults to 1, so a value scaled by it before configuration keeps its
    ''' magnitude.
    ''' </summary>
    Dim nDebounce_Multiplier As Integer = 1
    Dim bDebounce_Allow_FLP_entry As Boolean = False
    ''' <summary>
    ''' The two high-gain factors are separate, one for scaling and one for configuration. Both
    ''' default to 1, which has no effect until they are assigned.
    ''' </summary>
    Dim highGainFactorScaling As Double = 1
    Dim highGainFactorConfig As Double = 1
    Dim dDBHi As Double = 0
    Dim dDBLo As Double = 0
    Dim RawLowLimit As Double = 0
    Dim RawHiLimit As Double = 0
    Dim nAcctype As Integer = 0
    ''' <summary>
    ''' A VB Collection is 1-based and its string keys match case-insensitively. Adding a duplicate
    ''' key raises an error. The collection is created with the form, so it is never Nothing.
    ''' </summary>
    Dim lblEngUnitsColl As New Collection
    ''' <summary>
    ''' Unlike the strings above, this one starts as "". Its string members can therefore be called
    ''' before anything is assigned, and appending with &amp; builds on an empty value.
    ''' </summary>
    Dim strErrorText As String = ""

    ''' <summary>
    ''' InitializeComponent creates and lays out every control and assigns it to the fields above.
    ''' Any code added to the constructor that touches a control must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container may be Nothing when nothing needed it. When disposing is False,
        ' on the finalizer path, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both paths so that the Form can release its window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class

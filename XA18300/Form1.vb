' Declares the controls and private state of a Windows Forms screen built on the Microsoft
' Dynamics SL control library: buttons, date, float and masked-text fields, a grid, labels, group
' boxes and option buttons, plus string, numeric and flag fields kept for the form's lifetime. The
' constructor raises m_IsInitializing around InitializeComponent, so handlers fired while controls
' are being built can tell setup from user action. Dispose releases the components container only
' on an explicit dispose, then always hands off to the base form. Option Strict Off allows late
' binding and implicit narrowing conversions in this class.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Dynamics.SL
Imports Microsoft.Dynamics.SL.Windows.UI
Imports Microsoft.Dynamics.SL.Windows.Fluent.UI
Imports Microsoft.Dynamics.SL.Web.UI
Imports Microsoft.Dynamics.SL.Controls
Imports Microsoft.Dynamics.SL.ObjectModel

Imports System.Collections.Generic
Imports System.Windows.Automation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Controls declared WithEvents can have their events wired to methods through Handles clauses,
    ''' and the wiring moves with any new control assigned to the field.
    ''' </summary>
    Public WithEvents cbAutoApply As System.Windows.Forms.Button
    Public WithEvents cDocDateD As Microsoft.Dynamics.SL.Controls.DSLDate
    Public WithEvents cDocType As Microsoft.Dynamics.SL.Controls.DSLCombo
    Public WithEvents cCuryDocBal As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cCuryApplAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cRefNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cNABatNbrD As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Spread1 As Microsoft.Dynamics.SL.Controls.DSLGrid
    Public WithEvents cCustid1 As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCpnyId1 As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cDueDate As Microsoft.Dynamics.SL.Controls.DSLDate
    Public WithEvents cCuryDiscBal As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cDiscAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cDiscDate As Microsoft.Dynamics.SL.Controls.DSLDate
    Public WithEvents cTotApply As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cNewDocBal As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents lNewDocBal As System.Windows.Forms.Label
    Public WithEvents lTotApply As System.Windows.Forms.Label
    Public WithEvents lDiscDate As System.Windows.Forms.Label
    Public WithEvents lDiscAmt As System.Windows.Forms.Label
    Public WithEvents lCuryDiscBal As System.Windows.Forms.Label
    Public WithEvents lDueDate As System.Windows.Forms.Label
    Public WithEvents lCpnyId1 As System.Windows.Forms.Label
    Public WithEvents lDocDateD As System.Windows.Forms.Label
    Public WithEvents lDocType As System.Windows.Forms.Label
    Public WithEvents lCustId1 As System.Windows.Forms.Label
    Public WithEvents lRefNbr As System.Windows.Forms.Label
    Public WithEvents lCuryApplAmt As System.Windows.Forms.Label
    Public WithEvents lCuryDocBal As System.Windows.Forms.Label
    Public WithEvents frmNADetail As System.Windows.Forms.GroupBox
    Public WithEvents cSortOrder3 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cSortOrder2 As Microsoft.Dynamics.SL.Controls.DSLOption
    Friend WithEvents SAFHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbMstrApply As System.Windows.Forms.Button
    Friend WithEvents cDocDesc As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Friend WithEvents cbImport As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cDueDateFilter As Microsoft.Dynamics.SL.Controls.DSLDate
    Friend WithEvents cApplyAmtFilter As Microsoft.Dynamics.SL.Controls.DSLFloat
    Friend WithEvents cDocDescFilter As Microsoft.Dynamics.SL.Controls.DSLMaskedText

    'The form is currently loading if True.
    Protected m_IsInitializing As Boolean
    Private iMemOrdDet As Short
    ''' <summary>
    ''' Two separate SIVApplication fields, so each keeps its own state.
    ''' </summary>
    Private ARPayment As SIVApplication
    Private ARMemo As SIVApplication

    Private dDocTotal As Double
    Private bCalcUnappliedAmt As Double
    Private ProcessingBatNbr As String
    Private RegObj As clsMelneNia
    Private bRegistered As Boolean
    Private bolPCInstalledAndSetup As Boolean
    Private g_NoPostProj As String
    Private g_Default_Task As String
    Private g_Default_Flag As String
    ''' <summary>
    ''' Both names in this declaration are typed String, because in Visual Basic the As clause
    ''' applies to every name listed before it.
    ''' </summary>
    Private g_Last, g_LastValue As String
    Private g_Error As Globals_Renamed.typeGlobal
    ''' <summary>
    ''' Raising this event with no handler attached does nothing.
    ''' </summary>
    Public Event QuickPrint As QuickPrintEventHandler
    ''' <summary>
    ''' Field initializers run before the constructor body, so this dialog already exists when
    ''' InitializeComponent starts.
    ''' </summary>
    Public DynamicsSLTemplateDialog As My.DynamicsSLTemplateForm = New My.DynamicsSLTemplateForm()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Handlers that test this flag can skip work triggered by property values set during
        ' InitializeComponent; if InitializeComponent throws, the flag stays True.
        m_IsInitializing = True
        InitializeComponent()
        m_IsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so managed components are not
        ' touched during finalization.
        If Disposing Then
            ' components stays Nothing when the form has no component that needs the container,
            ' hence the check before calling Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the value of Disposing.
        MyBase.Dispose(Disposing)
    End Sub
End Class

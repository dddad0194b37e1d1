' A Dynamics SL entry screen that binds a header record and a grid of detail lines to two SQL
' cursors and leaves saving to the kernel's update control. The header is fetched by the pair of
' customer ID and check number whenever either key control validates, so whichever key is entered
' second completes the lookup. New grid lines inherit the header's customer, check number and
' check amount. Form1_Load must run ApplInit, SetAddr and SqlCursorEx before ScreenInit and
' DetailSetup, because DetailSetup uses the cursor opened for level 1.
Option Strict Off
Option Explicit On

Imports Solomon.Kernel
Imports Microsoft.Dynamics.SL.Controls

Friend Class Form1
    Inherits System.Windows.Forms.Form

    '****** Add Form Events here ******

    Protected m_IsInitializing As Boolean

    ''' <summary>
    ''' Created at the start of Form1_Load; it is used only for the registration check there.
    ''' </summary>
    Dim RegObj As clsMelneNia
    ''' <summary>
    ''' Holds the result of that check, which only decides whether the nag message is shown; the
    ''' screen loads either way.
    ''' </summary>
    Dim bRegistered As Boolean

    Protected ReadOnly Property IsInitializing() As Boolean
        Get
            Return m_IsInitializing
        End Get
    End Property


    '-----------------------------------------------------
    '                       MAIN
    '-----------------------------------------------------

    '-----------------------------------------------------
    '                   HOOK ROUTINES
    '-----------------------------------------------------

    Private Sub SetTDSFields(ByRef CrtdDateTime As Integer, ByRef CrtdProg As String, ByRef CrtdUser As String, ByRef LupdDateTime As Integer, ByRef LupdProg As String, ByRef LupdUser As String)
        ' The last-update stamp is always refreshed, but the created fields are filled only while
        ' CrtdProg is blank. For example, a blank CrtdProg makes all three created fields copy the
        ' update values, while a non-blank one leaves them as they were.
        GetSysDate(LupdDateTime)
        LupdProg = Trim(bpes.ScrnNbr)
        LupdUser = Trim(bpes.UserId)
        ' Trim makes a value of only spaces count as blank.
        If Trim(CrtdProg) = "" Then
            CrtdDateTime = LupdDateTime
            CrtdProg = LupdProg
            CrtdUser = LupdUser
        End If
    End Sub

    '-----------------------------------------------------
    '                   CONTROL ROUTINES
    '-----------------------------------------------------

    Private Sub cPrimaryCustId_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cPrimaryCustId.ChkEvent

        ' The typed value goes into the buffer before the query is built, so SParm sees the new
        ' key alongside whatever check number is already there. serr1 is not checked and RetVal is
        ' left alone, so the entry is accepted whether or not a header is found.
        bxnaimporthdr.NACustID = ChkStrg

        serr1 = SqlFetch1(CSR_XNAIMPORTHDR, "select * from xnaimporthdr where nacustid = " & SParm(bxnaimporthdr.NACustID) & " and checknbr = " & SParm(bxnaimporthdr.CheckNbr), bxnaimporthdr)
    End Sub

    Private Sub cApplyToDoc_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cApplyToDoc.ChkEvent

    End Sub


    '-----------------------------------------------------
    '                   FORM ROUTINES
    '-----------------------------------------------------

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        RegObj = New clsMelneNia

        ApplInit()
        
        ' Levels 0 and 1 here match the levels passed to SqlCursorEx below, tying each buffer to
        ' its cursor.
        SetAddr(0, "bXNAIMPORTHDR", bxnaimporthdr, nxnaimporthdr)
        SetAddr(1, "bXNAIMPORT", bxnaimport, nxnaimport)
        
        SqlCursorEx(CSR_XNAIMPORTHDR, 0, "CSR_XNAIMPORTHDR", "XNAIMPORTHDR", "XNAIMPORTHDR")

        SqlCursorEx(CSR_XNAIMPORT, 1, "CSR_XNAIMPORT", "XNAIMPORT", "XNAIMPORT")

        ScreenInit()

        ' Make sure the module is registered.
        bRegistered = RegObj.IsModuleRegistered(RegObj.GetNationalAcctName())
        If bRegistered = False Then
            RegObj.DisplayNagMsg("National Accounts")
        End If

        ' The detail grid is bound to cursor CSR_XNAIMPORT and the bxnaimport buffer, with
        ' ApplyLineNbr passed as the line-number field; the handle returned is kept in iMemOrdDet.
        iMemOrdDet = DetailSetup(CSR_XNAIMPORT, Spread1, bxnaimport.AddressOf("ApplyLineNbr"), bxnaimport, PNULL, PNULL, PNULL)
        ' Resets both levels to NOTCHANGED once setup is finished.
        SetLevelChg(0, NOTCHANGED)
        SetLevelChg(1, NOTCHANGED)
        
        
    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shutdown is handed to the kernel when the form closes.
        ScreenExit("", "")

    End Sub


    '-----------------------------------------------------
    '                 SPREADSHEET ROUTINES
    '-----------------------------------------------------

    Private Sub Spread1_LineGotFocus(ByRef MaintFlg As Short, ByRef RetVal As Short) Handles Spread1.LineGotFocusEvent

        ' When MaintFlg is NEWROW, the grid line copies the header's key and check amount so detail
        ' rows stay tied to the current header. Status starts as "O".
        If MaintFlg = NEWROW Then
            bxnaimport.NACustID = bxnaimporthdr.NACustID
            bxnaimport.CheckNbr = bxnaimporthdr.CheckNbr
            bxnaimport.CheckAmt = bxnaimporthdr.CheckAmt
            bxnaimport.Status = "O"


        End If

    End Sub
    '-----------------------------------------------------
    '                   UPDATE CONTROL ROUTINES
    '-----------------------------------------------------

    '-----------------------------------------------------
    '                       PROCEDURES
    '-----------------------------------------------------

    Private Sub Update1_UpdateEvent(ByVal Level As Short, ByVal InsertFlg As Short, ByVal LevelsDone As Short, ByVal LevelsLeft As Short, ByRef RetVal As Short) Handles Update1.UpdateEvent

    End Sub

    '-----------------------------------------------------
    '-----------------------------------------------------
    '                   FORM CONTROLS
    '
    '           All Button clicks are handled and
    '           screen updates are made by the Binder.
    '           Therefore, there is little code on this
    '           page and it all pertains to Spread code.
    '-----------------------------------------------------

    '-----------------------------------------------------
    '                   FORM CONTROL HOOKS
    '-----------------------------------------------------

    Private Sub cCheckNbr_ChkEvent(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCheckNbr.ChkEvent
        ' Mirrors cPrimaryCustId_Chk with the other key and runs the same query, so the lookup
        ' completes in either order of entry.
        bxnaimporthdr.CheckNbr = ChkStrg
        serr1 = SqlFetch1(CSR_XNAIMPORTHDR, "select * from xnaimporthdr where nacustid = " & SParm(bxnaimporthdr.NACustID) & " and checknbr = " & SParm(bxnaimporthdr.CheckNbr), bxnaimporthdr)

    End Sub

    '-----------------------------------------------------
    '                       SPREAD HOOKS
    '-----------------------------------------------------

    Private Sub Spread1_LineChkEvent(ByRef Action As Short, ByRef MaintFlg As Short, ByRef RetVal As Short) Handles Spread1.LineChkEvent

    End Sub

    Private Sub frmNASecondary_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmNASecondary.Enter

    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The message is sent only when IS_AppServer returns non-zero; the number is passed
        ' through unchanged.
        If IS_AppServer() <> 0 Then
            SendMessage_to_SWim(CInt(Me.Handle), 37396, 0, 0)
        End If
        ' The template dialog takes its level count from Update1 before it localizes.
        Me.DynamicsSLTemplateDialog.Application_Levels = Me.Update1.Levels
        Me.DynamicsSLTemplateDialog.Localize()
    End Sub

    Public Event QuickPrint(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    ''' <summary>
    ''' Created along with the form instance, so it already exists when Form1_Shown uses it.
    ''' </summary>
    Public DynamicsSLTemplateDialog As New My.DynamicsSLTemplateForm
End Class

' Maintains a National Accounts link between one parent customer and its child customers. Load
' binds the parent buffer to level 0 and the child grid to level 1, and the check events validate
' each parent or child ID against the link tables. The update event stamps audit fields, rewrites
' every grid row under the current parent, and at level 32000 pushes a changed finance charge and
' checks statement cycles. The form-level iSaveFinCharge and bRegistered carry state from the
' check and load handlers into later calls.
Imports PFNET
Imports Dynamics
Imports System
Imports Solomon.Kernel
Imports System.Windows.Forms
Imports System.ComponentModel


Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while InitializeComponent runs, so handlers can tell designer setup apart from
    ''' user actions.
    ''' </summary>
    Protected m_IsInitializing As Boolean

    ''' <summary>
    ''' The parent's FinanceChrg as it was when the parent was last checked; the update event
    ''' compares against it to decide whether to call XNAUpdateFinChrg.
    ''' </summary>
    Private iSaveFinCharge As Short
    Private RegObj As clsMelneNia
    ''' <summary>
    ''' Set once in Load; the parent check shows the message again on every parent entered while it
    ''' is False.
    ''' </summary>
    Private bRegistered As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        m_IsInitializing = True
        InitializeComponent()
        m_IsInitializing = False
    End Sub

    Protected ReadOnly Property IsInitializing() As Boolean
        Get
            Return m_IsInitializing
        End Get
    End Property

    ''' <summary>
    ''' Always stamps the last-update date, screen number and user, and copies them into the
    ''' creation fields only when CrtdProg is blank. A record that already has CrtdProg keeps its
    ''' creation values. The fields are ByRef, so the caller's buffer members are written directly.
    ''' </summary>
    Private Sub SetTDSFields(ByRef CrtdDateTime As Integer, ByRef CrtdProg As String, ByRef CrtdUser As String, ByRef LupdDateTime As Integer, ByRef LupdProg As String, ByRef LupdUser As String)
        VBTools.GetSysDate(LupdDateTime)
        LupdProg = Trim(VBTools.bpes.ScrnNbr)
        LupdUser = Trim(VBTools.bpes.UserId)
        If Trim(CrtdProg) = "" Then
            CrtdDateTime = LupdDateTime
            CrtdProg = LupdProg
            CrtdUser = LupdUser
        End If
    End Sub

    ''' <summary>
    ''' Rejects a parent that already appears as a child under another parent; otherwise loads the
    ''' parent into bXNACustP and fills Spread1 with its children.
    ''' </summary>
    Private Sub cPrimaryCustId_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cPrimaryCustId.ChkEvent
        If bRegistered = False Then
            RegObj.DisplayNagMsg("National Accounts")
        End If
        ' The '%' parent pattern finds any parent that already lists this customer as a child.
        ' NOTFOUND means none was found, so the customer may become a parent.
        serr1 = VBTools.SqlFetch1(Globals_Renamed.CSR_XNACUSTS, "XNACustS_Primary '%', " & SParm(ChkStrg), bXNACustS)
        If serr1 = NOTFOUND Then
            serr1 = VBTools.DBNavFetch1(cPrimaryCustId, Globals_Renamed.CSR_XNACUSTP, ChkStrg, bXNACustP)
            VBTools.DetailLoad(Spread1)
            Call VBTools.DispFields(Me, PNULL, PNULL)
        Else
            MessBox("This customer is already a child customer of National Account : " & Trim(bXNACustS.PrimaryCustId), vbOKOnly + vbExclamation, "Warning")
            RetVal = RETURN_CANCEL
        End If

        ' Runs on both branches, so the baseline is whatever bXNACustP holds after the check.
        iSaveFinCharge = bXNACustP.FinanceChrg
    End Sub

    ''' <summary>
    ''' A child may not be its own parent, nor be listed under any other parent; only when both
    ''' tests pass is the customer read into bCustomer and its name and phone shown.
    ''' </summary>
    Private Sub cSecondaryCustId_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cSecondaryCustId.ChkEvent
        If Trim(ChkStrg) = Trim(bXNACustP.PrimaryCustId) Then
            MessBox("The child customer cannot be the same as the parent Customer.", vbOKOnly + vbExclamation, "Warning")
            RetVal = RETURN_CANCEL
        Else
            serr1 = VBTools.SqlFetch1(Globals_Renamed.CSR_Work, "Select * from XVNACustomers_ALL Where PrimaryCustId <> " & SParm(bXNACustP.PrimaryCustId) & " and SecondaryCustId Like " & SParm(ChkStrg), bXNAAcct)
            If serr1 = NOTFOUND Then
                serr1 = VBTools.PVChkFetch1(PNULL, Globals_Renamed.CSR_CUSTOMER, ChkStrg, bCustomer)
                Call VBTools.DispFields(Me, cName, cPhone)
            Else
                MessBox("This customer is already part of National Account : " & Trim(bXNAAcct.PrimaryCustId), vbOKOnly + vbExclamation, "Warning")
                RetVal = RETURN_CANCEL
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' The buffer levels 0 and 1 registered below are the levels UpdateEvent tests, and
        ' ScreenInit runs only after every buffer and cursor is registered.
        RegObj = New clsMelneNia()

        Call VBTools.ApplInit()

        Call VBTools.SetAddr(0, "bXNACustP", bXNACustP, nXNACustP)

        Call VBTools.SetAddr(1, "bXNACustS", bXNACustS, nXNACustS)

        Call VBTools.SetAddr(NOLEVEL, "bCustomer", bCustomer, nCustomer)

        Call VBTools.SqlCursorEx(CSR_XNACUSTP, 0, "CSR_XNACUSTP", "XNACustP", "XNACustP")

        Call VBTools.SqlCursorEx(CSR_XNACUSTS, 1, "CSR_XNACUSTS", "XNACUSTS", "XNACUSTS")

        Call VBTools.SqlCursorEx(CSR_CUSTOMER, 271, "CSR_CUSTOMER", "CUSTOMER", "CUSTOMER")

        Call VBTools.SqlCursorEx(CSR_CUSTOMERWORK, 271, "CSR_CUSTOMERWORK", "CUSTOMER", "CUSTOMER")

        Call VBTools.SqlCursorEx(CSR_Work, NOLEVEL, "CSR_WORK", "XNACustS", "XNACustS")

        Call VBTools.ScreenInit()
        bRegistered = RegObj.IsModuleRegistered(RegObj.GetNationalAcctName())
        If bRegistered = False Then
            RegObj.DisplayNagMsg("National Accounts")
        End If

        ' iMemOrdDet is the grid handle that UpdateEvent's MFirst, MNext and MUpdate calls walk;
        ' each row carries bXNACustS and bCustomer.
        iMemOrdDet = VBTools.DetailSetup(CSR_XNACUSTS, Spread1, PNULL, bXNACustS, bCustomer, PNULL, PNULL)

        ' Both levels start unchanged, so the empty form has nothing to save.
        SetLevelChg(0, NOTCHANGED)
        SetLevelChg(1, NOTCHANGED)

        ' The condition 1 = 2 never holds, so this fetch reads no row.
        serr1 = VBTools.SqlFetch1(CSR_XNACUSTP, "Select * from XNACustP where 1 = 2", bXNACustP)
    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call VBTools.ScreenExit("", "")

    End Sub

    Private Sub Spread1_LineGotFocus(ByRef MaintFlg As Short, ByRef RetVal As Short) Handles Spread1.LineGotFocusEvent
        'RetVal = 0 for both. 0 = Good.
        If MaintFlg = NEWROW Then
            bXNACustS.PrimaryCustId = bXNACustP.PrimaryCustId
        End If
    End Sub

    Private Sub Update1_UpdateEvent(ByVal Level As Short, ByVal InsertFlg As Short, _
    ByVal LevelsDone As Short, ByVal LevelsLeft As Short, ByRef RetVal As Short) Handles Update1.UpdateEvent

        Dim MLastRetVal As Short
        Dim MaintFlg As Short

        ' The parent's audit fields are stamped at level 0, before the child rows at level 1.
        If Level = 0 Then
            SetTDSFields(bXNACustP.CRTD_DateTime, bXNACustP.CRTD_Prog, bXNACustP.CRTD_User, bXNACustP.LUPD_DateTime, bXNACustP.LUPD_Prog, bXNACustP.LUPD_User)
        End If

        If Level = 1 Then
            ' The current row is saved so the cursor and display can be restored after the walk
            ' below.
            Dim iCurrRowNum As Short = MGetRowNum(iMemOrdDet)
            MLastRetVal = MFirst(iMemOrdDet, MaintFlg)
            If MLastRetVal <> NOTFOUND Then
                Do While MLastRetVal <> NOTFOUND
                    ' Only added or changed rows get new stamps, but every row gets PrimaryCustId
                    ' reset, so the parent ID reaches all children.
                    If MaintFlg <> NOTCHANGED Then
                        SetTDSFields(bXNACustS.CRTD_DateTime, bXNACustS.CRTD_Prog, bXNACustS.CRTD_User, bXNACustS.LUPD_DateTime, bXNACustS.LUPD_Prog, bXNACustS.LUPD_User)
                    End If
                    bXNACustS.PrimaryCustId = bXNACustP.PrimaryCustId
                    Call VBTools.MUpdate(iMemOrdDet)
                    MLastRetVal = MNext(iMemOrdDet, MaintFlg)
                Loop
            Else
                ' An empty grid cancels the save, so a parent never exists without a child.
                Call VBTools.MessBox("You must have a child Customer ID selected in order to Save!", vbOKOnly, "Relationship Error")
                RetVal = RETURN_CANCEL ' The parent is not saved without a child.
            End If
            Call VBTools.MSetRow(iMemOrdDet, iCurrRowNum)
            Call VBTools.MDisplay(iMemOrdDet)
        End If

        ' The stored procedure runs only when the charge differs from the baseline; resetting the
        ' baseline stops a second save from repeating it.
        If Level = 32000 And iSaveFinCharge <> bXNACustP.FinanceChrg Then
            Call VBTools.sql(CSR_CUSTOMER, "XNAUpdateFinChrg " & SParm(bXNACustP.PrimaryCustId) & IParm(bXNACustP.FinanceChrg))
            iSaveFinCharge = bXNACustP.FinanceChrg
        End If

        If Level = 32000 And bXNACustP.Statement = 1 Then
            Dim iCurrRec As Short, iNext As Short
            Dim bCont As Boolean = True

            ' The parent customer is read into bCustomerWork so the detail rows' bCustomer buffer
            ' is not overwritten. When no parent customer row is found (NOTFOUND), the cycle check is
            ' skipped.
            serr1 = VBTools.SqlFetch1(CSR_CUSTOMERWORK, "customer_all " & SParm(bXNACustP.PrimaryCustId), bCustomerWork)

            If serr1 <> NOTFOUND Then
                iCurrRec = VBTools.MGetRowNum(iMemOrdDet)

                iNext = MFirst(iMemOrdDet, MaintFlg)
                ' The loop stops at the first child whose statement cycle differs from the
                ' parent's. With a parent on cycle 01 and children on 01 and 02, it ends at the
                ' second child with bCont False.
                Do While iNext <> NOTFOUND And bCont = True
                    If Trim(bCustomer.StmtCycleId) = Trim(bCustomerWork.StmtCycleId) Then
                        'Same Statement.  Do Nothing.
                    Else
                        bCont = False
                    End If
                    iNext = MNext(iMemOrdDet, MaintFlg)
                Loop

                Call VBTools.MSetRow(iMemOrdDet, iCurrRec)
                Call VBTools.MDisplay(iMemOrdDet)

                If bCont = False Then
                    'Flag to stop consolidation since the statement is set up differently.
                    Call VBTools.MessBox("Statement cycles do not match the parent.  Please update the child customer records and re-set the check box.", vbOKOnly + vbExclamation, "Warning")

                    ' The statement flag is cleared in the table directly, then the parent check
                    ' reruns to reload the parent and grid with the cleared flag.
                    Call VBTools.sql(CSR_Work, "Update xnacustp set statement = 0 where primarycustid = " & SParm(bXNACustP.PrimaryCustId))

                    Call cPrimaryCustId_Chk(bXNACustP.PrimaryCustId, -2)
                End If
            End If
        End If

    End Sub

    Private Sub frmNAPrimary_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmNAPrimary.Enter

    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' The message is sent to this window only when IS_AppServer returns nonzero; the template
        ' dialog then gets Update1's levels and is localized.
        If (VBTools.IS_AppServer() <> 0) Then
            Call SendMessage_to_SWim(Handle, 37396, 0, 0)
        End If


        DynamicsSLTemplateDialog.Application_Levels = Update1.Levels
        DynamicsSLTemplateDialog.Localize()

    End Sub

    Public Event QuickPrint(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    ''' <summary>
    ''' The dialog is created together with the form, so Form1_Shown can always reach it.
    ''' </summary>
    Public DynamicsSLTemplateDialog As New My.DynamicsSLTemplateForm

End Class

Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The check number is validated only for an open batch of type NP, and only when the number
	''' differs from the header's current one. It is refused with message 3007 if the customer
	''' already has an AR document of type PA with that number. It is also refused if another
	''' XNAHeader row for the customer already uses it.
	''' </summary>
	Private Sub cNARefNbr_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cNARefNbr.ChkEvent
		If Trim(bXNAHeader.Status) = "O" Then
			If Trim(bXNAHeader.TranType) = "NP" Then
				If Trim(bXNAHeader.RefNbr) <> Trim(ChkStrg) Then
					serr1 = SqlFetch1(CSR_ARDOC, "ARDoc_CpnyID_Type_Ref2 '%'" & SParm(bXNAHeader.CustId) & "'PA'" & SParm(ChkStrg), bARDoc)
					If serr1 <> NOTFOUND Then
						Mess(3007)
						RetVal = RETURN_CANCEL
					Else
						' This second lookup runs only when the AR document lookup found nothing.
						serr1 = SqlFetch1(CSR_XNAHEADERWork, "XNAHeader_RefNbr '%'" & SParm(ChkStrg) & SParm(bXNAHeader.CustId), bXNAHeaderWork)
						If serr1 <> NOTFOUND Then
							Mess(3007)
							RetVal = RETURN_CANCEL
						End If
					End If
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' The checks run in a fixed order. A partially released batch blocks any change first. Then,
	''' on an unregistered module, any amount above 100 is refused with RetVal 32000. Only after
	''' both does the applied-total comparison run.
	''' </summary>
	Private Sub cOrigDocAmt_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cOrigDocAmt.ChkEvent
        If bXNAHeader.Status = "P" Then
            MessBox("Cannot modify application for a Partially Released batch.", MsgBoxStyle.Exclamation, "System Message")
            RetVal = RETURN_CANCEL
            Exit Sub
        End If
        If Not bRegistered Then
            If Val(ChkStrg) > 100 Then
                MsgBox("A maximum payment of $100 until module is registered." & vbCrLf & vbCrLf & "Please contact Northwind Business Solutions at 1 800 555 0100 for assistance.", MsgBoxStyle.Information, "Trial Version")
                RetVal = 32000
                Exit Sub
            End If
		End If
		
		' The text is compared numerically with the applied total. For example, "80" against an
		' applied total of 120 takes the prompt, while "150" goes straight to DoTotals.
		If ChkStrg < bXHeader.ApplyTotal Then
			MessBox("You are trying to change the amount of the check to less than the amount you have applied. If you continue all applications will be zeroed out. " & vbCrLf & vbCrLf & "Continue?", MB_YESNO, "System Message")
			If MessResponse() = IDYES Then
				' Answering Yes zeroes the applied amount on the grid rows, as the prompt warns.
				' It then resets and redisplays the total before DoTotals recomputes with the new
				' check amount.
				MSet(cCuryApplAmt, "0")
				bXHeader.ApplyTotal = 0
				DispField(CApplyTotal)
				DoTotals(Val(ChkStrg))
			Else
				RetVal = RETURN_CANCEL
			End If
		Else
            DoTotals(Val(ChkStrg))
        End If
	End Sub

    ''' <summary>
    ''' The grid is re-sorted only on a real change, and the trimmed value is stored before SortGrid
    ''' runs.
    ''' </summary>
    Private Sub cSortOrder_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cSortOrder.ChkEvent
        If Trim(ChkStrg) <> Trim(bXHeader.SortOrder) Then
            bXHeader.SortOrder = Trim(ChkStrg)
            SortGrid()
        End If
    End Sub

    ''' <summary>
    ''' A change of type clears the source document, both reference numbers, the check amount, all
    ''' three totals and every applied amount before the field states are set. NP enables check
    ''' entry with a required number, the import button and the cash fields. Any other type disables
    ''' those and enables the credit memo reference instead.
    ''' </summary>
    Private Sub cType_Renamed_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cType_Renamed.ChkEvent
        If Trim(bXNAHeader.TranType) <> Trim(ChkStrg) Then
            bSourceDoc.CopyClass(nSourceDoc)
            lFromCust.Text = ""
            bXNAHeader.RefNbr = ""
            bXNAHeader.RefNbrToApply = ""
            bXNAHeader.OrigDocAmt = 0
            bXHeader.ApplyTotal = 0
            bXHeader.UnAppliedAmt = 0
            bXHeader.DiscTotal = 0
            DispField(cNARefNbr)
            DispField(cCMRefNbr)
            DispField(cOrigDocAmt)
            DispField(cUnappliedAmt)
            DispField(CApplyTotal)
            MSet(cCuryApplAmt, "0")
            If Trim(ChkStrg) = "NP" Then
                cCMRefNbr.PV = ""
                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", True)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", True)
                SetProps(Me, cNARefNbr, cNARefNbr, "blankerr", True)
                SetProps(Me, cbImport, cbImport, "enabled", True)
                UseCashFields(True)
            Else
                ' The lookup list passes the header's customer ID in two slots and the trimmed new
                ' type in the third, so the list shifts with the chosen type.
                cCMRefNbr.PV = """XNAShowAllClosedDocsCustIDRef"", ""bXNAHeader.CustID""; 0; 0; 0; 0" & _
                               ",""bXNAHeader.CustID""; 0; 0; 0; 0, " & Trim(ChkStrg) & "; 0; 127; 0; 0,"
                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", False)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", True)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", False)
                SetProps(Me, cNARefNbr, cNARefNbr, "blankerr", False)
                SetProps(Me, cbImport, cbImport, "enabled", False)
                UseCashFields(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ImportForm is loaded before its spread2 is bound. All buffers are registered and cursors
    ''' opened before ScreenInit. Levels 0, 1 and 2 are the batch header, the detail grid and the
    ''' import lookup grid. Setup records are fetched only after ScreenInit, and the fields are
    ''' displayed last.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        RegObj = New clsMelneNia

        LoadForm(ImportForm)
        ApplInit()

        SetAddr(0, "bXNAHeader", bXNAHeader, nXNAHeader)
        SetAddr(1, "bXDetail", bXDetail, nXDetail)
        SetAddr(NOLEVEL, "bARSetup", bARSetup, nARSetup)
        SetAddr(NOLEVEL, "bXHeader", bXHeader, nXHeader)
        SetAddr(NOLEVEL, "bARDoc", bARDoc, nARDoc)
        SetAddr(NOLEVEL, "bPCSetup", bPCSetup, nPCSetup)
        SetAddr(NOLEVEL, "bPJContrl", bpjCONTRL, npjCONTRL)
        SetAddr(NOLEVEL, "bXUnbound", bxUnbound, nxUnbound)
        SetAddr(2, "bXImportLookup", bxImportLookup, nxImportLookup)

        SqlCursorEx(CSR_XNAHEADER, 0, "CSR_XNAHEADER", "XNAHeader", "XNAHeader")
        SqlCursorEx(CSR_XDETAIL, 1, "CSR_XDETAIL", "XDetail", "XDetail")
        SqlCursorEx(csr_XIMPORTLOOKUP, 2, "CSR_XIMPORTLOOKUP", "XImportLookup", "XImportLookup")
        SqlCursorEx(CSR_XNASETUP, NOLEVEL, "CSR_XNASETUP", "XNASETUP", "XNASETUP")
        SqlCursorEx(CSR_CUSTOMER, 271, "csr_customer", "customer", "customer")
        SqlCursorEx(CSR_ARDOC, NOLEVEL, "CSR_ARDOC", "ardoc", "ardoc")
        SqlCursorEx(CSR_XNADETAIL, NOLEVEL, "CSR_XNADETAIL", "XNADetail", "XNADetail")
        SqlCursorEx(CSR_XNADETAIL_L, 271, "CSR_XNADETAIL_L", "XNADetail", "XNADetail")
        SqlCursorEx(CSR_XNADETAIL_D, NOLEVEL, "CSR_XNADETAIL_D", "XNADetail", "XNADetail")
        SqlCursorEx(CSR_ARSETUP, 271, "CSR_ARSETUP", "ARSetup", "ARSetup")
        SqlCursorEx(CSR_WORK, NOLEVEL, "CSR_work", "ARTRAN", "ARTRAN")
        SqlCursorEx(CSR_ARDocWork, 271, "CSR_ARDocWork", "ARDoc", "ARDoc")
        SqlCursorEx(CSR_XNAHEADERWork, 271, "CSR_XNAHEADERWork", "XNAHeader", "XNAHeader")
        SqlCursorEx(CSR_GLSETUP, 271, "CSR_GLSETUP", "GLSetup", "GLSetup")
        SqlCursorEx(CSR_PCSetup, NOLEVEL, "CSR_PCSetup", "pcsetup", "pcsetup")
        SqlCursorEx(CSR_PJContrl, NOLEVEL, "CSR_PJContrl", "pjcontrl", "pjcontrl")
        SqlCursorEx(CSR_XNALOG, NOLEVEL, "CSR_XNALOG", "XNALOG", "XNALOG")
        SqlCursorEx(csr_acctsub, NOLEVEL, "CSR_ACCTSUB", "ACCTSUB", "ACCTSUB")
        SqlCursorEx(csr_XNAIMPORT2, NOLEVEL, "CSR_XNAIMPORT2", "XNAIMPORT", "XNAIMPORT")
        SqlCursorEx(csr_XNAIMPORTHDR, NOLEVEL, "CSR_XNAIMPORTHDR", "XNAIMPORTHDR", "XNAIMPORTHDR")

        ScreenInit()
        bRegistered = RegObj.IsModuleRegistered(RegObj.GetNationalAcctName)
        If Not bRegistered Then
            RegObj.DisplayNagMsg("National Accounts")
        End If
        serr1 = AutoNbrDefault(cNABatNbr, "XNAPaymentAutoNbr", cNABatNbrD, CNULL)
        serr1 = SqlFetch1(CSR_PCSetup, "PCSetup_All", bPCSetup)
        ' Each project control fetch that fails blanks its globals, so stale values never carry
        ' over. The task is the first 32 characters of CONTROL_DATA, and the flag is character 33.
        If serr1 = DBSUCCESS And bPCSetup.S4Future3 = "S" Then 'Project Controller is installed and set up
            bolPCInstalledAndSetup = True
            serr1 = SqlFetch1(CSR_PJContrl, "PJCONTRL_SPK0" & SParm("PA") & SParm("NO-POST-PROJECT"), bpjCONTRL)
            If serr1 = DBSUCCESS Then
                g_NoPostProj = Strings.Left(bpjCONTRL.CONTROL_DATA, 32)
            Else
                g_NoPostProj = ""
            End If
            serr1 = SqlFetch1(CSR_PJContrl, "PJCONTRL_SPK0" & SParm("PA") & SParm("DEFAULT-TASK"), bpjCONTRL)
            If serr1 = DBSUCCESS Then
                g_Default_Task = Strings.Left(bpjCONTRL.CONTROL_DATA, 32)
                g_Default_Flag = Mid(bpjCONTRL.CONTROL_DATA, 33, 1)
            Else
                g_Default_Task = ""
                g_Default_Flag = ""
            End If
        Else
            bolPCInstalledAndSetup = False
        End If
        ' iMemOrdDet is the main grid handle that ProcessCheck walks, and imemspread2 is the
        ' import lookup grid that ProcessCheck clears.
        iMemOrdDet = DetailSetup(CSR_XDETAIL, Spread1, PNULL, bXDetail, PNULL, PNULL, PNULL)
        imemspread2 = DetailSetup(csr_XIMPORTLOOKUP, ImportForm.spread2, PNULL, bxImportLookup, PNULL, PNULL, PNULL)
        Grid_Sortable(2, ImportForm.spread2)
        SetButton(5, 1, 0)

        ' The condition 1 = 2 matches no row, so the header and detail cursors start with no
        ' stored record fetched.
        serr2 = SqlFetch1(CSR_XNADETAIL, "select * from XNADetail where 1 = 2", bXNADetail)
        serr1 = SqlFetch1(CSR_XNAHEADER, "select * from xnaheader where 1 = 2", bXNAHeader)
        serr1 = SqlFetch1(CSR_ARSETUP, "arsetup_all", bARSetup)
        serr1 = SqlFetch1(CSR_GLSETUP, "glsetup_all", bGLSetup)
        serr1 = SqlFetch1(CSR_XNASETUP, "select * from xnasetup", bXNASetup)
        serr1 = SqlFetch1(CSR_XNALOG, "select * from XNALOG", bXNALog)
        ' The posting period defaults to AR setup's current period, and the sort order defaults to
        ' AR setup's default.
        bXNAHeader.PerPost = bARSetup.CurrPerNbr
        bXHeader.SortOrder = bARSetup.PASortDflt
        If Trim(bXNAHeader.TranType) = "NP" Then
            UseCashFields(True)
        Else
            UseCashFields(False)
        End If
        DispFields(Me, PNULL, PNULL)
        ' The credit memo reference starts disabled, and cType_Renamed_Chk enables it for every
        ' type other than NP.
        SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ScreenExit("", "")
    End Sub

    Private Sub Spread1_LineGotFocus(ByRef MaintFlg As Short, ByRef RetVal As Short) Handles Spread1.LineGotFocusEvent
        ' A new grid row copies the header's batch number and the session's company ID into
        ' bXNADetail.
        If MaintFlg = NEWROW Then
            bXNADetail.NABatNbr = bXNAHeader.NABatNbr
            bXNADetail.CpnyId = bpes.CpnyID
        End If
    End Sub

    ''' <summary>
    ''' Deleting the header of a batch whose status is "O" also deletes its XNADetail rows by batch
    ''' number. Other statuses, and deletes at level 1, run no extra SQL.
    ''' </summary>
    Private Sub Update1_Delete(ByVal Level As Short, ByVal LevelsDone As Short, ByRef RetVal As Short) Handles Update1.DeleteEvent
        If Level = 0 Then
            If bXNAHeader.Status = "O" Then
                sql(CSR_XNADETAIL, "delete from xnadetail where nabatnbr = " & SParm(bXNAHeader.NABatNbr))
            End If
        End If

    End Sub

End Class

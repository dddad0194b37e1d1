Imports Solomon.Kernel
Imports Microsoft.Dynamics.SL.Controls
Imports Microsoft.Dynamics.SL.ObjectModel

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code that is not attached to a PowerTalk object"
    Private Sub Update1_UpdateEvent(ByVal Level As Short, ByVal InsertFlg As Short, ByVal LevelsDone As Short, ByVal LevelsLeft As Short, ByRef RetVal As Short) Handles Update1.UpdateEvent
        On Error GoTo ErrTrap
        Dim iorigrow As Short
        'UpdateEvent Code is executed during database update; anything written
        'to the database here can be rolled back with a call to TranAbort or
        'TranAbort(cErrMsg), where cErrMsg is an error message to be displayed after
        'the rollback has occurred.

        If Level = 0 Then
            SetTDSFields(bXNAHeader.CRTD_DateTime, bXNAHeader.CRTD_Prog, bXNAHeader.CRTD_User, bXNAHeader.LUPD_DateTime, bXNAHeader.LUPD_Prog, bXNAHeader.LUPD_User)
        End If

        If Level = 1 Then

            TranBeg(True)

            ' Delete prior detail data
            If Trim(bXNAHeader.NABatNbr) <> "" Then
                ' All stored detail for the batch is removed first and then rewritten from the
                ' grid. Grid lines with a zero applied amount are therefore dropped from the
                ' database. When the batch number is blank, nothing is deleted.
                sql(CSR_XNADETAIL_D, "XNADetail_DeleteBatch " & sparm(bXNAHeader.NABatNbr))
            End If

            iorigrow = MGetRowNum(iMemOrdDet)

            'Iterate through all detail lines to write those that were not deleted
            ' but first update XADetail database timestamps (tdsLn4 is a temporary detail record that
            'has all of the fields in bXADetail with the addition of a RecNum).  
            'Note:  We should resave all records in vah_D and vah_D here because 
            '       it is possible that records are weren't entry fields (and will not be timestamped)
            '       could have been updated during the posting process (crossrate could be selected from multiple currencies).
            Dim MaintFlg As Short
            Dim i As Short
            i = MFirst(iMemOrdDet, MaintFlg)
            ' MFirst and MNext return NOTFOUND past the last grid row. Every row is visited, and the
            ' current row is restored afterwards.
            Do While i <> NOTFOUND
                ' Unchanged rows keep their existing timestamps, and every other row is
                ' restamped before it is stored.
                If Not MaintFlg = NOTCHANGED Then SetTDSFields(bXDetail.Crtd_DateTime, bXDetail.Crtd_Prog, bXDetail.Crtd_User, bXDetail.LUpd_DateTime, bXDetail.LUpd_Prog, bXDetail.LUpd_User)

                MUpdate(iMemOrdDet)

                ' use InsertDetail if bXDetail.CuryApplAmt is nonzero;
                ' if it is zero, then don't do anything
                If bXDetail.CuryApplAmt <> 0 Then
                    InsertDetail()
                End If

                i = MNext(iMemOrdDet, MaintFlg)
            Loop

            'now reset current row to the orig row number

            MSetRow(iMemOrdDet, iorigrow)
            MDisplay(iMemOrdDet)

            RetVal = 0
            TranEnd()
        End If
        Exit Sub

' Every error raised in this update, whatever its cause, shows this same setup message and
' cancels the update, so what it wrote is rolled back.
ErrTrap:
        MessBox("Please setup first Batch and Reference numbers in the Setup module.", MsgBoxStyle.OkOnly, "Error")
        RetVal = RETURN_CANCEL



    End Sub

#End Region

#Region " Code that was attached to a PowerTalk object"
    Private Sub InsertMemoDoc()
        On Error GoTo InsertMemoErr
        InsertXNALog("Begin creating Debit Memo", bSourceDoc.CustId, "", "", "0801000")

        Dim Ctl As SIVControl
        Dim lErrorNumber As Integer
        ' Ctl_Last and Val_Last hold the field being set, so the error handler can log which field
        ' failed.
        g_Error.Ctl_Last = "Set Lvl in InsertMemo"
        g_Error.Val_Last = "."

        ' Next three lines are for the Memo Invoice process
        ' First, enter the header

        Ctl = ARMemo.Controls("crefnbr")
        ' A New at the level of the reference number control starts the memo header. All header
        ' fields must be set before the detail level is started below.
        ARMemo.[New](Ctl.Properties("Level").Value)


        g_Error.Ctl_Last = "cDocType"
        g_Error.Val_Last = "Debit Memo"
        ARMemo.Controls("cDocType").Value = "Debit Memo"

        '    If auto-ref field is turned on in the AR setup file, then get next avail ref nbr
        If bARSetup.AutoRef = 0 Then
            g_Error.Ctl_Last = "cRefNbr"
            g_Error.Val_Last = GetNextRefNbr()
            ARMemo.Controls("cRefNbr").Value = g_Error.Val_Last
        End If

        g_Error.Ctl_Last = "ccustid"
        g_Error.Val_Last = Trim(bSourceDoc.CustId)
        ARMemo.Controls("ccustid").Value = Trim(bSourceDoc.CustId)

        g_Error.Ctl_Last = "corigdocamt"
        g_Error.Val_Last = bXHeader.ApplyTotal
        ARMemo.Controls("corigdocamt").Value = bXHeader.ApplyTotal


        g_Error.Ctl_Last = ".Sec II"
        g_Error.Val_Last = "."

        ' Stamp description NA batch nbr - trantype - refnbrapply.
        ' If this description is longer than 30 chars, it is truncated.  The full description will
        ' have to reconstructed from variables.

        Dim sDesc As String
        ' Example: batch 000123, type NP, reference INV45 gives "NA000123-NPINV45". Anything past
        ' 30 characters is cut off.
        sDesc = Strings.Left("NA" _
                      & Trim(bXNAHeader.NABatNbr) & "-" _
                      & Trim(bXNAHeader.TranType) _
                      & Trim(bXNAHeader.RefNbrToApply), 30)
        ARMemo.Controls("cdocdesc").Value = sDesc

        ' The project is filled with g_NoPostProj only when the memo screen reports a blank
        ' project as an error. BlankErr is compared as the string "True".
        If Trim(ARMemo.Controls("cProjectID_Hdr").Properties("BlankErr").Value()) = "True" Then
            ARMemo.Controls("cProjectID_Hdr").Value = g_NoPostProj
        End If

        ' cause Explorer to move to next line.
        Ctl = ARMemo.Controls("cunitprice")
        ' A New at the unit price control's level starts the single detail line that carries the
        ' whole applied total.
        ARMemo.[New](Ctl.Properties("Level").Value)

        ARMemo.Controls("cARAcct").Value = Trim(bXNASetup.SSYH1)
        ARMemo.Controls("cARSub").Value = Trim(bXNASetup.SSYH2)

        ARMemo.Controls("cAcct").Value = Trim(bXNASetup.SSYH1)
        ARMemo.Controls("cqty").Value = 1
        ARMemo.Controls("cUnitPrice").Value = bXHeader.ApplyTotal
        ARMemo.Controls("ctrandesc").Value = sDesc
        ARMemo.Controls("cSub").Value = Trim(bXNASetup.SSYH2)

        ' Tax fields are cleared only when the memo screen has them enabled.
        If ARMemo.Controls("ctaxcat").Properties("Enabled").Value = True Then
            ARMemo.Controls("ctaxcat").Value = ""
        End If

        If ARMemo.Controls("ctaxiddflt").Properties("Enabled").Value = True Then
            ARMemo.Controls("ctaxiddflt").Value = ""
        End If

        g_Error.Ctl_Last = "cPerPost L"
        g_Error.Val_Last = bXNAHeader.PerPost
        ARMemo.Controls("cPerPost").Value = g_Error.Val_Last

        g_Error.Ctl_Last = "."
        g_Error.Val_Last = "."
        Exit Sub

        ' Code to display detailed error if Solomon error occurs
InsertMemoErr:
        ' Object errors are brought back to their base number by removing vbObjectError. Other
        ' errors keep their own number.
        If InStr(Err.Description, "Solomon", 0) Then
            lErrorNumber = Err.Number - vbObjectError
        ElseIf Err.Number < 0 And Err.Number - vbObjectError > 0 Then
            lErrorNumber = Err.Number - vbObjectError
        Else
            lErrorNumber = Err.Number
        End If
        InsertXNALog_Quick(g_Error.Ctl_Last & "[" & g_Error.Val_Last & "]")
        InsertXNALog_Quick("Err:" & lErrorNumber)
        Select Case lErrorNumber
            Case 2048
                Dim lSolomonError As Integer
                ' For kernel error 2048, the underlying code is the number at the start of
                ' Err.Description.
                lSolomonError = Val(Err.Description)
                Select Case lSolomonError
                    Case 126   'WrongCompany        The record was not created for this company; can't update it.  RedisplayYesNoCancel
                        ' These codes are tolerated. Resume Next continues with the statement
                        ' after the one that failed, so the memo keeps being built.
                        Resume Next
                    Case 6214   'InvalidNoteID        Note ID must be in the range of 100000-199999 and not 150000  RedisplayYesNoCancel
                        Resume Next
                    Case 2105   'ContextFieldNotFound         The context field # 8 was not found in table 1  RedisplayYesNoCancel
                        Resume Next
                    Case 2104   'LoadWhereFieldNotFound       The where field # 8 was not found when reading table 1  RedisplayYesNoCancel
                        Resume Next
                    Case 23     'InitialContextNotFound       The initial context required to read table 1 was not set  RedisplayYesNoCancel
                        Resume Next
                    Case 272    'Invalid Account              The Account must be entered. RedisplayYesNoCancel 
                        Resume Next
                    Case Else
                        Status(-4, 0, "Insert Memo Doc - Unexpected error #" & lErrorNumber & "-" & lSolomonError & ": " & Err.Description & ". ", 3)
                        CleanUp("NOTFATAL")
                End Select
            Case 2049
                ' InvalidSoloKeyValue error, probably from ValidateCompany method
                Dim lPrevError As Integer

                lPrevError = Val(Err.Description)
                Status(-4, 0, "Fatal Solomon Error: " & lPrevError & ":" & Err.Description, 3)
                CleanUp("FATAL")
            Case 2050
                Dim lIOE As Integer

                lIOE = Val(Err.Description)
                Status(-4, 0, "Fatal Internal Object Model Error: " & lIOE & ":" & Err.Description, 3)
                CleanUp("FATAL")
            Case 7506  'iErrNotLoggedOn
                Status(-4, 0, "Not Logged in: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7516   'iErrNoRights
                Status(-4, 0, "User has insufficient rights: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7517  '  iErrLimitedAccess
                Status(-4, 0, "User has limited access: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7519   'iErrOSError
                Dim lOSError As Integer
                lOSError = Val(Err.Description)
                Status(-4, 0, "Operating System Error: " & lOSError & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7520   'iErrLoad
                Status(-4, 0, "Error during load: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7521   'iErrInitMode
                Status(-4, 0, "User does not have rights for initialize mode: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7555   'iErrNoObjHandle
                Status(-4, 0, "No object handle: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case Else   'Kernel is saying oops here
                Status(-4, 0, "Insert Memo2 Unexpected error  #" & lErrorNumber & ": " & Err.Description & ". ", 3)
                CleanUp("STARTUP")
        End Select



    End Sub





    Private Sub cCashAcct_ChkEvent(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCashAcct.ChkEvent

        ' A new cash account makes the old subaccount meaningless, so it is cleared. ChkStrg holds
        ' the value being entered, not yet stored.
        If ChkStrg <> bXNAHeader.CashAcct Then bXNAHeader.CashSub = ""
        DispField(cCashSub)
    End Sub

    ''' <summary>
    ''' Returns True when either value is blank. The acct/sub table is checked only when GL
    ''' validation is -1, and the cash account table only when a CASetup row exists. SqlFetch1
    ''' returns NOTFOUND when no row is found.
    ''' </summary>
    Private Function ValidateAcctSub(ByVal sacct As String, ByVal ssub As String) As Boolean
        Dim OK As Boolean
        Dim ret As Short
        Dim s As String

        OK = True
        If Trim(sacct) <> "" And Trim(ssub) <> "" Then
            OK = False
            If bGLSetup.ValidateAcctSub = -1 Then
                s = "select * from acctsub where cpnyid = " & sparm(bpes.CpnyID) & " and account = " & sparm(sacct) & " and subaccount = " & sparm(ssub)
                ret = SqlFetch1(CSR_acctsub, s, bAcctSub)
                If ret <> NOTFOUND Then
                    OK = True
                Else
                    MessBox("Account/Sub validation is enabled and this Account/Sub combination is not defined.", MsgBoxStyle.Exclamation, "Validation Error")
                    OK = False
                    ValidateAcctSub = OK
                    Exit Function
                End If
            End If
            s = "select * from casetup"
            ret = SqlFetch1(CSR_CASETUP, s, bCASetup)
            If ret <> NOTFOUND Then
                s = "select * from cashacct where bankacct = " & sparm(sacct) & " and banksub = " & sparm(ssub) & " and cpnyid = " & sparm(bpes.CpnyID)
                ret = SqlFetch1(CSR_cashacct, s, bCashAcct)
                If ret = NOTFOUND Then
                    MessBox("Cash Manager is active and the Account/Sub is not defined for this company.", MsgBoxStyle.Exclamation, "Validation Error")
                    OK = False
                Else
                    OK = True
                End If
            Else
                OK = True
            End If
        End If

        ValidateAcctSub = OK
    End Function

    Private Sub cCashSub_ChkEvent(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCashSub.ChkEvent
        ' RETURN_CANCEL rejects the entry without a second message, because ValidateAcctSub has already
        ' shown one.
        If Not ValidateAcctSub(bXNAHeader.CashAcct, ChkStrg) Then RetVal = RETURN_CANCEL
    End Sub

    Private Sub UseCashFields(ByVal UseThem As Boolean)
        If UseThem Then
            SetProps(Me, cCashSub, cCashSub, "enabled", True)
            SetProps(Me, cCashAcct, cCashAcct, "enabled", True)

            SetProps(Me, cCashSub, cCashSub, "visible", True)
            SetProps(Me, cCashAcct, cCashAcct, "visible", True)
            SetProps(Me, lCashFields, lCashFields, "visible", True)

            ' Showing the cash fields always resets them to the AR setup checking account and
            ' subaccount.
            If bXNAHeader.CashAcct <> bARSetup.ChkAcct Then bXNAHeader.CashAcct = bARSetup.ChkAcct
            If bXNAHeader.CashSub <> bARSetup.ChkSub Then bXNAHeader.CashSub = bARSetup.ChkSub
        Else
            SetProps(Me, cCashSub, cCashSub, "enabled", False)
            SetProps(Me, cCashAcct, cCashAcct, "enabled", False)

            SetProps(Me, cCashSub, cCashSub, "visible", False)
            SetProps(Me, cCashAcct, cCashAcct, "visible", False)
            SetProps(Me, lCashFields, lCashFields, "visible", False)

            ' Hidden cash fields are emptied, so only NP batches store a cash account.
            bXNAHeader.CashAcct = ""
            bXNAHeader.CashSub = ""
        End If
        DispField(cCashAcct)
        DispField(cCashSub)

    End Sub
#End Region


    Private Sub cType_Renamed_DefaultEvent(ByVal OldValue As String, ByRef RetVal As Short) Handles cType_Renamed.DefaultEvent
        If bXNAHeader.TranType = "NP" Then
            UseCashFields(True)
        Else
            UseCashFields(False)
        End If

    End Sub

    Private Sub cbImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbImport.Click

        DispForm(My.Forms.ImportForm, True)

    End Sub

#Region " Auto Apply"
    Private Sub DoTotals(ByRef OrigDocAmt As Double)
        ' Example: original 1000 and applied 750 give 250 unapplied. Applying more than the
        ' original gives a negative value.
        bXHeader.UnAppliedAmt = FPSub(OrigDocAmt, bXHeader.ApplyTotal, -32768)
        DispField(cUnappliedAmt)
    End Sub

    Private Sub AutoApplyLine()

        Dim UnapplyAmt As Double
        If bXNAHeader.Status = "P" Then
            MessBox("Cannot modify application for a Partially Released batch.", MsgBoxStyle.Exclamation, "System Message")
            Exit Sub
        End If
        ' originally allotted amt to a detail line
        UnapplyAmt = FPSub(bXNAHeader.OrigDocAmt, bXHeader.ApplyTotal, -32768)


        'check if bxunbound.applyamt specifis a re-apply amount

        If FPSub(UnapplyAmt, bxUnbound.ApplyAmt, -32768) > 0 And bxUnbound.ApplyAmt > 0 Then
            UnapplyAmt = bxUnbound.ApplyAmt
        End If

        ' in case of re-apply, the difference between orig. detail amt and (new) UnAppliedAmt
        ' is allotted to the current detail line

        ' BUT, be sure NOT to consider detail lines that are credit amounts.
        If UnapplyAmt > 0 And bXDetail.CuryDocBal > 0 Then

            ' cancel orig. detail line application amounts from aggregate
            bXHeader.ApplyTotal = FPSub(bXHeader.ApplyTotal, bXDetail.CuryApplAmt, -32768)
            ' This line's current application is added back so the line is recomputed from
            ' scratch. Example: orig 1000, total 600 with 200 on this line, doc balance 500,
            ' discount 20: 400 + 200 = 600, capped to 480, and the new total is 880.
            UnapplyAmt = FPAdd(UnapplyAmt, bXDetail.CuryApplAmt, -32768)
            If UnapplyAmt >= FPSub(bXDetail.CuryDocBal, bXDetail.DiscAmt, -32768) Then
                bXDetail.CuryApplAmt = FPSub(bXDetail.CuryDocBal, bXDetail.DiscAmt, -32768)
            Else
                bXDetail.CuryApplAmt = UnapplyAmt
            End If
            bXHeader.ApplyTotal = bXHeader.ApplyTotal + bXDetail.CuryApplAmt
            bXDetail.TotApply = FPAdd(bXDetail.CuryApplAmt, bXDetail.DiscAmt, -32768)
            bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)
            ' The filter amount is used up line by line, so the next lines in the same master
            ' apply share what is left of it.
            If bxUnbound.ApplyAmt > 0 Then bxUnbound.ApplyAmt = FPSub(bxUnbound.ApplyAmt, bXDetail.CuryApplAmt, -32768)
            MUpdate(iMemOrdDet)
            DispField(cCuryApplAmt)
            DispField(CApplyTotal)
            DispField(cTotApply)
            DispField(cNewDocBal)
            DispField(cApplyAmtFilter)


            DoTotals(bXNAHeader.OrigDocAmt)
            ' Flags level 1 as changed when it is NOTCHANGED, so the edited application is picked up
            ' by the next save.
            If TestLevelChg(1) = NOTCHANGED Then SetLevelChg(1, UPDATED)
        End If
    End Sub


Private Sub ZeroOutApplyLine()

    If bXNAHeader.Status = "P" Then
        MessBox("Cannot modify application for a Partially Released batch.", MsgBoxStyle.Exclamation, "System Message")
        Exit Sub
    End If

    ' The header total is set to zero rather than reduced by this line.
    bXHeader.ApplyTotal = 0
    bXDetail.CuryApplAmt = 0
    ' The discount stays counted in TotApply, so the new balance is the document balance less the
    ' discount. Example: 500 - 20 = 480.
    bXDetail.TotApply = bXDetail.DiscAmt
    bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)

    MUpdate(iMemOrdDet)
    DispField(cCuryApplAmt)
    DispField(CApplyTotal)
    DispField(cTotApply)
    DispField(cNewDocBal)
    DoTotals(bXNAHeader.OrigDocAmt)
    If TestLevelChg(1) = NOTCHANGED Then SetLevelChg(1, UPDATED)


End Sub


Private Sub cbMstrApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbMstrApply.Click
    Dim iorigrow As Integer
    ' apply to a logical group of detail lines
    Dim MaintFlg As Integer
    Dim i As Short
    Dim bSkipLine As Boolean

    ' A filter amount, once used up, ends the apply: at 0 it would read as no filter.
    Dim bFilter As Boolean = bxUnbound.ApplyAmt > 0
    iorigrow = MGetRowNum(iMemOrdDet)
    i = MFirst(iMemOrdDet, MaintFlg)
    ' With no grid rows there is nothing to apply.
    If i = NOTFOUND Then Exit Sub

    Do
        ' default to automatically include detail line under auto applications
        bSkipLine = False

        'only modify amount for detail invoice lines which have the same dates
        If bxUnbound.DueDate <> nxUnbound.DueDate Then
            ' The date filter is in effect only when bxUnbound.DueDate differs from
            ' nxUnbound.DueDate. Lines due after the filter date are skipped.
            If bXDetail.DueDate > bxUnbound.DueDate Then bSkipLine = True
        End If

        ' only modify amount for detail invoice lines which have the same description
        ' note that a description is not required in which case both the selection filter
        ' and description in bXDetail are blank - all lines are considered the same.
        If bxUnbound.DocDesc <> nxUnbound.DocDesc Then
            ' The description filter requires an exact match, including spacing.
            If bXDetail.DocDesc <> bxUnbound.DocDesc Then bSkipLine = True
        End If

        ' stop when complete; otherwise reset applications under the conditions for exit above
        If bXHeader.UnAppliedAmt <= 0 Then Exit Do
        If bFilter And bxUnbound.ApplyAmt <= 0 Then Exit Do
        If Not bSkipLine Then AutoApplyLine()
    Loop While MNext(iMemOrdDet, MaintFlg) <> NOTFOUND

    MSetRow(iMemOrdDet, iorigrow)
    MDisplay(iMemOrdDet)
End Sub

Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click

    Dim iorigrow As Integer
    Dim MaintFlg As Integer
    Dim j As Short

    ' zero the amount in a group of documents
    iorigrow = MGetRowNum(iMemOrdDet)
    j = MFirst(iMemOrdDet, MaintFlg)
    If j = NOTFOUND Then Exit Sub

    Do
        ' Only lines with a positive application are zeroed. Lines with zero or negative amounts
        ' keep their values.
        If bXDetail.CuryApplAmt > 0 Then ZeroOutApplyLine()
    Loop While MNext(iMemOrdDet, MaintFlg) <> NOTFOUND

    MSetRow(iMemOrdDet, iorigrow)
    MDisplay(iMemOrdDet)
End Sub

#End Region

End Class

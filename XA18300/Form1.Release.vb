' Releases a national-account batch by driving two external accounting screens through automation,
' then writes the results back to XNAHeader and the detail grid. Unless the header already has
' status P or the type is NP, a memo batch is first built and released through ARMemo, and the
' header is set to P. The payment stage then walks the detail grid in R order, paying each row
' into ARPayment through SearchGrid and closing it. Errors raised while ARMemo is open go to the
' third handler and CleanUpMemo; errors after that go to the general handler and CleanUp.
' Update1_NewLevel turns buttons and cash fields back on for a new level-0 record.
Imports Solomon.Kernel

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only Level 0 with BatchHandling R does any work; every other case reaches the Exit Sub
    ''' placed before the handlers. The whole release runs inside this event, so each failure path
    ''' reports through Status and leaves the sub.
    ''' </summary>
    Private Sub Update1_Finish(ByVal Level As Short, ByVal Updated As Short, ByRef RetVal As Short) Handles Update1.FinishEvent
        On Error GoTo Update1_Finish_Err
        Dim iRet As Short
        Dim MaintFlg As Short
        Dim hScreenID As Short
        Dim hScreenHandle As Integer
        Dim bNewCust As Boolean
        Dim iFirstRowNum As Short
        Dim bError As Boolean
        Dim iCount As Integer = 0
        Dim sSort As String


        If Level = 0 Then
            Select Case Trim(bXHeader.BatchHandling)
                Case "R"
                    ' Only open (O) or partly processed (P) headers may be released; any other
                    ' status gets the closed-batch message.
                    If (bXNAHeader.Status = "O" Or bXNAHeader.Status = "P") Then
                        Status(-3, 0, "", 0)
                        ' Credit memo and prepayment types need a nonzero ApplyTotal. The check
                        ' runs before any screen is started, so nothing has to be cleaned up on
                        ' this exit.
                        If (Trim(bXNAHeader.TranType) = "CM" Or Trim(bXNAHeader.TranType) = "PP") And bXHeader.ApplyTotal = 0 Then
                            MessBox("Amount applied cannot be zero.  Process terminated.", MsgBoxStyle.Exclamation, "Warning")
                            Status(-2, 0, "", 0)
                            Exit Sub
                        End If
                        ' The memo stage runs at most once per batch because it ends by setting
                        ' the header to P. For example, a CM header at O runs both stages, while
                        ' the same header at P, or any NP header, goes straight to the payment
                        ' stage.
                        If (Trim(bXNAHeader.TranType) <> "NP" And Trim(bXNAHeader.Status) <> "P") Then
                            Status(-4, 0, "Creating Debit Memo...", 2)
                            ARMemo = StartAppAndAutomate("0801000.exe", hScreenID, hScreenHandle)
                            ' A nonzero hScreenID from StartAppAndAutomate means the screen did
                            ' not start. The jump goes to the general handler because the memo
                            ' handler is not yet in effect.
                            If hScreenID <> 0 Then
                                MsgBox("Business Object Automation Error: " & hScreenID & " - " & hScreenHandle, MsgBoxStyle.Exclamation, "Automation Error")
                                If ARMemo Is Nothing Then
                                    MsgBox("Business Object not initialized")
                                End If
                                GoTo Update1_Finish_Err
                            End If
                            ' From here until the memo screen is closed, errors go to the third
                            ' handler, which deletes the memo batch on non-fatal errors instead of
                            ' running the payment cleanup.
                            On Error GoTo Update1_Finish_Err3
                            ARMemo.Visible = False
                            InsertMemoDoc()
                            ' The original document amount is copied from the balance that
                            ' InsertMemoDoc left on the screen, so the memo is saved at that
                            ' amount.
                            ARMemo.Controls.Item("corigdocamt").Value = ARMemo.Controls.Item("cdocbal").Value

                            ARMemo.Save()
                            InsertXNALog("End creating Debit Memo", ARMemo.Controls.Item("cCustId").Value, ARMemo.Controls.Item("cBatNbr").Value, ARMemo.Controls.Item("cRefNbr").Value, "0801000")
                            ' The control total is matched to the credit total and batch handling
                            ' is set to Release Now, so the second Save is made with the batch
                            ' marked for release.
                            ARMemo.Controls.Item("cctrltot").Value = ARMemo.Controls.Item("ccrtot").Value
                            ARMemo.Controls.Item("cbathandling").Value = "Release Now"
                            ARMemo.Save()
                            ARMemo.[New]("Batch")
                            ' After the screen moves to a new batch, any text in EventLog is
                            ' treated as a failed release. The message is shown, but the process
                            ' still goes on to the payment stage.
                            If Trim(ARMemo.EventLog) <> "" Then
                                MessBox("The Solomon Credit Memo Transfer Batch was not released.", MsgBoxStyle.Exclamation, "Error")
                            End If
                            ARMemo.Quit()
                            ARMemo.Dispose()
                            ' The memo is gone: later errors are the payment stage's.
                            On Error GoTo Update1_Finish_Err

                            'Part 2 - Create Payment Application
                            sql(c1, "UPDATE XNAHeader SET Status = 'P' WHERE NABatNbr = " & SParm(bXNAHeader.NABatNbr))
                        End If

                        ' Per-run state is reset here. ProcessingBatNbr is later filled from the
                        ' first saved payment batch, and bCalcUnappliedAmt is read after the loop.
                        Status(-4, 0, "Creating Payment Application...", 2)
                        ProcessingBatNbr = ""
                        bCalcUnappliedAmt = 0
                        bError = False

                        ARPayment = StartAppAndAutomate("0803000.exe", hScreenID, hScreenHandle)
                        InsertXNALog("Start creating Payment Application", "", "", "", "0803000")

                        If hScreenID <> 0 Then
                            MsgBox("Business Object Automation Error: " & hScreenID & " - " & hScreenHandle, MsgBoxStyle.Exclamation, "Automation Error")
                            If ARPayment Is Nothing Then
                                MsgBox("Business Object not initialized")
                            End If
                            GoTo Update1_Finish_Err
                        End If
                        ' Errors from here on go to the general handler, whose cleanup is CleanUp
                        ' rather than CleanUpMemo.
                        On Error GoTo Update1_Finish_Err
                        ARPayment.Visible = False
                        ARPayment.Controls.Item("lxNAFlag").Properties.Item("caption").Value = "Processing National Account"

                        ' The current row and sort order are saved so the grid can be put back
                        ' once the loop, which walks it in R order, has finished.
                        iFirstRowNum = MGetRowNum(iMemOrdDet)
                        sSort = bXHeader.SortOrder
                        bXHeader.SortOrder = "R"
                        SortGrid()
                        iRet = MFirst(iMemOrdDet, MaintFlg)
                        ' bNewCust starts True so the first paid row is searched as the start of a
                        ' document.
                        bNewCust = True

                        ' The loop stops when MFirst/MNext return NOTFOUND, or at the first invoice that
                        ' cannot be paid.
                        Do Until iRet = NOTFOUND Or bError
                            iCount = iCount + 1
                            ' Rows with a zero applied amount are stepped over without being
                            ' changed or closed.
                            If bXDetail.CuryApplAmt <> 0 Then
                                ' For rows sorted A, A, B, the second A row matches the customer
                                ' on the screen and passes bNewCust as False. The B row calls
                                ' InsertDoc and passes True.
                                If Trim(ARPayment.Controls.Item("cCustID").Value) <> Trim(bXDetail.CustId) Then
                                    ' changed cust, need memos needs new batch
                                    If Not InsertDoc() Then Exit Sub
                                    bNewCust = True
                                End If

                                ' bNewCust is wrapped in parentheses, so SearchGrid gets a copy of
                                ' the value and cannot change the local flag.
                                If Not SearchGrid(bXDetail.RefNbr, bXDetail.CuryApplAmt, bXDetail.DiscAmt, (bNewCust)) Then
                                    Status(-4, 0, "Invoice could not be paid: " & Trim(bXDetail.RefNbr), 3)
                                    InsertXNALog("Invoice could not be paid: " & Trim(bXDetail.RefNbr), ARPayment.Controls.Item("cCustID").Value, ARPayment.Controls.Item("cBatNbr").Value, ARPayment.Controls.Item("cRefNbr").Value, "0803000")

                                    bError = True
                                    ' The unpaid row is left as it was, not marked closed.
                                    Exit Do
                                End If
                                bNewCust = False

                                ' A paid row takes the payment reference number from the screen,
                                ' gets status C and is written back through MUpdate. Level 1 is
                                ' marked changed only if it was unchanged.
                                bXDetail.ARRefNbr = ARPayment.Controls.Item("cRefNbr").Value
                                bXDetail.Status = "C"
                                If TestLevelChg(1) = NOTCHANGED Then
                                    Call SetLevelChg(1, Updated)
                                End If
                                MUpdate(iMemOrdDet)
                            End If

                            iRet = MNext(iMemOrdDet, MaintFlg)
                        Loop

                        ' The saved sort order and row position are put back, and level 1 is
                        ' marked changed even when no row was paid.
                        bXHeader.SortOrder = sSort
                        SortGrid()
                        If TestLevelChg(1) = NOTCHANGED Then
                            Call SetLevelChg(1, Updated)
                        End If
                        MSetRow(iMemOrdDet, iFirstRowNum)
                        MDisplay(iMemOrdDet)

                        ' The unapplied remainder is inserted only for NP types, only while
                        ' bCalcUnappliedAmt is still 0, and only when ApplyTotal is below the
                        ' header's original amount.
                        If Not bCalcUnappliedAmt And (bXHeader.ApplyTotal < bXNAHeader.OrigDocAmt) Then
                            If Trim(bXNAHeader.TranType) = "NP" Then
                                InsertUnappliedAmt()
                            End If
                        End If

                        ' For other types, the memo from the first stage is found by a DocDesc
                        ' that starts with NA plus the batch number, with quotes doubled inside
                        ' the LIKE literal. It is then applied for the full ApplyTotal. If no memo
                        ' is found, only a status is shown; bError stays False and the release
                        ' goes on.
                        If Trim(bXNAHeader.TranType) <> "NP" Then
                            serr1 = SqlFetch1(CSR_ARDOC, "SELECT * FROM ARDoc WHERE DocDesc LIKE 'NA" & Replace(Trim(bXNAHeader.NABatNbr), "'", "''") & "%'", bARDoc)
                            If serr1 <> NOTFOUND Then
                                InsertDMApplyDoc()
                                If Not SearchGrid(bARDoc.RefNbr, bXHeader.ApplyTotal, 0, True) Then
                                    Status(-4, 0, "Debit memo could not be applied: " & Trim(bARDoc.RefNbr), 3)
                                    bError = True
                                End If
                            Else
                                Status(-4, 0, "Could not find debit memo to apply.", 3)
                            End If
                        End If

                        ' A failed invoice or memo application stops the run here, before the
                        ' batch is saved or the header closed, so XNAHeader keeps its O or P
                        ' status.
                        If bError Then
                            CleanUp("NOTFATAL")
                            Exit Sub
                        End If

                        ' The original amount is written only if the screen leaves that field
                        ' enabled.
                        If ARPayment.Controls.Item("cOrigDocAmt").Properties.Item("Enabled").Value = True Then
                            ARPayment.Controls.Item("cOrigDocAmt").Value = dDocTotal
                        End If

                        ' An empty reference number means no payment document was created. NP
                        ' batches are balanced to the header's original amount; the others are
                        ' balanced to the screen's credit total.
                        If Trim(ARPayment.Controls.Item("cRefNbr").Value) <> "" Then
                            If Trim(bXNAHeader.TranType) = "NP" Then
                                ARPayment.Controls.Item("cctrltot").Value = bXNAHeader.OrigDocAmt
                            Else
                                ARPayment.Controls.Item("cctrltot").Value = ARPayment.Controls.Item("ccrtot").Value
                            End If
                            ARPayment.Controls.Item("cbathandling").Value = "Release Now"
                            ARPayment.Save()

                            InsertXNALog("End creating Payment Document", Trim(bXNAHeader.CustId), bXNAHeader.NABatNbr, bXNAHeader.RefNbr, "0803000")
                            ' ProcessingBatNbr keeps the first batch number saved in this run.
                            If Trim(ProcessingBatNbr) = "" Then
                                ProcessingBatNbr = Trim(ARPayment.Controls.Item("cBatNbr").Value)
                            End If
                        Else

                            Status(-4, 0, "Fatal error in Payment Application Batch Generation.", 3)
                            CleanUp("NOTFATAL")
                            Exit Sub

                        End If

                        If Trim(ARPayment.Controls.Item("cBatNbr").Value) = "" Then
                            Status(-4, 0, "Fatal error in Payment Application Batch Generation.", 3)
                            CleanUp("NOTFATAL")
                            Exit Sub
                        End If
                        ' The header is closed only after the payment batch has a number, and that
                        ' number is stored in ARBatNbr.
                        sql(c1, "UPDATE XNAHeader SET Status = 'C', ARBatNbr = " & SParm(Trim(ARPayment.Controls.Item("cBatNbr").Value)) & " WHERE NABatNbr = " & SParm(bXNAHeader.NABatNbr))

                        ARPayment.[New]("Batch")
                        ' As with the memo, any EventLog text after moving to a new batch is
                        ' reported as a release that did not happen.
                        If Trim(ARPayment.EventLog) <> "" Then
                            MessBox("The Solomon Payment Application Batch was not released.", MsgBoxStyle.Exclamation, "Error")
                        End If
                        ARPayment.Quit()
                        ARPayment.Dispose()

                        Status(-2, 0, "", 0)

                        ' Edit_Save is called only after both screens are closed. The status and
                        ' batch-handling fields are then redrawn, and SetFieldsByStatus runs for
                        ' the new values.
                        Edit_Save()
                        DispFields(Me, cStatus, cStatus)
                        DispFields(Me, cBatchHandling, cBatchHandling)
                        SetFieldsByStatus()

                        InsertXNALog("End Release Process", "", "", "", "0803000")
                    Else
                        MessBox("You cannot process this batch, it is closed.", MsgBoxStyle.Exclamation, "System Message")
                    End If
                    Exit Sub


            End Select
        End If


        Exit Sub

Update1_Finish_Err:
        Dim iError As Integer
        ' Object-model errors carry vbObjectError in their number, so it is subtracted to get the
        ' small code. For example, -2147219456 minus vbObjectError (-2147221504) gives 2048. Other
        ' errors keep their raw number.
        If InStr(Err.Description, "Solomon") <> 0 Then
            iError = Err.Number - vbObjectError
        Else
            ' Without the word Solomon in the description, the offset is removed only from a
            ' negative number that stays positive after subtraction; any other number is used as
            ' it is.
            If Err.Number < 0 And Err.Number - vbObjectError > 0 Then
                iError = Err.Number - vbObjectError
            Else
                iError = Err.Number
            End If
        End If
        ' Code 2048 carries a second number at the start of its description. Most of those numbers
        ' resume after the failing statement. 3007 reports a duplicate reference and cleans up,
        ' and the handler then reaches its Exit Sub.
        Select Case iError
            Case 2048
                Dim iObjError As Integer
                ' Val reads the leading digits of the description. A description starting with
                ' 6371 gives 6371, and one with no leading digits gives 0, which falls to Case
                ' Else.
                iObjError = Val(Err.Description)
                Select Case iObjError
                    Case 126
                        ' Resume Next continues at the statement after the one that raised, so the
                        ' codes listed this way let the release carry on.
                        Resume Next
                    Case 6214
                        Resume Next
                    Case 6371
                        Resume Next
                    Case 6243
                        Resume Next
                    Case 3007
                        Status(-4, 0, "Duplicate reference number for customer " & Trim(bXDetail.CustId), 3)
                        CleanUp("NOTFATAL")
                    Case 23
                        Resume Next
                    Case 12338
                        Resume Next
                    Case 6001
                        Resume Next
                    Case 272
                        Resume Next
                    Case Else
                        ' iCount shows how many grid rows the loop had reached when the error
                        ' came.
                        Status(-4, 0, "Finish Event - Unexpected error #" & iError & ": " & Err.Description & ". debug:" & iCount, 3)
                        CleanUp("NOTFATAL")
                End Select
            ' Codes 2049 and 2050 call CleanUp with FATAL; the login, rights, load and handle
            ' codes below call it with STARTUP.
            Case 2049
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Fatal Solomon Error: " & iObjError & ":" & Err.Description, 3)
                CleanUp("FATAL")
            Case 2050
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Fatal Internal Object Model Error: " & iObjError & ":" & Err.Description, 3)
                CleanUp("FATAL")

            Case 7506
                Status(-4, 0, "Not Logged in: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7516
                Status(-4, 0, "User has insufficient rights: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7517
                Status(-4, 0, "User has limited access: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7519
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Operating System Error: " & iObjError & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7520
                Status(-4, 0, "Error during load: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7521
                Status(-4, 0, "User does not have rights for initialize mode: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case 7555
                Status(-4, 0, "No object handle: " & Err.Description, 3)
                CleanUp("STARTUP")
            Case Else
                Status(-4, 0, "Finish Event2 Unexpected error #" & iError & ": " & Err.Description & ". ", 3)
                CleanUp("STARTUP")
        End Select

        Exit Sub

' Decodes the number the same way as the general handler, but it is only active while ARMemo is
' open. Its cleanup is CleanUpMemo, and it resumes after a different set of codes.
Update1_Finish_Err3:
        If InStr(Err.Description, "Solomon") <> 0 Then
            iError = Err.Number - vbObjectError
        Else
            If Err.Number < 0 And Err.Number - vbObjectError > 0 Then
                iError = Err.Number - vbObjectError
            Else
                iError = Err.Number
            End If
        End If
        Select Case iError
            Case 2048
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Select Case iObjError
                    Case 6371
                        Resume Next
                    Case 2105
                        Resume Next
                    Case 2104
                        Resume Next
                    Case 126
                        Resume Next
                    Case 6214
                        Resume Next
                    Case 272
                        Resume Next
                    Case Else
                        ' Unexpected object codes here go through CleanUpMemo's NOTFATAL branch,
                        ' which deletes the memo batch.
                        Status(-4, 0, "Finish Event3 Unexpected error #" & iError & ": " & Err.Description & ". ", 3)
                        CleanUpMemo("NOTFATAL")
                End Select
            Case 2049
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Fatal Solomon Error: " & iObjError & ":" & Err.Description, 3)
                CleanUpMemo("FATAL")
            Case 2050
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Fatal Internal Object Model Error: " & iObjError & ":" & Err.Description, 3)
                CleanUpMemo("FATAL")
            Case 7506
                Status(-4, 0, "Not Logged in: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7516
                Status(-4, 0, "User has insufficient rights: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7517
                Status(-4, 0, "User has limited access: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7519
                Dim iObjError As Integer
                iObjError = Val(Err.Description)
                Status(-4, 0, "Operating System Error: " & iObjError & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7520
                Status(-4, 0, "Error during load: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7521
                Status(-4, 0, "User does not have rights for initialize mode: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case 7555
                Status(-4, 0, "No object handle: " & Err.Description, 3)
                CleanUpMemo("STARTUP")
            Case Else
                Status(-4, 0, "Finish Event4 Unexpected error #" & iError & ": " & Err.Description & ". ", 3)
                CleanUpMemo("NOTFATAL")
        End Select

    End Sub

    ''' <summary>
    ''' Closes the memo screen after an error. Only NOTFATAL deletes the current batch and quits the
    ''' screen before dropping the reference; STARTUP and FATAL only drop it. Every listed branch
    ''' calls Status(-2, ...), and any other sStatus value does nothing.
    ''' </summary>
    Private Sub CleanUpMemo(ByRef sStatus As String)

        Select Case sStatus
            Case "STARTUP"
                ARMemo = Nothing
                Status(-2, 0, "", 0)

            Case "NOTFATAL"
                ARMemo.Delete("Batch")
                ARMemo.Quit()
                ARMemo = Nothing
                Status(-2, 0, "", 0)

            Case "FATAL"
                ARMemo = Nothing
                Status(-2, 0, "", 0)
        End Select

    End Sub

    ''' <summary>
    ''' On a new level-0 record, button 6 is enabled at both indices 0 and 1, and the cash fields
    ''' are switched on through UseCashFields.
    ''' </summary>
    Private Sub Update1_NewLevel(ByVal Level As Short, ByRef RetVal As Short) Handles Update1.NewLevelEvent
        If Level = 0 Then
            SetButton(6, 0, True)
            SetButton(6, 1, True)
            UseCashFields(True)
        End If
    End Sub

End Class

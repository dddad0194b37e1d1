' Builds accounts receivable payment documents through the ARPayment screen object and records
' them in a memory grid and the XNADetail table. InsertDoc, InsertDMApplyDoc and
' InsertUnappliedAmt all start the same way: when a document is already open at the
' reference-number level, they write dDocTotal into cOrigDocAmt and save it, then open a new
' document at that level and fill in its header. SearchGrid adds each matched detail amount to
' dDocTotal, so the running total carried between these calls is what finally lands on the saved
' document. ProcessingBatNbr keeps the first non-blank batch number saved, and g_Last and
' g_LastValue record the last step for InsertDoc's error log.
Imports Solomon.Kernel
Imports Microsoft.Dynamics.SL.ObjectModel
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' ------------------------------------------------------------------------------------------------------------------------
    Private Function InsertDoc() As Boolean
        Dim i As Integer, n As Short
        Dim oControl As SIVControl
        Dim sLevel As String
        Dim codestate As Integer


        On Error GoTo ErrorHandler
        InsertDoc = True
        ' g_Last and g_LastValue are updated before each step so the error handler can log which
        ' field and value were being set when a failure occurred.
        g_Last = "lev change"
        g_LastValue = "."
        oControl = ARPayment.Controls("crefnbr")
        g_Last = "level change"
        ' The level of the crefnbr control is the level that GetEntityStatus, New and Save work on
        ' for the header document.
        sLevel = CStr(oControl.Properties("Level").Value)
        ' A previous document is finished only when its level is no longer new and it has a
        ' customer, so the first call, which has nothing open yet, skips the save.
        If (ARPayment.GetEntityStatus(sLevel) <> sivEntityStatus.stNew And Trim(ARPayment.Controls("cCustId").Value) <> "") Then
            ' Complete the process of the previous transaction
            g_Last = "cOrigDocAmt"
            g_LastValue = dDocTotal
            ARPayment.Controls("cOrigDocAmt").Value = dDocTotal
            g_Last = "Saving arpayment"
            g_LastValue = "."
            ARPayment.Save()

            ' Log process
            Call InsertXNALog("End creating Payment Document", ARPayment.Controls("cCustID").Value, ARPayment.Controls("cBatNbr").Value, ARPayment.Controls("cRefNbr").Value, "0803000")

            ' ProcessingBatNbr is set only once, so it keeps the batch of the first document saved
            ' in the run.
            If Trim(ProcessingBatNbr) = "" Then ProcessingBatNbr = Trim(ARPayment.Controls("cBatNbr").Value)
        End If

        g_Last = "New Data Entry"
        ' New discards the header just filled in and resets the running total, so SearchGrid rows
        ' added after this call count only toward the new document.
        ARPayment.[New](sLevel)
        dDocTotal = 0

        g_Last = "cCustId"
        g_LastValue = Trim(bXDetail.CustId)
        ARPayment.Controls("cCustID").Value = Trim(bXDetail.CustId)
        ' clear header to default values
        g_Last = "cDoctype"
        g_LastValue = "Payment"
        ARPayment.Controls("cDocType").Value = "Payment"
        ' When the detail customer matches the header customer, an NP header keeps its own
        ' reference number; otherwise a new number comes from GetNextRefNbr.
        If Trim(bXDetail.CustId) = Trim(bXNAHeader.CustId) Then
            If Trim(bXNAHeader.TranType) = "NP" Then
                g_Last = "crefnbr 2"
                g_LastValue = Trim(bXNAHeader.RefNbr)
                ARPayment.Controls("cRefNbr").Value = Trim(bXNAHeader.RefNbr)

                ' An NP payment larger than the amount already applied leaves a remainder, which
                ' becomes the document total, and bCalcUnappliedAmt is set. For example, with
                ' OrigDocAmt 1000 and ApplyTotal 750 the branch runs, but with ApplyTotal 1000 it
                ' does not.
                If bXHeader.ApplyTotal < bXNAHeader.OrigDocAmt Then
                    dDocTotal = FPSub(bXNAHeader.OrigDocAmt, bXHeader.ApplyTotal)
                    bCalcUnappliedAmt = True
                End If

            Else
                g_Last = "crefnbr 3"
                g_LastValue = GetNextRefNbr()
                ARPayment.Controls("cRefNbr").Value = g_LastValue
            End If
        Else
            If Trim(bXNAHeader.TranType) = "NP" Then
                ' For another customer the NP reference is prefixed with "N" and kept to ten
                ' characters: "ABC" becomes "NABC", and "1234567890" becomes "N234567890" (the
                ' rightmost nine characters of the untrimmed value).
                n = Len(Trim(bXNAHeader.RefNbr))
                If n < 10 Then
                    g_Last = "crefnbr 4"
                    g_LastValue = "N" & Trim(bXNAHeader.RefNbr)
                    ARPayment.Controls("cRefNbr").Value = g_LastValue
                Else
                    g_Last = "crefnbr 5"
                    g_LastValue = "N" & Microsoft.VisualBasic.Right(bXNAHeader.RefNbr, 9)
                    ARPayment.Controls("cRefNbr").Value = g_LastValue
                End If
            Else
                g_Last = "crefnbr 6"
                g_LastValue = GetNextRefNbr()
                ARPayment.Controls("cRefNbr").Value = g_LastValue
            End If
        End If

        ' Log process
        Call InsertXNALog("Begin creating Payment Document", ARPayment.Controls("cCustID").Value, "", ARPayment.Controls("cRefNbr").Value, "0803000")

        ' Non-NP documents use the bank account and subaccount from setup fields SSYH1 and SSYH2,
        ' while NP documents use the header's own cash account and subaccount.
        If Trim(bXNAHeader.TranType) <> "NP" Then
            g_Last = "cbankacct"
            g_LastValue = Trim(bXNASetup.SSYH1)
            ARPayment.Controls("cBankAcct").Value = g_LastValue

            g_Last = "cbacksub"
            g_LastValue = Trim(bXNASetup.SSYH2)
            ARPayment.Controls("cBankSub").Value = g_LastValue
        Else
            g_Last = "cbackacct 2"
            g_LastValue = Trim(bXNAHeader.CashAcct)
            ARPayment.Controls("cBankacct").Value = g_LastValue
            g_Last = "cbacksub 2"
            g_LastValue = Trim(bXNAHeader.CashSub)
            ARPayment.Controls("cBanksub").Value = g_LastValue
        End If
        g_Last = "cdocdate 2a"
        ' Mid takes ten characters starting at the second character of the trimmed DParm result,
        ' so the first character is dropped.
        g_LastValue = Mid(Trim(DParm(bXNAHeader.DocDate)), 2, 10)
        ARPayment.Controls("cdocdate").Value = g_LastValue
        g_Last = "corigdocamt 2a"
        g_LastValue = CStr(bXNAHeader.OrigDocAmt)
        ' This sets cOrigDocAmt to the header amount for now; when the document is saved later,
        ' the accumulated dDocTotal replaces it.
        ARPayment.Controls("cOrigDocAmt").Value = bXNAHeader.OrigDocAmt
        g_Last = "cperpost 2a"
        g_LastValue = bXNAHeader.PerPost
        ARPayment.Controls("cPerPost").Value = g_LastValue

        g_Last = "next rec"
        g_LastValue = "."
        Exit Function

ErrorHandler:
        ' Object-model errors are offset by vbObjectError. For example, Err.Number = vbObjectError
        ' + 2048 gives codestate 2048, and a plain runtime error keeps its own number.
        If InStr(Err.Description, "Solomon") <> 0 Then
            codestate = Err.Number - vbObjectError
        Else
            If (Err.Number < 0 And Err.Number - vbObjectError > 0) Then
                codestate = Err.Number - vbObjectError
            Else
                codestate = Err.Number
            End If
        End If
        Call InsertXNALog_Quick(g_Last & "[" & g_LastValue & "]")
        Call InsertXNALog_Quick(g_Last & "Err " & CStr(codestate))
        ' For code 2048, Val reads the leading number of the description as a sub-code. The listed
        ' sub-codes resume at the statement after the one that failed, so filling the header
        ' carries on.
        Select Case codestate
            Case 2048
                i = Val(Err.Description)
                Select Case i
                    Case 123 : Resume Next
                    Case 126 : Resume Next
                    Case 6214 : Resume Next
                    Case 6371 : Resume Next
                    Case 6243 : Resume Next
                    Case 3007 ' Best documented for this error is in VB Bk 3 as of 5/16/96
                        ' Duplicate reference number.  Possibility exists the reference number feature is not set up
                        ' If there is an duplicate reference number situation, keyfield2 hasn't really been set up correctly
                        ' so we need to bail. -- makes more sense for the reference to be bad....
                        Call Status(-4, 0, "Duplicate reference number for customer " & Trim(bXDetail.CustId), 3)
                        Call CleanUp("NOTFATAL")
                    ' Sub-code 23 is also resumed, so the failed field keeps whatever value it
                    ' had.
                    Case 23
                        Resume Next
                        'Input validation error--These are easy to correct, though pretty serious problems
                    Case Else
                        Call Status(-4, 0, "Insert Doc Unexpected error #" & CStr(codestate) & ": " & Err.Description & ". ", 3)
                        Call CleanUp("NOTFATAL")
                End Select
            Case 2049
                i = Val(Err.Description)
                Call Status(-4, 0, "Fatal Solomon Error: " & CStr(i) & ":" & Err.Description, 3)
                Call CleanUp("FATAL")
            Case 2050
                i = Val(Err.Description)
                Call Status(-4, 0, "Fatal Internal Object Model Error: " & CStr(i) & ":" & Err.Description, 3)
                Call CleanUp("FATAL")
            Case 7519
                i = Val(Err.Description)
                Call Status(-4, 0, "Operating System Error: " & CStr(i) & Err.Description, 3)
                Call CleanUp("STARTUP")
            Case 7520
                Call Status(-4, 0, "Error during load: " & Err.Description, 3)
                Call CleanUp("STARTUP")
            Case 7521
                Call Status(-4, 0, "User does not have rights for initialize mode: " & Err.Description, 3)
                Call CleanUp("STARTUP")
            Case 7555
                Call Status(-4, 0, "No object handle: " & Err.Description, 3)
                Call CleanUp("STARTUP")
            Case Else
                Call Status(-4, 0, "Insert Doc2 Unexpected error #" & CStr(codestate) & ": " & Err.Description & ". ", 3)
                Call CleanUp("STARTUP")
        End Select
        ' Only cases that do not resume reach this point, so False means the handler reported a
        ' status and ran CleanUp.
        InsertDoc = False
    End Function
    ' -----------------------------------------------------------------------------------------------------------------------------------
    Private Sub InsertDMApplyDoc()
        Dim sLevel As String
        Dim oControl As SIVControl

        On Error GoTo ErrorHandler

        oControl = ARPayment.Controls("crefnbr")
        sLevel = CStr(oControl.Properties("Level").Value)
        ' This is the same finish-previous-document check as in InsertDoc, except that here the
        ' log entry is written before Save and takes its customer, batch and reference from the
        ' XNA records, not from the screen.
        If (ARPayment.GetEntityStatus(sLevel) <> sivEntityStatus.stNew And Trim(ARPayment.Controls("cCustId").Value) <> "") Then
            ' Complete the process of the previous transaction
            ARPayment.Controls("cOrigDocAmt").Value = dDocTotal

            ' Log process
            Call InsertXNALog("End creating Payment Document", bXDetail.CustId, bXNAHeader.NABatNbr, bXNAHeader.RefNbr, "0803000")

            ARPayment.Save()
            If Trim(ProcessingBatNbr) = "" Then ProcessingBatNbr = Trim(ARPayment.Controls("cBatNbr").Value)
        End If
        ARPayment.[New](sLevel)
        dDocTotal = 0
        ' clear header to default values

        ARPayment.Controls("ccustid").Value = Trim(bSourceDoc.CustId)
        ' Transaction type CM gives Credit Memo and PA gives Payment; any other type, including
        ' NP, gives Prepayment.
        If Trim(bXNAHeader.TranType) = "CM" Then
            ARPayment.Controls("cDocType").Value = "Credit Memo"
        ElseIf Trim(bXNAHeader.TranType) = "PA" Then
            ARPayment.Controls("cDocType").Value = "Payment"
        Else
            ARPayment.Controls("cDocType").Value = "Prepayment"
        End If

        ' The new document takes the number of the document being applied against, not a generated
        ' number.
        ARPayment.Controls("cRefNbr").Value = Trim(bXNAHeader.RefNbrToApply)

        ' Log process
        Call InsertXNALog("Begin creating Application Document to Cancel Orig Payment Source", bXDetail.CustId, bXNAHeader.NABatNbr, bXNAHeader.RefNbr, "0803000")

        Exit Sub

ErrorHandler:
        ' Here the sub-code is read straight from the description, with no vbObjectError
        ' adjustment. Only 6243 resumes; any other error is logged and the sub ends without
        ' telling the caller.
        g_Error.ErrNum = Val(Err.Description)
        g_Error.ErrMsg = Err.Description
        Select Case g_Error.ErrNum
            Case 6243 : Resume Next
        End Select
        Call InsertXNALog_Quick("Error in InsertDMApplyDoc: " & g_Error.ErrMsg)

    End Sub
    ' --------------------------------------------------------------------------------------------------------------------------------------
    Private Sub InsertUnappliedAmt()
        Dim sLevel As String
        Dim oControl As SIVControl
        oControl = ARPayment.Controls("crefnbr")
        sLevel = CStr(oControl.Properties("Level").Value)
        ' There is no error handler in this sub, so a failure in any step goes to the caller's
        ' handler.
        If (ARPayment.GetEntityStatus(sLevel) <> sivEntityStatus.stNew And Trim(ARPayment.Controls("cCustId").Value) <> "") Then
            ' Complete the process of the previous transaction
            ARPayment.Controls("cOrigDocAmt").Value = dDocTotal
            ARPayment.Save()
            ' Log process
            Call InsertXNALog("End creating Payment Document", ARPayment.Controls("cCustID").Value, ARPayment.Controls("cBatNbr").Value, ARPayment.Controls("cRefNbr").Value, "0803000")
            If Trim(ProcessingBatNbr) = "" Then ProcessingBatNbr = Trim(ARPayment.Controls("cBatNbr").Value)
        End If
        ' dDocTotal is not reset here because it is assigned the unapplied amount directly below.
        ARPayment.[New](sLevel)
        ' Log process
        Call InsertXNALog("Begin creating a new Unapplied Payment", Trim(bXNAHeader.CustId), ARPayment.Controls("cBatNbr").Value, Trim(bXNAHeader.RefNbr), "0803000")

        ARPayment.Controls("cCustID").Value = Trim(bXNAHeader.CustId)
        ARPayment.Controls("cDocType").Value = "Payment"
        ARPayment.Controls("cRefNbr").Value = Trim(bXNAHeader.RefNbr)
        ' The amount is the header amount minus the applied total, for example 1000 and 750 giving
        ' 250. dDocTotal gets the same value, so a later finish-previous-document step saves the
        ' same amount again.
        ARPayment.Controls("cOrigDocAmt").Value = FPSub(bXNAHeader.OrigDocAmt, bXHeader.ApplyTotal)
        dDocTotal = FPSub(bXNAHeader.OrigDocAmt, bXHeader.ApplyTotal)
        ARPayment.Controls("cdocdate").Value = Mid(Trim(DParm(bXNAHeader.DocDate)), 2, 10)
        If Trim(bXNAHeader.TranType) <> "NP" Then
            ARPayment.Controls("cBankAcct").Value = Trim(bXNASetup.SSYH1)
            ARPayment.Controls("cBankSub").Value = Trim(bXNASetup.SSYH2)
        Else
            ARPayment.Controls("cBankacct").Value = Trim(bXNAHeader.CashAcct)
            ARPayment.Controls("cBanksub").Value = Trim(bXNAHeader.CashSub)
        End If

        ' The unapplied payment is saved straight away instead of being left open for the next
        ' call.
        ARPayment.Save()
        ' Log process
        Call InsertXNALog("End creating a new Unapplied Payment", ARPayment.Controls("cCustID").Value, ARPayment.Controls("cBatNbr").Value, ARPayment.Controls("cRefNbr").Value, "0803000")
        If Trim(ProcessingBatNbr) = "" Then ProcessingBatNbr = Trim(ARPayment.Controls("cBatNbr").Value)
    End Sub

    ' ----------------------------------------------------------------------------------------------------------
    Private Function SearchGrid(ByRef strRefNbr As String, ByRef ApplyAmt As Double, ByRef DiscAmt As Double, _
     ByVal Restart As Boolean) As Boolean
        Dim lcMatchFound As Boolean
        Dim lcErrFlag As Boolean
        Dim lcMore As Boolean
        Dim oControl As SIVControl
        Dim sLevel As String
        Dim codestate As Integer
        Dim i As Integer
        Dim sDocType As String = ""
        Dim sRefNbr1 As String = ""

        lcErrFlag = False
        ' Matching is done against the detail-level reference control crefnbr1, and its level is
        ' the one navigated with First and Next.
        oControl = ARPayment.Controls("crefnbr1")
        sLevel = CStr(oControl.Properties("Level").Value)
        ' Restarts are triggered when a search by some key other than the primay keys is being done.
        ' Note that in these cases SOGL assumes that seacrh data fieedls exist on the SAME DETAIL LEVEL.
        If Restart Then
            ' With Restart the scan begins at the first detail row; otherwise it continues from
            ' the current row, which follows the row matched on the previous call.
            lcMore = ARPayment.First(sLevel)
        Else
            lcMore = True
        End If

        ' The loop runs while there is no match and more rows remain, so it stops at the first row
        ' whose reference equals strRefNbr.
        While Not (lcMatchFound Or Not (lcMore)) ' Loop until match Or End of Data
            lcMatchFound = (oControl.Value = strRefNbr)

            'Process data
            sDocType = ARPayment.Controls("cdoctype1").Value
            sRefNbr1 = ARPayment.Controls("crefnbr1").Value
            If Not (lcMatchFound) Then
                lcMore = ARPayment.Next(sLevel)

                ' If Next reports another row but the document type and reference have not
                ' changed, the cursor did not move, and the scan is ended to avoid an endless
                ' loop.
                If lcMore And (sDocType = ARPayment.Controls("cdoctype1").Value And sRefNbr1 = ARPayment.Controls("crefnbr1").Value) Then lcMore = False

            End If
        End While
        ' Any matches?
        If (lcMatchFound) Then
            ' Set amount
            ARPayment.Controls("ctranamt").Value = ApplyAmt
            ' The error handler is enabled only around the discount assignment; errors at earlier
            ' steps are not handled here.
            If Not (DiscAmt = 0) Then
                On Error GoTo ErrorHandler
                ARPayment.Controls("cCuryUnitPrice").Value = DiscAmt
            End If
            ' dDocTotal keeps a running total across calls, for example 250 plus an ApplyAmt of
            ' 100 gives 350.
            dDocTotal = ApplyAmt + dDocTotal
            ' moved here because a Unapplied Amt from previous line
            ' itme should be created before processing this line
            lcMore = ARPayment.Next(sLevel)
        End If

        If lcErrFlag Then
            SearchGrid = False
        Else
            ' The result is True only when a row matched; the ByRef arguments are never changed.
            SearchGrid = lcMatchFound
        End If
        Exit Function
ErrorHandler:
        If InStr(Err.Description, "Solomon") <> 0 Then
            codestate = Err.Number - vbObjectError
        Else
            If (Err.Number < 0 And Err.Number - vbObjectError > 0) Then
                codestate = Err.Number - vbObjectError
            Else
                codestate = Err.Number
            End If
        End If
        ' Sub-codes 2105, 2104, 23, 272 and 12338 resume after the failed assignment. Any other
        ' error reports a status and ends the function without assigning SearchGrid, so it returns
        ' False.
        Select Case codestate
            Case 2048
                i = Val(Err.Description)
                Select Case i
                    Case 2105 : Resume Next
                    Case 2104 : Resume Next
                    Case 23
                        Resume Next
                    Case 272
                        Resume Next
                    Case 12338 : Resume Next
                    Case Else
                        Call Status(-4, 0, "Search Grid Unexpected error #" & CStr(codestate) & ": " & Err.Description & ". ", 3)
                        lcErrFlag = True
                End Select
            Case Else
                Call Status(-4, 0, "Search Grid2 Unexpected error #" & CStr(codestate) & ": " & Err.Description & ". ", 3)
                lcErrFlag = True
        End Select
    End Function
    ' --------------------------------------------------------------------------------------------------
    Private Sub InsertDetail()
        ' The record starts from the values in nXNADetail and then has each field overwritten from
        ' the current detail row.
        bXNADetail.CopyClass(nXNADetail)
        bXNADetail.CpnyId = bXDetail.CpnyId
        bXNADetail.CRTD_DateTime = bXDetail.Crtd_DateTime
        bXNADetail.CRTD_Prog = bXDetail.Crtd_Prog
        bXNADetail.CRTD_User = bXDetail.Crtd_User
        bXNADetail.CuryApplAmt = bXDetail.CuryApplAmt
        ' The currency comes from the base currency in bpes, not from the detail row, and the
        ' batch number comes from the XNA header.
        bXNADetail.CuryID = bpes.BaseCuryID
        bXNADetail.CustId = bXDetail.CustId
        bXNADetail.DocDate = bXDetail.DocDate
        bXNADetail.DocType = bXDetail.DocType
        bXNADetail.LUPD_DateTime = bXDetail.LUpd_DateTime
        bXNADetail.LUPD_Prog = bXDetail.LUpd_Prog
        bXNADetail.LUPD_User = bXDetail.LUpd_User
        bXNADetail.NABatNbr = bXNAHeader.NABatNbr
        bXNADetail.OrigDocAmt = bXDetail.OrigDocAmt
        bXNADetail.RefNbr = bXDetail.RefNbr
        bXNADetail.Rlsed = bXDetail.Rlsed
        ' The description and discount amount go into the generic fields SSYH2 and SSYH3.
        bXNADetail.SSYH2 = bXDetail.DocDesc
        bXNADetail.SSYH3 = bXDetail.DiscAmt
        bXNADetail.ARRefNbr = bXDetail.ARRefNbr
        bXNADetail.Status = bXDetail.Status
        SInsert1(CSR_XNADETAIL, "XNADetail", bXNADetail)
    End Sub
    ' --------------------------------------------------------------------------------------------------------------------------
    Private Sub ClearGrid()
        Dim iDummy As Short
        ' Both totals are zeroed together with the rows so that the header agrees with the empty
        ' grid.
        bXHeader.ApplyTotal = 0
        bXHeader.DiscTotal = 0
        serr2 = MFirst(iMemOrdDet, iDummy)
        ' Deletes rows until the call returns NOTFOUND. When MFirst already returns NOTFOUND, nothing is
        ' deleted.
        While serr2 <> NOTFOUND
            serr2 = MDelete(iMemOrdDet, iDummy)
        End While
        ' MDisplay refreshes the grid on screen after the deletions.
        Call MDisplay(iMemOrdDet)
    End Sub
    ' -----------------------------------------------------------------------------------
    Private Function ValidARDoc(ByRef strRefNbr As String, ByRef strDoctype As String, ByRef strCustID As String) As Boolean
        ' The UnrlsedPayCheck query runs with the reference number, document type and customer as
        ' parameters.
        serr3 = SqlFetch1(CSR_ARDocWork, "UnrlsedPayCheck " & _
            SParm(strRefNbr) & SParm(strDoctype) & SParm(strCustID), bARDocWork)
        ' Valid only when the fetch returns NOTFOUND and the company check passes. Any other fetch result
        ' gives False.
        If serr3 = NOTFOUND Then
            ' The company check fails only when both the GL setup company and the AR document
            ' company differ from bpes.CpnyID. For example, with GL "A", bpes "B" and ARDoc "B"
            ' the result is True, but with ARDoc "C" it is False.
            If Trim(sdoGLSETUP.bGLSetup.CpnyId) <> Trim(bpes.CpnyID) And _
             Trim(bpes.CpnyID) <> Trim(sdoARDOC.bARDoc.CpnyID) Then
                ValidARDoc = False
            Else
                ValidARDoc = True
            End If
        Else
            ValidARDoc = False
        End If
    End Function

End Class

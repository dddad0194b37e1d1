' Builds and checks the application grid of a customer batch. LoadGrid fills memory array
' iMemOrdDet from the batch's saved detail rows when the batch is closed, or from the customer's
' open AR documents merged with this batch's saved applications, and adds each line's amounts to
' the header totals. The field check handlers test entered amounts against document and discount
' balances and the remaining document amount, recompute derived line values, and reload the grids
' when the customer or batch changes. Every step shares the record buffers bXNAHeader, bXHeader,
' bXDetail, bARDoc and bXNADetail and the result variables serr1 and serr2, so the order of
' fetches inside a method matters.
Option Strict Off
Option Explicit On
Imports Solomon.Kernel
Imports Microsoft.Dynamics.SL.Controls
Imports Microsoft.Dynamics.SL.ObjectModel

Partial Friend Class Form1

    Inherits System.Windows.Forms.Form

#Region "LoadGrid"
    ''' <summary>
    ''' Chooses between two load paths from the header status. For a closed batch, each saved detail
    ''' row becomes a grid line. Otherwise each open document of bXNAHeader.CustId that passes
    ''' ValidARDoc is considered. It is added with this batch's saved amounts, or with the blank
    ''' nXDetail amounts when no saved detail exists. It is left off the grid when its saved detail
    ''' belongs to another batch. Both paths need NABatNbr and CustId set on bXNAHeader first.
    ''' </summary>
    Private Sub LoadGrid()

        Dim iRec As Short

        ClearGrid()                     'Clear Resident Grid so we can reload them

        If Trim(bXNAHeader.Status) = "C" Then         'If batch is closed, load the invoices which were
            '   applied to INPROC batch numbers.
            serr1 = SqlFetch1(CSR_XNADETAIL_L, "XNADetail_BatNbr " & SParm(bXNAHeader.NABatNbr), bXNADetail)  'Initial Detail Fetch

            Do While serr1 <> NOTFOUND
                bXDetail.CopyClass(nXDetail)            'Init bXDetail

                bXDetail.ARRefNbr = bXNADetail.ARRefNbr
                bXDetail.CuryApplAmt = bXNADetail.CuryApplAmt
                bXDetail.Crtd_DateTime = bXNADetail.CRTD_DateTime
                bXDetail.Crtd_Prog = bXNADetail.CRTD_Prog
                bXDetail.Crtd_User = bXNADetail.CRTD_User
                bXDetail.LUpd_DateTime = bXNADetail.LUPD_DateTime
                bXDetail.LUpd_Prog = bXNADetail.LUPD_Prog
                bXDetail.LUpd_User = bXNADetail.LUPD_User
                bXDetail.CustId = bXNADetail.CustId
                bXDetail.RefNbr = bXNADetail.RefNbr
                bXDetail.DocType = bXNADetail.DocType
                bXDetail.CpnyId = bXNADetail.CpnyId
                bXDetail.DocDate = bXNADetail.DocDate
                bXDetail.NABatNbr = bXNADetail.NABatNbr
                bXDetail.OrigDocAmt = bXNADetail.OrigDocAmt
                ' The saved discount amount is held in the detail's SSYH3 field.
                bXDetail.DiscAmt = bXNADetail.SSYH3
                ' Total applied to the invoice is payment plus discount, e.g. 90 applied and 10
                ' discount gives 100.
                bXDetail.TotApply = FPAdd(bXDetail.CuryApplAmt, bXDetail.DiscAmt, -32768)

                serr1 = SqlFetch1(CSR_ARDOC, "XNAARDoc_Closed " & SParm(bXDetail.RefNbr) & SParm(bXDetail.CustId), bARDoc)
                ' When the closed-document lookup finds nothing, the description, balances and
                ' dates keep the values copied from nXDetail.
                If serr1 <> NOTFOUND Then
                    bXDetail.DocDesc = bARDoc.DocDesc
                    bXDetail.CuryDocBal = bARDoc.CuryDocBal
                    bXDetail.DueDate = bARDoc.DueDate
                    bXDetail.CuryDiscBal = bARDoc.CuryDiscBal
                    bXDetail.DiscDate = bARDoc.DiscDate
                End If
                ' On a closed batch the new balance is shown as the document's current balance,
                ' with no subtraction of the applied amount.
                bXDetail.NewDocBal = bXDetail.CuryDocBal
                MInsert(iMemOrdDet)
                ' Totals accumulate across every loaded line, so the header shows the sum for the
                ' whole batch.
                bXHeader.ApplyTotal = bXHeader.ApplyTotal + bXDetail.CuryApplAmt
                bXHeader.DiscTotal = FPAdd(bXHeader.DiscTotal, bXDetail.DiscAmt, -32768)
                ' serr1 was overwritten by the ARDoc lookup above, so this fetch must stay last in
                ' the loop to restore the loop condition; NOTFOUND ends the loop.
                serr1 = SFetch1(CSR_XNADETAIL_L, bXNADetail)
            Loop
        Else
            serr1 = SqlFetch1(CSR_ARDOC, "XNAARDoc_OpenDetails " & SParm(bXNAHeader.CustId), bARDoc)

            Do While serr1 <> NOTFOUND

                If ValidARDoc(bARDoc.RefNbr_Renamed, bARDoc.DocType, bARDoc.CustId) Then
                    bXDetail.CopyClass(nXDetail)            'Fill the rbXdetail structure with values
                    bXDetail.RefNbr = bARDoc.RefNbr_Renamed
                    bXDetail.DocType = bARDoc.DocType
                    bXDetail.CuryDocBal = bARDoc.CuryDocBal
                    bXDetail.CustId = bARDoc.CustId             'Set the simple fields
                    bXDetail.CpnyId = bARDoc.CpnyID             '-------------
                    bXDetail.DocDate = bARDoc.DocDate
                    bXDetail.DueDate = bARDoc.DueDate
                    bXDetail.NABatNbr = bXNAHeader.NABatNbr
                    bXDetail.OrigDocAmt = bARDoc.OrigDocAmt
                    bXDetail.DocDesc = bARDoc.DocDesc           '---------------
                    bXDetail.CuryDiscBal = bARDoc.CuryDiscBal
                    bXDetail.DiscDate = bARDoc.DiscDate
                    ' Looks up a saved application for this document by trimmed customer,
                    ' reference and type; only the first matching row is examined.
                    serr2 = SqlFetch1(CSR_XNADETAIL_L, "XNADetail_RefNbr " & SParm(Trim(bARDoc.CustId)) & SParm(Trim(bARDoc.RefNbr_Renamed)) & SParm(Trim(bARDoc.DocType)), bXNADetail)
                    If serr2 <> NOTFOUND Then
                        ' A saved application from a different batch keeps the document out of
                        ' this grid.
                        If Trim(bXNADetail.NABatNbr) = Trim(bXNAHeader.NABatNbr) Then
                            bXDetail.ARRefNbr = bXNADetail.ARRefNbr
                            bXDetail.CuryApplAmt = bXNADetail.CuryApplAmt
                            bXDetail.DiscAmt = bXNADetail.SSYH3
                            bXDetail.Crtd_DateTime = bXNADetail.CRTD_DateTime
                            bXDetail.Crtd_Prog = bXNADetail.CRTD_Prog
                            bXDetail.Crtd_User = bXNADetail.CRTD_User
                            bXDetail.LUpd_DateTime = bXNADetail.LUPD_DateTime
                            bXDetail.LUpd_Prog = bXNADetail.LUPD_Prog
                            bXDetail.LUpd_User = bXNADetail.LUPD_User
                            bXDetail.TotApply = FPAdd(bXDetail.CuryApplAmt, bXDetail.DiscAmt, -32768)
                            bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)
                            MInsert(iMemOrdDet)
                        End If
                    Else
                        ' No saved application: the line starts with nXDetail's amounts and its
                        ' new balance is the document balance less that total.
                        bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)
                        MInsert(iMemOrdDet)
                    End If
                    ' These totals are added even when the line was skipped above; bXDetail then
                    ' holds the nXDetail amounts, not the other batch's.
                    bXHeader.ApplyTotal = bXHeader.ApplyTotal + bXDetail.CuryApplAmt
                    bXHeader.DiscTotal = FPAdd(bXHeader.DiscTotal, bXDetail.DiscAmt, -32768)
                End If
                ' The inner lookup used serr2, so serr1 here still reflects the ARDoc cursor and
                ' ends the loop on NOTFOUND.
                serr1 = SFetch1(CSR_ARDOC, bARDoc)
            Loop

        End If

        ' Positions the array on its first row before it is displayed and then sorted.
        serr2 = MFirst(iMemOrdDet, iRec)                   'Redisplay the grid
        MDisplay(iMemOrdDet)

        SortGrid()

    End Sub

#End Region

#Region "LoadImport"
    ''' <summary>
    ''' Rebuilds imemspread2 from every import lookup row of the header customer; each fetch fills
    ''' bxImportLookup, which MInsert adds as a row.
    ''' </summary>
    Private Sub LoadImport()

        Dim iRec As Short

        MClear(imemspread2)         'Clear the mem file for the screen

        serr1 = SqlFetch1(csr_XIMPORTLOOKUP, "XNAIMPORTLOOKUP " & SParm(bXNAHeader.CustId), bxImportLookup) 'Initial Detail Fetch
        Do While serr1 <> NOTFOUND

            MInsert(imemspread2)

            serr1 = SFetch1(csr_XIMPORTLOOKUP, bxImportLookup)
        Loop

        serr2 = MFirst(imemspread2, iRec)
        MDisplay(imemspread2)


    End Sub

#End Region

#Region "SetTDSDetails"

    ''' <summary>
    ''' Stamps audit fields. The update date, program and user are always overwritten from the
    ''' system date and bpes. The created fields are set only while CrtdDateTime still equals
    ''' NULLDATE, so a repeated call on the same record keeps the first creation stamp.
    ''' </summary>
    Private Sub SetTDSFields(ByRef CrtdDateTime As Integer, ByRef CrtdProg As String, ByRef CrtdUser As String, ByRef LupdDateTime As Integer, ByRef LupdProg As String, ByRef LupdUser As String)

        'RETURNS:       nothing
        'Set up standard fields of table with system info

        GetSysDate(LupdDateTime)
        LupdProg = Trim(bpes.ScrnNbr)
        LupdUser = Trim(bpes.UserId)
        'Set "created" fields only if they have not yet been set (new record)
        If DateCmp(CrtdDateTime, NULLDATE) = 0 Then
            CrtdDateTime = LupdDateTime
            CrtdProg = LupdProg
            CrtdUser = LupdUser
        End If


    End Sub
    ''' <summary>
    ''' Sets only the update stamp, leaving created fields untouched.
    ''' </summary>
    Private Sub SetTDSDetails(ByRef LupdDateTime As Integer, ByRef LupdProg As String, ByRef LupdUser As String)

        'RETURNS:       nothing
        'Set up standard fields of detail (non-header) table with system info

        GetSysDate(LupdDateTime)
        LupdProg = Trim(bpes.ScrnNbr)
        LupdUser = Trim(bpes.UserId)

    End Sub

#End Region

    ''' <summary>
    ''' Only a release request ("R") is checked; it is cancelled when the batch amount is zero, and
    ''' any other value passes with RetVal unchanged.
    ''' </summary>
    Private Sub cBatchHandling_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cBatchHandling.ChkEvent
        If Trim(ChkStrg) = "R" Then
            If bXNAHeader.OrigDocAmt = 0 Then
                MessBox("Cannot release a document with no value.", MsgBoxStyle.Exclamation, "Warning")
                RetVal = RETURN_CANCEL
                Exit Sub
            End If
        End If
    End Sub

    Private Sub cbAutoApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAutoApply.Click
        AutoApplyLine()
    End Sub

    ''' <summary>
    ''' The entered value is expected as "reference | customer". For the NP type this only enables
    ''' the batch reference field. For other types it loads the source document and its open
    ''' balance, resets the application totals, and writes a derived batch reference.
    ''' </summary>
    Private Sub cCMRefNbr_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCMRefNbr.ChkEvent

        Dim Marker As Short
        Dim CustLine As String
        Dim RefNbr As String
        Dim TmpRef As String

        ' For "CM002 | C100" Marker is 6, so Left takes "CM002 " (trimmed to "CM002") and Mid from
        ' 9 gives "C100". Without the separator Marker is 0, RefNbr is empty and CustLine is the
        ' text from its third character.
        Marker = InStr(1, ChkStrg, " | ")

        RefNbr = Trim(Strings.Left(ChkStrg, Marker))
        CustLine = RTrim(Mid(ChkStrg, Marker + 3, Len(ChkStrg)))
        ' cNABatNbr_Chk later uses this source customer to fill the "From Customer" label when the
        ' batch is reloaded.
        bXNAHeader.SrcDocCustID = CustLine

        If Trim(bXNAHeader.TranType) = "NP" Then
            SetProps(Me, cNARefNbr, cNARefNbr, "enabled", True)
        Else
            ' Single quotes are doubled so the values stay inside the SQL literals.
            serr1 = SqlFetch1(CSR_ARDOC, "Select * from ardoc where CustID = '" & Replace(CustLine, "'", "''") & "' and refnbr = '" & Replace(RefNbr, "'", "''") & "'", bSourceDoc)

            lFromCust.Text = "From Customer: " & bSourceDoc.CustId

            ' Resets bOpenBal so that amt comes from nOpenBal when the group fetch returns no row.
            bOpenBal.CopyClass(nOpenBal)

            sql(c1, "XGet_OpenBal " & SParm(RefNbr) & SParm(bXNAHeader.TranType) & SParm(CustLine))
            serr2 = SGroupFetch1(c1, bOpenBal)

            ' Changing the source document restarts the application: nothing applied, and both the
            ' unapplied and original amounts equal the source's open balance.
            bXNAHeader.RefNbr = ""
            bXHeader.ApplyTotal = 0
            bXHeader.DiscTotal = 0
            bXHeader.UnAppliedAmt = bOpenBal.amt
            bXNAHeader.OrigDocAmt = bOpenBal.amt

            MSet(cCuryApplAmt, "0")

            DispField(cNARefNbr)
            DispField(cUnappliedAmt)
            DispField(CApplyTotal)
            DispField(cOrigDocAmt)

            ' Only the first six characters of the reference are kept, e.g. "CM0000123" becomes
            ' "CM0000".
            If Len(Trim(RefNbr)) > 6 Then
                TmpRef = Strings.Left(Trim(RefNbr), 6)
            Else
                TmpRef = Trim(RefNbr)
            End If

            ' CustLine is reused here to hold the batch reference rather than the customer.
            CustLine = Trim(bXNAHeader.TranType) & TmpRef

            ' The field keeps only the bare reference, without the " | customer" part.
            ChkStrg = RefNbr

            ' The batch reference is the type and the (cut) number, e.g. "CM" and "CM002" give "CMCM002".
            ' cNARefNbr is enabled only for the write and is left disabled afterwards.
            Call SetProps(Me, cNARefNbr, cNARefNbr, "Enabled", True)
            serr1 = SetObjectValue(cNARefNbr, RTrim(CustLine))
            Call SetProps(Me, cNARefNbr, cNARefNbr, "Enabled", False)
        End If
    End Sub

    Private Sub cCuryApplAmt_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCuryApplAmt.ChkEvent
        'Validate the AppliedAmt() so that the Detail Apply does not exceed Header ApplyTotal

        Dim dAppliedAmtPur As Double
        ' Room left is the document amount less all applied amounts, plus this line's current
        ' amount. For example, document 500, total applied 300 with 100 on this line gives 300, so
        ' 350 is refused.
        Dim dRoomLeft As Double

        If bXNAHeader.Status = "P" Then
            MessBox("Cannot modify application for a Partially Released batch.", MsgBoxStyle.Exclamation, "System Message")
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        dRoomLeft = FPSub(bXNAHeader.OrigDocAmt, bXHeader.ApplyTotal, -32768)
        dRoomLeft = FPAdd(dRoomLeft, bXDetail.CuryApplAmt, -32768)
        If dRoomLeft < Val(ChkStrg) Then
            MessBox("Sum of applied amounts must not exceed the document balance.", MsgBoxStyle.Exclamation, "Warning")
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        dAppliedAmtPur = FPAdd(Val(ChkStrg), bXDetail.DiscAmt, -32768)  'Get the amt goin to go out in invc terms

        ' Payment plus existing discount may not exceed the invoice balance; Mess(217) reports it.
        If FPRnd(dAppliedAmtPur, -32768) > FPRnd(bXDetail.CuryDocBal, -32768) Then
            Mess(217)
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        If FPRnd(Val(ChkStrg), -32768) > FPRnd(bXDetail.CuryDocBal, -32768) Then
            MessBox("Amount applied is greater than the document balance.", MsgBoxStyle.Exclamation, "Warning")
            RetVal = RETURN_CANCEL
        Else
            ' Unapplied becomes the room left less the new entry, e.g. 300 room and 250 entered
            ' leaves 50.
            bXHeader.UnAppliedAmt = FPSub(dRoomLeft, Val(ChkStrg), -32768)
            bXDetail.TotApply = dAppliedAmtPur
            bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)
            DispFields(Me, PNULL, PNULL)
        End If

    End Sub

    ''' <summary>
    ''' Sets CustId before reloading, because the open-document query in LoadGrid and the import
    ''' lookup both read bXNAHeader.CustId. The label fields are blanked when the customer is not
    ''' found.
    ''' </summary>
    Private Sub cCustID_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCustId.ChkEvent

        'First Fetch the Customer record to get the value for Vend_Name field.
        serr1 = SqlFetch1(CSR_CUSTOMER, "select * from customer where custid = " & SParm(ChkStrg), bCustomer)

        If serr1 <> NOTFOUND Then
            lName.Text = bCustomer.Name
            lPhone.Text = bCustomer.BillPhone
        Else
            lName.Text = ""
            lPhone.Text = ""
        End If

        bXNAHeader.RefNbrToApply = ""

        bXNAHeader.CustId = Trim(ChkStrg)

        LoadGrid()
        LoadImport()

        DispFields(Me, PNULL, PNULL)

    End Sub

    ''' <summary>
    ''' Checks a new discount on the current line. Payment plus discount may not exceed the document
    ''' balance: balance 100 with 95 applied refuses a discount of 10. The discount alone may not
    ''' exceed the discount still available. On success the total and new balance are recomputed,
    ''' while the unapplied amount stays as it is.
    ''' </summary>
    Private Sub cDiscAmt_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cDiscAmt.ChkEvent

        Dim dDiscPur As Double

        If bXNAHeader.Status = "P" Then
            MessBox("Cannot modify application for a Partially Released batch.", MsgBoxStyle.Exclamation, "System Message")
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        dDiscPur = FPAdd(bXDetail.CuryApplAmt, Val(ChkStrg), -32768)
        If FPRnd(dDiscPur, -32768) > FPRnd(bXDetail.CuryDocBal, -32768) Then
            Mess(217)
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        If FPRnd(Val(ChkStrg), -32768) > FPRnd(bXDetail.CuryDiscBal, -32768) Then
            ' Reports the available discount balance with the message.
            Messf(15, bXDetail.CuryDiscBal, "", "", "", "", "")
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

        bXDetail.TotApply = dDiscPur
        bXDetail.NewDocBal = FPSub(bXDetail.CuryDocBal, bXDetail.TotApply, -32768)
        DispFields(Me, PNULL, PNULL)

        ' The value is kept; this only warns when the header date is later than the discount date.
        If Val(ChkStrg) > 0 And DateCmp(bXNAHeader.DocDate, bXDetail.DiscDate) > 0 Then
            Mess(12338)
        End If
    End Sub

    Private Sub cDocDate_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cDocDate.ChkEvent
        'Checks for Null value date
        If ChkStrg = "" Then
            MessBox("You must enter a Doc Date before you can Save.", MsgBoxStyle.Exclamation, "Warning")
            ' Returns focus to the date field so it can be entered.
            cDocDate.Focus()
            RetVal = RETURN_CANCEL
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Loads the batch header by number and sets up the screen from it. An open batch ("O") gets
    ''' handling "H", and any other status gets "N". The NP type shows the cash account fields,
    ''' editable only on an open batch, and clears the source document. Other types enable the
    ''' credit memo reference lookup and hide the cash fields. The grid and totals are then rebuilt.
    ''' </summary>
    Private Sub cNABatNbr_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cNABatNbr.ChkEvent

        serr1 = PVChkFetch1(PNULL, CSR_XNAHEADER, ChkStrg, bXNAHeader)
        If serr1 <> NOTFOUND Then
            If bXNAHeader.Status = "O" Then
                bXHeader.BatchHandling = "H"
            Else
                bXHeader.BatchHandling = "N"
            End If

            If Trim(bXNAHeader.TranType) = "NP" Then
                cCMRefNbr.PV = ""
                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", True)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
                SetProps(Me, cCashSub, cCashSub, "visible", True)
                SetProps(Me, cCashAcct, cCashAcct, "visible", True)
                SetProps(Me, lCashFields, lCashFields, "visible", True)
                If bXNAHeader.Status = "O" Then
                    SetProps(Me, cCashSub, cCashSub, "enabled", True)
                    SetProps(Me, cCashAcct, cCashAcct, "enabled", True)
                Else
                    SetProps(Me, cCashSub, cCashSub, "enabled", False)
                    SetProps(Me, cCashAcct, cCashAcct, "enabled", False)
                End If
                bSourceDoc.CopyClass(nSourceDoc)
                lFromCust.Text = ""
            Else
                ' Points the reference lookup at the closed-document query with the header
                ' customer and type as its parameters.
                cCMRefNbr.PV = Chr(34) & "XNAShowAllClosedDocsCustIDRef" & Chr(34) & ", " & Chr(34) & "bXNAHeader.CustID" & Chr(34) & "; 0; 0; 0; 0" & "," & Chr(34) & "bXNAHeader.CustID" & Chr(34) & "; 0; 0; 0; 0, " & Trim(bXNAHeader.TranType) & "; 0; 127; 0; 0,"

                ' Fetches a document of the saved source customer only to show that customer's id
                ' in the label.
                serr1 = SqlFetch1(CSR_ARDOC, "Select * from ardoc where CustID = '" & Replace(bXNAHeader.SrcDocCustID, "'", "''") & "'", bSourceDoc)

                lFromCust.Text = "From Customer: " & bSourceDoc.CustId

                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", False)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", True)
                SetProps(Me, cCashSub, cCashSub, "enabled", False)
                SetProps(Me, cCashAcct, cCashAcct, "enabled", False)
                SetProps(Me, cCashSub, cCashSub, "visible", False)
                SetProps(Me, cCashAcct, cCashAcct, "visible", False)
                SetProps(Me, lCashFields, lCashFields, "visible", False)

            End If

        End If

        ' Runs even when the batch was not found, using whatever CustId the header buffer holds.
        serr1 = SqlFetch1(CSR_CUSTOMER, "Customer_all " & SParm(bXNAHeader.CustId), bCustomer)

        If serr1 <> NOTFOUND Then
            lName.Text = bCustomer.Name
            lPhone.Text = bCustomer.BillPhone
        Else
            lName.Text = ""
            lPhone.Text = ""
        End If

        SetFieldsByStatus()

        ' Stores the entered number before LoadGrid, whose closed-batch query and detail matching
        ' use it; this also covers a new batch number.
        bXNAHeader.NABatNbr = Trim(ChkStrg)
        LoadGrid()

        DoTotals(bXNAHeader.OrigDocAmt)

        DispFields(Me, PNULL, PNULL)

    End Sub
    Private Sub cNABatNbr_DefaultEvent(ByVal OldValue As String, ByRef RetVal As Short) Handles cNABatNbr.DefaultEvent
        ' A new batch starts with the fields set by its (blank) status and the customer labels blank.
        SetFieldsByStatus()
        lName.Text = ""
        lPhone.Text = ""
    End Sub

End Class

' Helpers on the form for allocating reference numbers, writing log rows, cleaning up after a run,
' re-sorting the detail grid and locking or unlocking fields by header status. They share the
' form's record buffers (bXNASetup, bXNAHeader, bXNALog, bXDetail, bXDetailWork), the status
' variable serr1 and the ARPayment object. InsertXNALog and InsertXNALog_Quick take NABatNbr from
' bXNAHeader, so the header must be loaded first. SortGrid moves every grid line into a temporary
' memory array, sorts it there, and then copies the lines back.
Imports Solomon.Kernel
Imports Microsoft.Dynamics.SL.ObjectModel
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents SafOption1 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lCashFields As System.Windows.Forms.Label
    Public WithEvents cCashSub As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCashAcct As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Gives derived code read-only access to the m_IsInitializing backing flag.
    ''' </summary>
    Protected ReadOnly Property IsInitializing() As Boolean
        Get
            Return m_IsInitializing
        End Get
    End Property

    ''' <summary>
    ''' Hands out the next free NA reference number and saves it to the setup row. Returns Nothing
    ''' and saves nothing when the setup fetch returns NOTFOUND.
    ''' </summary>
    Private Function GetNextRefNbr() As String
        ' The VB6 FixedLengthString keeps exactly ten characters. "NA" plus an eight-character
        ' counter fills it.
        Dim sTmpRefNbr As New FixedLengthString(10)
        Dim iLen As Short
        Dim bGoodNbr As Boolean
        GetNextRefNbr = Nothing
        bGoodNbr = False

        serr1 = SqlFetch1(CSR_XNASETUP, "select * from xnasetup", bXNASetup)
        If serr1 <> NOTFOUND Then
            ' The counter width is the length of the trimmed stored value. For example, "12345"
            ' gives a width of 5, and a blank counter falls back to a width of 8.
            iLen = CShort(Len(Trim(bXNASetup.LastNARefNbr)))
            If iLen = 0 Then iLen = 8
            ' Each pass advances the counter before testing it. The loop exits only when a
            ' candidate is found in neither table, so the stored counter always ends on the number
            ' that is returned.
            Do While Not bGoodNbr
                IncrStrg(bXNASetup.LastNARefNbr, iLen, 1)
                ' For example, a counter of "00000042" gives the candidate "NA00000042".
                sTmpRefNbr.Value = "NA" & Trim(bXNASetup.LastNARefNbr)
                ' The candidate is the second parameter, with "%" passed ahead of it.
                serr1 = SqlFetch1(CSR_ARDOC, "ARDoc_Cpny_RefNbr " & VBTools.SParm("%") & VBTools.SParm(sTmpRefNbr.Value), sdoARDOC.bARDoc)
                ' A number is taken only when both the ARDoc lookup and the XNAHeader lookup
                ' return NOTFOUND; otherwise the loop steps on to the next value.
                If serr1 = NOTFOUND Then
                    ' The candidate is passed between two "%" parameters.
                    serr1 = SqlFetch1(CSR_XNAHEADERWork, "XNAHeader_RefNbr " & VBTools.SParm("%") & VBTools.SParm(sTmpRefNbr.Value) & VBTools.SParm("%"), bXNAHeaderWork)
                    If serr1 = NOTFOUND Then bGoodNbr = True
                End If
            Loop
            ' The setup row is written once, after the loop, inside a TranBeg/TranEnd pair.
            ' Numbers rejected along the way are skipped by the saved counter as well.
            GetNextRefNbr = sTmpRefNbr.Value
            TranBeg(-1)
            SUpdate1(CSR_XNASETUP, "xnaSetup", bXNASetup)
            TranEnd()
        End If
    End Function

    ''' <summary>
    ''' Logs a batch-level message with no customer or document. Those fields get "." placeholders.
    ''' The sLogDescr argument is only read, even though it is passed ByRef.
    ''' </summary>
    Private Sub InsertXNALog_Quick(ByRef sLogDescr As String)
        ' Resetting from nXNALog first stops values from the previous log row carrying into this
        ' one.
        bXNALog.CopyClass(nXNALog)
        SetTDSFields(bXNALog.Crtd_DateTime, bXNALog.Crtd_Prog, bXNALog.Crtd_User, bXNALog.LUpd_DateTime, bXNALog.LUpd_Prog, bXNALog.LUpd_User)
        bXNALog.CustId = "."
        bXNALog.LogDescr = sLogDescr
        bXNALog.NABatNbr = bXNAHeader.NABatNbr
        bXNALog.SolBatNbr = "."
        bXNALog.SolRefNbr = "."
        bXNALog.SolScreenId = "."
        TranBeg(-1)
        SInsert1(CSR_XNALOG, "XNALog", bXNALog)
        TranEnd()
    End Sub

    ''' <summary>
    ''' Logs a message tied to a customer and document. The batch number comes from whatever
    ''' bXNAHeader currently holds.
    ''' </summary>
    Private Sub InsertXNALog(ByVal sLogDescr As String, ByVal sCustId As String, ByVal sSolBatNbr As String, ByVal sSolRefNbr As String, ByVal sSolScreenId As String)
        bXNALog.CopyClass(nXNALog)
        SetTDSFields(bXNALog.Crtd_DateTime, bXNALog.Crtd_Prog, bXNALog.Crtd_User, bXNALog.LUpd_DateTime, bXNALog.LUpd_Prog, bXNALog.LUpd_User)

        bXNALog.CustId = sCustId
        bXNALog.LogDescr = sLogDescr
        bXNALog.NABatNbr = bXNAHeader.NABatNbr
        bXNALog.SolBatNbr = sSolBatNbr
        bXNALog.SolRefNbr = sSolRefNbr
        bXNALog.SolScreenId = sSolScreenId

        TranBeg(-1)
        SInsert1(CSR_XNALOG, "XNALog", bXNALog)
        TranEnd()
    End Sub
    ''' <summary>
    ''' Handles the three status values STARTUP, NOTFATAL and FATAL. Any other value does nothing.
    ''' Each handled case releases ARPayment and resets the status display with Status(-2, 0, "",
    ''' 0).
    ''' </summary>
    Private Sub CleanUp(ByRef sStatus As String)
        Select Case sStatus
            Case "STARTUP"
                ARPayment = Nothing
                Status(-2, 0, "", 0)
            Case "NOTFATAL"
                ' On NOTFATAL, the "Batch" delete and Quit are called on ARPayment while the
                ' reference still exists, before it is dropped.
                ARPayment.Delete("Batch")
                ARPayment.Quit()
                ARPayment = Nothing
                Status(-2, 0, "", 0)
            Case "FATAL"
                ' The two deletes for ProcessingBatNbr run only when a batch number has been
                ' recorded.
                If Trim(ProcessingBatNbr) <> "" Then
                    sql(CSR_XNADETAIL_D, "DeleteRefNbr " & VBTools.SParm(ProcessingBatNbr))
                    sql(CSR_XNADETAIL_D, "XNAApp_DeleteBatch " & VBTools.SParm(ProcessingBatNbr))
                End If
                ARPayment = Nothing
                Status(-2, 0, "", 0)
        End Select
    End Sub
    ''' <summary>
    ''' Re-sorts the grid lines by bXHeader.SortOrder. Each line's status is copied along with its
    ''' data, so line states survive the round trip through the temporary array.
    ''' </summary>
    Private Sub SortGrid()
        Dim MaintFlg As Short
        Dim Stat As Short
        Dim MOrd As Short

        ' The temporary array is bound to bXDetailWork, so rows must pass through that buffer on
        ' the way in and out.
        MOrd = VBTools.MOpen(True, bXDetailWork, PNULL, PNULL, PNULL)
        serr1 = MFirst(iMemOrdDet, MaintFlg)
        MDisplay(iMemOrdDet)
        While serr1 = DBSUCCESS
            Stat = MGetLineStatus(iMemOrdDet)
            ' Copies the current grid row into the work buffer so MInsert stores it in the
            ' temporary array.
            bXDetailWork.CopyClass(bXDetail)
            MInsert(MOrd)
            MSetLineStatus(MOrd, Stat)
            serr1 = MNext(iMemOrdDet, MaintFlg)
        End While

        'Build keys
        Select Case bXHeader.SortOrder
            Case "D"
                ' The two-key orders (D, R, T) sort by customer first and then by due date,
                ' reference or document type. Key lengths come from the buffer's property lengths,
                ' so they follow the field sizes.
                MKeyOffset(MOrd, 0, bXDetailWork, 104, 0, bXDetailWork.GetPropertyLength("CustId"), True)
                MKeyOffset(MOrd, 1, bXDetailWork, 144, 3, bXDetailWork.GetPropertyLength("DueDate"), True)
            Case "R"
                MKeyOffset(MOrd, 0, bXDetailWork, 104, 0, bXDetailWork.GetPropertyLength("CustId"), True)
                MKeyOffset(MOrd, 1, bXDetailWork, 216, 0, bXDetailWork.GetPropertyLength("RefNbr"), True)
            Case "T"
                MKeyOffset(MOrd, 0, bXDetailWork, 104, 0, bXDetailWork.GetPropertyLength("CustId"), True)
                MKeyOffset(MOrd, 1, bXDetailWork, 140, 0, bXDetailWork.GetPropertyLength("DocType"), True)
            Case "A"
                ' The single-key orders A, F, C and Z sort by due date, reference, document type
                ' or description alone. Any other SortOrder adds no key.
                MKeyOffset(MOrd, 0, bXDetailWork, 144, 3, bXDetailWork.GetPropertyLength("DueDate"), True)
            Case "F"
                MKeyOffset(MOrd, 0, bXDetailWork, 216, 0, bXDetailWork.GetPropertyLength("RefNbr"), True)
            Case "C"
                MKeyOffset(MOrd, 0, bXDetailWork, 140, 0, bXDetailWork.GetPropertyLength("DocType"), True)
            Case "Z"
                MKeyOffset(MOrd, 0, bXDetailWork, 276, 0, bXDetailWork.GetPropertyLength("DocDesc"), True)
        End Select

        MSort(MOrd)
        ' The grid array is cleared before the sorted rows are copied back, so no line appears
        ' twice.
        MClear(iMemOrdDet)
        MDisplay(iMemOrdDet)
        serr1 = MFirst(MOrd, MaintFlg)
        While serr1 = DBSUCCESS
            Stat = MGetLineStatus(MOrd)
            ' Reverses the earlier copy so MInsert adds the sorted row to the grid array.
            bXDetail.CopyClass(bXDetailWork)
            MInsert(iMemOrdDet)
            MSetLineStatus(iMemOrdDet, Stat)
            serr1 = MNext(MOrd, MaintFlg)
        End While
        ' Moves back to the first line and redisplays the grid, so the screen shows the new order
        ' from the top.
        serr1 = MFirst(iMemOrdDet, MaintFlg)
        MDisplay(iMemOrdDet)
        MClose(MOrd)
    End Sub
    ''' <summary>
    ''' Sets which fields and buttons can be used based on bXNAHeader.Status. "C" locks every entry
    ''' field and disables button 6. "P" locks the same fields except batch handling, disables
    ''' button 4 and enables button 6. Any other status unlocks the fields.
    ''' </summary>
    Private Sub SetFieldsByStatus()

        If bXNAHeader.Status = "C" Then
            SetButton(6, -1, False)
            SetProps(Me, cCustId, cCustId, "enabled", False)
            SetProps(Me, cNARefNbr, cNARefNbr, "enabled", False)
            SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", False)
            SetProps(Me, cDocDate, cDocDate, "enabled", False)
            SetProps(Me, cPerPost, cPerPost, "enabled", False)
            SetProps(Me, cBatchHandling, cBatchHandling, "enabled", False)
            SetProps(Me, cType_Renamed, cType_Renamed, "enabled", False)
            SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
            MSetProp(cCuryApplAmt, "enabled", False)
        ElseIf bXNAHeader.Status = "P" Then
            SetProps(Me, cCustId, cCustId, "enabled", False)
            SetProps(Me, cNARefNbr, cNARefNbr, "enabled", False)
            SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", False)
            SetProps(Me, cDocDate, cDocDate, "enabled", False)
            SetProps(Me, cPerPost, cPerPost, "enabled", False)
            SetProps(Me, cBatchHandling, cBatchHandling, "enabled", True)
            SetProps(Me, cType_Renamed, cType_Renamed, "enabled", False)
            SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
            MSetProp(cCuryApplAmt, "enabled", False)
            SetButton(4, -1, False)
            SetButton(6, -1, True)
        Else

            SetProps(Me, cCustId, cCustId, "enabled", True)
            SetProps(Me, cNARefNbr, cNARefNbr, "enabled", True)
            ' With TranType "NP" or blank, the amount and NARefNbr are enabled and NARefNbr is
            ' marked with blankerr, while cCMRefNbr is disabled. Any other type, such as "CM",
            ' gives the reverse.
            If Trim(bXNAHeader.TranType) = "NP" Or Trim(bXNAHeader.TranType) = "" Then
                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", True)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", True)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", True)
                SetProps(Me, cNARefNbr, cNARefNbr, "blankerr", True)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", False)
            Else
                SetProps(Me, cOrigDocAmt, cOrigDocAmt, "enabled", False)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", False)
                SetProps(Me, cNARefNbr, cNARefNbr, "enabled", False)
                SetProps(Me, cNARefNbr, cNARefNbr, "blankerr", False)
                SetProps(Me, cCMRefNbr, cCMRefNbr, "enabled", True)
            End If
            SetProps(Me, cDocDate, cDocDate, "enabled", True)
            SetProps(Me, cPerPost, cPerPost, "enabled", True)
            SetProps(Me, cBatchHandling, cBatchHandling, "enabled", True)
            SetProps(Me, cType_Renamed, cType_Renamed, "enabled", True)
            MSetProp(cCuryApplAmt, "enabled", True)
            SetButton(6, -1, True)
        End If
        ' cNABatNbr is enabled under every status. DispFields then refreshes the screen.
        SetProps(Me, cNABatNbr, cNABatNbr, "enabled", True)
        DispFields(Me, PNULL, PNULL)
    End Sub
End Class

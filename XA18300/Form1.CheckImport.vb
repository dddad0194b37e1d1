' Applies an imported check to open documents and exposes two form event handlers. ProcessCheck
' writes the check number and amount into screen fields, then opens a transaction and walks every
' open import line for the customer and check. For each line it scans the memory-array rows for
' the document being paid, writes the applied and discount amounts on the first match, and marks
' the import line applied or in error. Form1_Shown prepares the template dialog once the form
' appears.
Option Strict Off
Imports Solomon.Kernel

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "QuickPrint Event"

    Public Delegate Sub QuickPrintEventHandler(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
#End Region

    Sub ProcessCheck(ByVal CustID As String, ByVal CheckNo As String, ByVal CheckAmt As Double)
        Dim iret As Short

        ' These fields are set before the transaction begins, so they hold the check values even
        ' when no open import lines exist.
        SetObjectValue(cNARefNbr, CheckNo)
        SetObjectValue(cOrigDocAmt, CheckAmt)

        Dim SQLStr As String
        Dim bARMatch, bCustMatch As Boolean
        Dim iRow As Integer
        Dim bAppliedAny As Boolean

        SQLStr = "select * from xnaimport where nacustid = " & SParm(CustID) & " and checknbr = " & SParm(CheckNo) & " and status = 'O'"

        TranBeg(-1)

        serr1 = SqlFetch1(Csr_XNAIMPORT2, SQLStr, sdoXNAIMPORT.bxnaimport)

        If serr1 <> NOTFOUND Then
            Do

                bAppliedAny = False

                ' The current grid row is saved and restored after the scan, so the row the user
                ' sees doesn't move.
                iRow = MGetRowNum(iMemOrdDet)

                Dim MaintFlg As Integer

                iret = MFirst(iMemOrdDet, MaintFlg)

                If iret <> NOTFOUND Then
                    Do

                        bARMatch = False
                        bCustMatch = False

                        ' Both the document reference and its customer must agree, so one
                        ' reference number under another customer is skipped.
                        If sdoXNAIMPORT.bxnaimport.ApplyToDoc = bXDetail.RefNbr Then
                            bARMatch = True
                        End If

                        If sdoXNAIMPORT.bxnaimport.ApplyToDocCustID = bXDetail.CustId Then
                            bCustMatch = True
                        End If

                        If bARMatch And bCustMatch Then
                            SetObjectValue(cCuryApplAmt, sdoXNAIMPORT.bxnaimport.ApplyAmt)

                            ' A zero or negative discount leaves the discount field unchanged.
                            If sdoXNAIMPORT.bxnaimport.DiscAmt > 0 Then
                                SetObjectValue(cDiscAmt, sdoXNAIMPORT.bxnaimport.DiscAmt)
                            End If

                            iret = MUpdate(iMemOrdDet)

                            bAppliedAny = True
                        End If

                        ' The scan stops at the first match, so an import line applies to at most
                        ' one grid row.
                        iret = MNext(iMemOrdDet, MaintFlg)
                    Loop Until iret = NOTFOUND Or bAppliedAny

                    iret = MSetRow(iMemOrdDet, iRow)
                    iret = MDisplay(iMemOrdDet)
                End If

                If bAppliedAny Then
                    sdoXNAIMPORT.bxnaimport.NABatNbr = bXNAHeader.NABatNbr
                    sdoXNAIMPORT.bxnaimport.Status = "A"
                Else
                    sdoXNAIMPORT.bxnaimport.Status = "E"
                    sdoXNAIMPORT.bxnaimport.ApplyError = "Document not found - no application made."
                End If

                iret = SUpdate1(Csr_XNAIMPORT2, "XNAIMPORT", sdoXNAIMPORT.bxnaimport)

                ' The outer loop tests the result of this fetch, not the update, so it ends when
                ' no further open line is returned.
                iret = SFetch1(Csr_XNAIMPORT2, sdoXNAIMPORT.bxnaimport)

            Loop While iret <> NOTFOUND

            ' The header is marked only when at least one open line was fetched.
            Sql(Csr_XNAIMPORTHDR, "update xnaimporthdr set status = 'P' where CheckNbr = " & SParm(CheckNo) & " and NACustID = " & SParm(CustID))
        End If

        ' Ended whether or not any open lines were found.
        TranEnd()

        MClear(imemspread2)
        iret = MDisplay(imemspread2)

    End Sub

    Private Sub frmNAHeader_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmNAHeader.Enter
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If IS_AppServer() Then
            SendMessage_to_SWim(Me.Handle.ToInt32, 37396, 0, 0)
        End If

        ' Levels must be copied before Localize runs.
        DynamicsSLTemplateDialog.Application_Levels = Update1.Levels

        DynamicsSLTemplateDialog.Localize()

    End Sub

End Class

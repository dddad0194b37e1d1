Imports Xunit

''' <summary>XA18300's release: a batch saved with batch handling "R" goes into AR through the host's
''' payment application screen (and, for a credit, its document screen), driven from code.</summary>
Public Class ReleaseScreenTests
    ''' <summary>
    ''' Joins each row's values with one space, so a row compares as one string; Rows trims each
    ''' value's trailing blanks, so an empty field still leaves its separator, as in "O " for status
    ''' O and a blank ARBatNbr.
    ''' </summary>
    Private Shared Function Lines(ByVal text As String, ParamArray values As Object()) As List(Of String)
        Return Rows(text, values).Select(Function(r) String.Join(" ", r)).ToList()
    End Function

    ''' <summary>A new batch for P1 applying amounts to C1's INV001 (grid row 0) and C2's INV002 (row 2), saved to release.</summary>
    Private Shared Sub Release(ByVal tranType As String, ByVal amounts As String(), Optional ByVal before As Action(Of Form) = Nothing, Optional ByVal after As Action(Of Form) = Nothing)
        Run(Sub()
                Dim f = PaymentScreenTests.NewBatch()
                ' "NP" fills the check number and the amount received; any other type is typed as
                ' the transaction type and draws on C1's credit memo CM001 instead.
                If tranType = "NP" Then
                    Type(f, "cNARefNbr", "CHK1")
                    ' 65 is the total received: in the NP test 40 and 20.70 are applied, and the
                    ' 4.30 left becomes P1's unapplied payment.
                    Type(f, "cOrigDocAmt", "65")
                Else
                    Type(f, "cType_Renamed", tranType)
                    Type(f, "cCMRefNbr", "CM001 | C1")
                End If
                ' amounts needs at least two entries, typed as text into the two invoice rows.
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", amounts(0))
                TypeCell(f, "Spread1", 2, "cCuryApplAmt", amounts(1))
                Type(f, "cBatchHandling", "R")
                ' before runs once every field is filled but before Save, so a test can set a grid
                ' cell or change the database just ahead of the release; after runs once Save
                ' returns, while the form is still open, since Run disposes forms only after the
                ' steps end.
                If before IsNot Nothing Then before(f)
                Press(f, "Save")
                If after IsNot Nothing Then after(f)
            End Sub)
    End Sub

    ''' <summary>INV002 (21.60, discount balance 0.90) is paid in full, 20.70 with the 0.90 discount: closed at 0.</summary>
    <Fact> Public Sub AnNPBatchReleasesAPaymentPerChildAndTheUnappliedRest()
        PaymentScreenTests.StoreAccounts()
        ' Sets INV002 so that 20.70 applied plus the 0.90 discount equals 21.60 and leaves nothing
        ' owed.
        Sql("UPDATE ARDoc SET OrigDocAmt = 21.6, CuryDocBal = 21.6, CuryDiscBal = 0.9 WHERE RefNbr = 'INV002'")
        Release("NP", {"40", "20.70"}, Sub(f) TypeCell(f, "Spread1", 2, "cDiscAmt", "0.90"))
        Dim h = Rows("SELECT Status, ARBatNbr FROM XNAHeader WHERE NABatNbr = '000101'").Single()
        Assert.Equal("C", h(0))
        ' Each child's payment takes the reference NCHK1 and a balance of 0, while P1's own
        ' payment keeps the rest, 65 - 40 - 20.70 = 4.30, as both amount and balance.
        Assert.Equal({"C1 PA NCHK1 40 0 1", "C2 PA NCHK1 20.7 0 1", "P1 PA CHK1 4.3 4.3 1"}, Lines("SELECT CustId, DocType, RefNbr, OrigDocAmt, CuryDocBal, Rlsed FROM ARDoc WHERE BatNbr = @0 ORDER BY CustId", h(1)))
        ' The payment reference NCHK1 is stored in ARTran's SiteId column.
        Assert.Equal({"C1 NCHK1 INV001 40", "C2 NCHK1 INV002 20.7"}, Lines("SELECT CustId, RefNbr, SiteId, CuryTranAmt FROM ARTran WHERE BatNbr = @0 ORDER BY CustId", h(1)))
        Assert.Equal({"INV001 0 0 0", "INV002 0 0 0"}, Lines("SELECT RefNbr, CuryDocBal, CuryDiscBal, OpenDoc FROM ARDoc WHERE RefNbr IN ('INV001', 'INV002') ORDER BY RefNbr"))
        Assert.Equal({"INV001 C NCHK1", "INV002 C NCHK1"}, Lines("SELECT RefNbr, Status, ARRefNbr FROM XNADetail WHERE NABatNbr = '000101' ORDER BY RefNbr"))
        ' The children's payments are logged before P1's unapplied payment; log lines with no
        ' customer end in the space left by a blank CustId.
        Assert.Equal({"Start creating Payment Application ", "Begin creating Payment Document C1", "End creating Payment Document C1",
                      "Begin creating Payment Document C2", "End creating Payment Document C2", "Begin creating a new Unapplied Payment P1",
                      "End creating a new Unapplied Payment P1", "End creating Payment Document P1", "End Release Process "},
                     Lines("SELECT LogDescr, CustId FROM XNALog WHERE NABatNbr = '000101' ORDER BY LogId"))
    End Sub

    <Fact> Public Sub ACMBatchReleasesADebitMemoThenThePaymentsAndTheMemosApplication()
        PaymentScreenTests.StoreAccounts()
        ' 20 and 15 applied make 35, the amount of the debit memo raised for C1 and of the CM line
        ' that carries it.
        Release("CM", {"20", "15"})
        Dim h = Rows("SELECT Status, ARBatNbr FROM XNAHeader WHERE NABatNbr = '000101'").Single()
        Assert.Equal("C", h(0))
        Assert.Equal({"C1 NA00000041 35 0 1 NA000101-CMCM001"}, Lines("SELECT CustId, RefNbr, OrigDocAmt, CuryDocBal, Rlsed, DocDesc FROM ARDoc WHERE DocType = 'DM' AND CustId = 'C1'"))
        Assert.Equal({"C1 PA NA00000042 20 0", "C2 PA NA00000043 15 0"}, Lines("SELECT CustId, DocType, RefNbr, OrigDocAmt, CuryDocBal FROM ARDoc WHERE BatNbr = @0 ORDER BY CustId", h(1)))
        ' CM001 is used up to a balance of 0.
        Assert.Equal({"CM001 0", "INV001 20", "INV002 15"}, Lines("SELECT RefNbr, CuryDocBal FROM ARDoc WHERE RefNbr IN ('CM001', 'INV001', 'INV002') ORDER BY RefNbr"))
        Assert.Equal({"CM CM001 DM NA00000041 35"}, Lines("SELECT TranType, RefNbr, CostType, SiteId, CuryTranAmt FROM ARTran WHERE BatNbr = @0 AND TranType = 'CM'", h(1)))
        Assert.Equal({"INV001 C NA00000042", "INV002 C NA00000043"}, Lines("SELECT RefNbr, Status, ARRefNbr FROM XNADetail WHERE NABatNbr = '000101' ORDER BY RefNbr"))
        Dim log = Lines("SELECT LogDescr FROM XNALog WHERE NABatNbr = '000101' ORDER BY LogId")
        ' The debit memo is created and logged before the payment application starts.
        Assert.Equal({"Begin creating Debit Memo", "End creating Debit Memo", "Start creating Payment Application"}, log.Take(3))
        Assert.Contains(log, Function(l) l.StartsWith("Begin creating Application Document to Cancel"))
    End Sub

    <Fact> Public Sub AnInvoiceThatCanNoLongerBePaidDeletesThePaymentBatch()
        PaymentScreenTests.StoreAccounts()
        ' The before step closes INV002 in the database only after the grid is filled, so the
        ' release meets it as unpayable when it reaches C2.
        Release("NP", {"40", "20"}, Sub(f) Sql("UPDATE ARDoc SET OpenDoc = 0 WHERE RefNbr = 'INV002'"),
                Sub(f)
                    ' The unpaid line is not marked closed with a payment reference.
                    Dim line = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").Memory.Rows.Select(Function(r) r.Values(0)).Single(Function(b) CStr(b.GetField("RefNbr")).Trim() = "INV002")
                    Assert.Equal({"", ""}, {CStr(line.GetField("Status")).Trim(), CStr(line.GetField("ARRefNbr")).Trim()})
                End Sub)
        ' The header stays open ("O") and keeps no AR batch number.
        Assert.Equal({"O "}, Lines("SELECT Status, ARBatNbr FROM XNAHeader WHERE NABatNbr = '000101'"))
        ' C1's payment was saved into the AR batch before C2's invoice was looked for, then deleted with the batch.
        Dim log = Lines("SELECT LogDescr, CustId FROM XNALog WHERE NABatNbr = '000101' ORDER BY LogId")
        ' Skip(2) passes the first two log rows; C2's invoice is the point where the release
        ' stops.
        Assert.Equal({"End creating Payment Document C1", "Begin creating Payment Document C2", "Invoice could not be paid: INV002 C2"}, log.Skip(2).Take(3))
        ' No payment of P1, C1 or C2 is left, C1's included, though it had been saved.
        Assert.Empty(Rows("SELECT * FROM ARDoc WHERE DocType = 'PA' AND CustId IN ('P1', 'C1', 'C2')"))
        Assert.Empty(Rows("SELECT * FROM ARTran WHERE RefNbr = 'NCHK1'"))
    End Sub

    <Fact> Public Sub ACMBatchWithNothingAppliedIsRefused()
        PaymentScreenTests.StoreAccounts()
        ' Both amounts are zero, so nothing is applied and the release is refused.
        Release("CM", {"0", "0"})
        Assert.Contains(Dialogs, Function(d) d.Contains("Amount applied cannot be zero"))
        ' Nothing is released: the header stays open and no debit memo exists for C1.
        Assert.Equal({"O"}, Lines("SELECT Status FROM XNAHeader WHERE NABatNbr = '000101'"))
        Assert.Empty(Rows("SELECT * FROM ARDoc WHERE DocType = 'DM' AND CustId = 'C1'"))
    End Sub
End Class

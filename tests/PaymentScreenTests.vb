Imports Xunit

''' <summary>XA18300, national account payment application: batches that apply one check or credit
''' across the open documents of a national account's customers.</summary>
Public Class PaymentScreenTests
    ''' <summary>A parent P1 with children C1 and C2, their open invoices, and the setups.</summary>
    Friend Shared Sub StoreAccounts()
        ' These tables are emptied entirely, so each setup table holds only the one row inserted
        ' below.
        For Each t In {"XNASetup", "ARSetup", "GLSetup", "CASetup", "CashAcct", "AcctSub", "XNALog"}
            Sql("DELETE FROM " & t)
        Next
        For Each t In {"Customer", "ARDoc", "ARTran", "XNAHeader"}
            ' C2NORTH is included because the source-document test stores a credit memo for it.
            Sql("DELETE FROM " & t & " WHERE CustId IN ('P1', 'C1', 'C2', 'C2NORTH')")
        Next
        Sql("DELETE FROM XNACustP WHERE PrimaryCustId = 'P1'")
        Sql("DELETE FROM XNACustS WHERE PrimaryCustId = 'P1'")
        ' 000050 is the stored open batch and 000101 is the number the next save receives, so
        ' lines of both are cleared.
        Sql("DELETE FROM XNADetail WHERE NABatNbr IN ('000050', '000101')")
        ' With LastNABatNbr at 000100, the first batch saved gets 000101.
        Sql("INSERT INTO XNASetup (LastNABatNbr, LastNARefNbr, SSYH1, SSYH2) VALUES ('000100', '00000040', '1400', '01-000')")
        ' ChkAcct and ChkSub become the cash account and sub shown on a new batch.
        Sql("INSERT INTO ARSetup (ChkAcct, ChkSub, CurrPerNbr, PASortDflt) VALUES ('1010', '01-000', '202612', 'R')")
        ' ValidateAcctSub 0 leaves account/sub validation off. The cash-sub test sets it to -1.
        Sql("INSERT INTO GLSetup (CpnyId, ValidateAcctSub) VALUES ('NA10', 0)")
        Sql("INSERT INTO Customer (CustId, Name, BillPhone) VALUES ('P1', 'Parent Stores', '555-0100'), ('C1', 'Child One', ''), ('C2', 'Child Two', '')")
        Sql("INSERT INTO XNACustP (PrimaryCustId) VALUES ('P1')")
        Sql("INSERT INTO XNACustS (PrimaryCustId, SecondaryCustId) VALUES ('P1', 'C1'), ('P1', 'C2')")
        ' Six documents are stored. INV001 is C1's, 40, due Dec 1. INV002 is C2's, 30 with
        ' discount balance 2, due Dec 20. INV003 is C1's, 25, due Nov 1. INV004 and INV005 are
        ' kept out of the grid by the rows below. CM001 is a credit memo that never appears among
        ' the asserted lines.
        Sql("INSERT INTO ARDoc (CpnyID, CustId, DocType, RefNbr, DocDesc, DocDate, DueDate, OrigDocAmt, CuryDocBal, CuryDiscBal, Rlsed, OpenDoc) VALUES " &
            "('NA10', 'C1', 'IN', 'INV001', 'Store supplies', '2026-11-01', '2026-12-01', 40, 40, 0, 1, 1), " &
            "('NA10', 'C2', 'IN', 'INV002', 'Freight', '2026-11-05', '2026-12-20', 30, 30, 2, 1, 1), " &
            "('NA10', 'C1', 'IN', 'INV003', 'Store supplies', '2026-10-01', '2026-11-01', 25, 25, 0, 1, 1), " &
            "('NA10', 'C2', 'IN', 'INV004', 'Paid, not released', '2026-11-05', '2026-12-05', 10, 10, 0, 1, 1), " &
            "('NA10', 'C2', 'IN', 'INV005', 'In another batch', '2026-11-05', '2026-12-05', 15, 15, 0, 1, 1), " &
            "('NA10', 'C1', 'CM', 'CM001', 'Credit', '2026-11-05', '2026-12-05', 35, 35, 0, 1, 1)")
        ' An unreleased payment row whose SiteId and CostType hold INV004 and IN. The new-batch
        ' test expects INV004 to be left out of the grid.
        Sql("INSERT INTO ARTran (CustId, RefNbr, TranType, SiteId, CostType, Rlsed) VALUES ('C2', 'PAY9', 'PA', 'INV004', 'IN', 0)")
        ' Open batch 000050 applies 15 to INV005 under reference CHK50. The grid, reference,
        ' closed-batch and delete tests all rely on it.
        Sql("INSERT INTO XNAHeader (NABatNbr, CpnyId, CustId, Status, TranType, RefNbr, OrigDocAmt) VALUES ('000050', 'NA10', 'P1', 'O', 'NP', 'CHK50', 15)")
        Sql("INSERT INTO XNADetail (NABatNbr, CustId, DocType, RefNbr, CuryApplAmt) VALUES ('000050', 'C2', 'IN', 'INV005', 15)")
    End Sub

    Private Shared Function Column(ByVal f As Form, ByVal name As String) As List(Of String)
        Dim v = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View
        ' Only rows with a reference number are kept, so the trailing blank row is skipped. The
        ' value is read by column name.
        Return v.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("cRefNbr").Value) <> "").Select(Function(r) CStr(r.Cells(name).Value)).ToList()
    End Function

    ''' <summary>Opens the screen on a new batch for the parent P1.</summary>
    Friend Shared Function NewBatch() As Form
        Dim f = OpenScreen("XA18300")
        ' New clears the screen, and entering P1 then loads the parent's details and its account's
        ' open invoices.
        Press(f, "New")
        Type(f, "cCustId", "P1")
        Return f
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal button As String)
        Find(Of Button)(f, button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Sub SelectLine(ByVal f As Form, ByVal row As Integer)
        Dim v = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View
        ' Making the applied-amount cell of a row current selects that line, which Auto Apply then
        ' acts on.
        v.CurrentCell = v.Rows(row).Cells("cCuryApplAmt")
        Application.DoEvents()
    End Sub

    <Fact> Public Sub NewBatchShowsTheParentAndTheOpenInvoicesOfItsAccount()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Assert.Equal({"Parent Stores", "555-0100"}, {Find(Of Label)(f, "lName").Text, Find(Of Label)(f, "lPhone").Text})
                ' INV004 has an unreleased payment and INV005 is in batch 000050.
                Assert.Equal({"INV001", "INV003", "INV002"}, Column(f, "cRefNbr"))
                Assert.Equal({"C1", "C1", "C2"}, Column(f, "cCustid1"))
                ' A new batch defaults to type NP and status O, with the cash account and sub from
                ' ARSetup.
                Assert.Equal({"NP", "O", "1010", "01-000"}, {Shown(f, "cType_Renamed"), Shown(f, "cStatus"), Shown(f, "cCashAcct"), Shown(f, "cCashSub")})
            End Sub)
    End Sub

    <Fact> Public Sub SaveWritesTheBatchWithItsNextNumberAndEnteringItShowsItAgain()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cNARefNbr", "CHK1")
                Type(f, "cOrigDocAmt", "60")
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", "40")
                ' Row 0 is INV001 and row 2 is INV002, so 40 + 20 applies the whole 60 and leaves
                ' 0 unapplied.
                TypeCell(f, "Spread1", 2, "cCuryApplAmt", "20")
                Press(f, "Save")
                Assert.Equal("000101", Shown(f, "cNABatNbr"))
                Press(f, "New")
                Type(f, "cNABatNbr", "000101")
                Assert.Equal({"P1", "CHK1", "60.00", "60.00", "0.00"}, {Shown(f, "cCustId"), Shown(f, "cNARefNbr"), Shown(f, "cOrigDocAmt"), Shown(f, "CApplyTotal"), Shown(f, "cUnappliedAmt")})
                ' INV003, applied nothing, still shows as a line when the batch is loaded again.
                Assert.Equal({"40.00", "0.00", "20.00"}, Column(f, "cCuryApplAmt"))
            End Sub)
        ' Saving advanced the setup's last batch number to the one just used.
        Assert.Equal("000101", Rows("SELECT LastNABatNbr FROM XNASetup").Single()(0))
        ' The last column is a comparison, 1 when the created and updated stamps are equal and
        ' nonzero.
        Dim h = Rows("SELECT CustId, RefNbr, OrigDocAmt, Status, TranType, CashAcct, CRTD_User, LUPD_User, CRTD_DateTime = LUPD_DateTime AND CRTD_DateTime > 0 FROM XNAHeader WHERE NABatNbr = '000101'").Single()
        Assert.Equal({"P1", "CHK1", "60", "O", "NP", "1010", "SYSADMIN", "SYSADMIN", "1"}, h)
        ' Only lines with an applied amount are saved, so INV003 has no detail row.
        Assert.Equal({"C1 INV001 40", "C2 INV002 20"}, Rows("SELECT CustId, RefNbr, CuryApplAmt FROM XNADetail WHERE NABatNbr = '000101' ORDER BY RefNbr").Select(Function(r) String.Join(" ", r)))
    End Sub

    <Fact> Public Sub AClosedBatchShowsItsSavedLinesAndLocksItsFields()
        StoreAccounts()
        ' Closing the stored batch shows its saved line instead of the account's open documents.
        Sql("UPDATE XNAHeader SET Status = 'C' WHERE NABatNbr = '000050'")
        Run(Sub()
                Dim f = OpenScreen("XA18300")
                Type(f, "cNABatNbr", "000050")
                Assert.Equal({"INV005"}, Column(f, "cRefNbr"))
                Assert.Equal({"15.00"}, Column(f, "cCuryApplAmt"))
                Assert.Equal({"C", "15.00"}, {Shown(f, "cStatus"), Shown(f, "CApplyTotal")})
                Assert.False(Find(Of Control)(f, "cCustId").Enabled)
                Assert.False(Find(Of Control)(f, "cOrigDocAmt").Enabled)
                Assert.True(Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View.Columns("cCuryApplAmt").ReadOnly)
                ' The closed batch cannot be edited or saved.
                Assert.False(Find(Of Button)(f, "tbSave").Enabled)
            End Sub)
    End Sub

    <Fact> Public Sub DeleteRemovesAnOpenBatchWithItsLines()
        StoreAccounts()
        Run(Sub()
                Dim f = OpenScreen("XA18300")
                Type(f, "cNABatNbr", "000050")
                Press(f, "Delete")
            End Sub)
        ' The delete removes the header and its detail rows together.
        Assert.Empty(Rows("SELECT * FROM XNAHeader WHERE NABatNbr = '000050'"))
        Assert.Empty(Rows("SELECT * FROM XNADetail WHERE NABatNbr = '000050'"))
    End Sub

    <Fact> Public Sub AReferenceInUseIsRefused()
        StoreAccounts()
        ' CHK9 is already a released payment of P1, and CHK50 is the reference of batch 000050.
        ' Both are refused.
        Sql("INSERT INTO ARDoc (CpnyID, CustId, DocType, RefNbr, Rlsed) VALUES ('NA10', 'P1', 'PA', 'CHK9', 1)")
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cNARefNbr", "CHK9")
                Assert.Equal("", Shown(f, "cNARefNbr"))
                Type(f, "cNARefNbr", "CHK50")
                Assert.Equal("", Shown(f, "cNARefNbr"))
                ' Each refusal raised one "already in use" message.
                Assert.Equal(2, Dialogs.Where(Function(d) d.Contains("already in use")).Count())
                Type(f, "cNARefNbr", "CHK10")
                Assert.Equal("CHK10", Shown(f, "cNARefNbr"))
            End Sub)
    End Sub

    <Fact> Public Sub UnregisteredAnAmountOver100IsRefused()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cOrigDocAmt", "150")
                ' The unregistered limit is 100, so 150 resets both the amount and the unapplied
                ' amount to zero.
                Assert.Equal({"0.00", "0.00"}, {Shown(f, "cOrigDocAmt"), Shown(f, "cUnappliedAmt")})
                Assert.Contains("maximum payment of $100", Dialogs.Last())
                Type(f, "cOrigDocAmt", "100")
                ' Exactly 100 is accepted and becomes the unapplied amount.
                Assert.Equal({"100.00", "100.00"}, {Shown(f, "cOrigDocAmt"), Shown(f, "cUnappliedAmt")})
            End Sub)
    End Sub

    <Fact> Public Sub TheCashSubIsCheckedAgainstGLAndCashSetup()
        StoreAccounts()
        ' -1 turns the account/sub check on.
        Sql("UPDATE GLSetup SET ValidateAcctSub = -1")
        Sql("INSERT INTO AcctSub (Account, CpnyID, SubAccount) VALUES ('1010', 'NA10', '01-000'), ('1010', 'NA10', '02-000')")
        Sql("INSERT INTO CASetup (SetupId) VALUES ('CA')")
        ' 01-000 is both defined and a cash account. 03-000 is a cash account but undefined, and
        ' 02-000 is defined but not a cash account.
        Sql("INSERT INTO CashAcct (BankAcct, BankSub, CpnyID) VALUES ('1010', '01-000', 'NA10'), ('1010', '03-000', 'NA10')")
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cCashSub", "03-000")
                Assert.Contains("Account/Sub combination is not defined", Dialogs.Last())
                Type(f, "cCashSub", "02-000")
                ' A defined sub that is not a cash account is refused while CASetup has a row.
                Assert.Contains("Cash Manager is active", Dialogs.Last())
                ' After both refusals the sub goes back to the ARSetup default 01-000.
                Assert.Equal("01-000", Shown(f, "cCashSub"))
            End Sub)
    End Sub

    <Fact> Public Sub TheDocumentDateIsRequired()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cDocDate", "")
                Assert.Contains("You must enter a Doc Date", Dialogs.Last())
                ' A blank date is refused and reset to today, formatted MM/dd/yyyy with the
                ' invariant culture.
                Assert.Equal(Date.Today.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), Shown(f, "cDocDate"))
            End Sub)
    End Sub

    <Fact> Public Sub ASourceDocumentSetsTheAmountFromItsOpenBalance()
        StoreAccounts()
        ' PAY1 is C2's payment with balance 12. CM002 belongs to C2NORTH, which is not one of P1's
        ' children.
        Sql("INSERT INTO ARDoc (CpnyID, CustId, DocType, RefNbr, CuryDocBal, Rlsed, OpenDoc) VALUES ('NA10', 'C2', 'PA', 'PAY1', 12, 1, 1), ('NA10', 'C2NORTH', 'CM', 'CM002', 8, 1, 1)")
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cType_Renamed", "PA")
                ' "ref | customer" chooses that customer's document. The field then shows only the
                ' reference, and the batch reference becomes type plus reference, "PA" + "PAY1" =
                ' "PAPAY1".
                Type(f, "cCMRefNbr", "PAY1 | C2")
                Assert.Equal({"PAY1", "12.00", "PAPAY1"}, {Shown(f, "cCMRefNbr"), Shown(f, "cOrigDocAmt"), Shown(f, "cNARefNbr")})
                Assert.Equal("From Customer: C2", Find(Of Label)(f, "lFromCust").Text)
                Type(f, "cType_Renamed", "CM")
                Type(f, "cCMRefNbr", "CM002 | C2NORTH")
                ' The credit memo's open balance of 8 becomes both the amount and the unapplied
                ' amount.
                Assert.Equal({"CM002", "8.00", "8.00"}, {Shown(f, "cCMRefNbr"), Shown(f, "cOrigDocAmt"), Shown(f, "cUnappliedAmt")})
                Assert.Equal("From Customer: C2NORTH", Find(Of Label)(f, "lFromCust").Text)
                ' The cash account is hidden when a credit memo is the source.
                Assert.False(Find(Of Control)(f, "cCashAcct").Visible)
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", "3.40")
                Press(f, "Save")
            End Sub)
        ' The header records the source document and its customer, and the reference "CM" +
        ' "CM002".
        Assert.Equal({"CM002", "C2NORTH", "CMCM002"}, Rows("SELECT RefNbrToApply, SrcDocCustID, RefNbr FROM XNAHeader WHERE NABatNbr = '000101'").Single())
    End Sub

    <Fact> Public Sub AppliedAmountsAreCheckedAndTheTotalsFollow()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cOrigDocAmt", "50")
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", "45")
                ' 45 is more than INV001's balance of 40.
                Assert.Contains("exceed the document balance", Dialogs.Last())
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", "40")
                TypeCell(f, "Spread1", 1, "cCuryApplAmt", "15")
                ' 40 + 15 = 55 is more than the batch amount of 50.
                Assert.Contains("Sum of applied amounts must not exceed", Dialogs.Last())
                TypeCell(f, "Spread1", 2, "cDiscAmt", "3")
                ' INV002's discount balance is 2, so a discount of 3 is refused.
                Assert.Contains("discount cannot exceed the discount balance of 2", Dialogs.Last())
                TypeCell(f, "Spread1", 2, "cDiscAmt", "2")
                TypeCell(f, "Spread1", 2, "cCuryApplAmt", "10")
                ' The refused 15 on INV003 was not kept, so that line is back at 0.
                Assert.Equal({"40.00", "0.00", "10.00"}, Column(f, "cCuryApplAmt"))
                ' New balance is balance minus applied minus discount: INV001 40 − 40 = 0, INV003
                ' stays 25, INV002 30 − 10 − 2 = 18.
                Assert.Equal({"0.00", "25.00", "18.00"}, Column(f, "cNewDocBal"))
                ' Applied 40 + 10 = 50 equals the batch amount, so nothing is unapplied. The
                ' discount total is INV002's 2.
                Assert.Equal({"50.00", "0.00", "2.00"}, {Shown(f, "CApplyTotal"), Shown(f, "cUnappliedAmt"), Shown(f, "cDiscTotal")})
            End Sub)
    End Sub

    <Fact> Public Sub AutoApplyMasterApplyAndZeroing()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cOrigDocAmt", "60")
                SelectLine(f, 1)
                Click(f, "cbAutoApply")
                Assert.Equal({"0.00", "25.00", "0.00"}, Column(f, "cCuryApplAmt"))
                Assert.Equal({"25.00", "35.00"}, {Shown(f, "CApplyTotal"), Shown(f, "cUnappliedAmt")})
                ' Button2 zeroes every applied amount and returns the whole 60 to unapplied.
                Click(f, "Button2")
                Assert.Equal({"0.00", "0.00", "0.00"}, Column(f, "cCuryApplAmt"))
                Assert.Equal({"0.00", "60.00"}, {Shown(f, "CApplyTotal"), Shown(f, "cUnappliedAmt")})
                ' INV002 is due after the filter's date; the filter's amount is shared out in order.
                Type(f, "cDueDateFilter", "12/10/2026")
                Type(f, "cDocDescFilter", "Store supplies")
                Type(f, "cApplyAmtFilter", "50")
                Click(f, "cbMstrApply")
                ' Only INV001 and INV003 match the description. INV001 takes its full 40, and
                ' INV003 takes the remaining 50 − 40 = 10, leaving 60 − 50 = 10 unapplied.
                Assert.Equal({"40.00", "10.00", "0.00"}, Column(f, "cCuryApplAmt"))
                Assert.Equal({"50.00", "10.00"}, {Shown(f, "CApplyTotal"), Shown(f, "cUnappliedAmt")})
                ' A filter amount used up by the first line leaves the next ones as they were.
                Click(f, "Button2")
                Type(f, "cApplyAmtFilter", "40")
                Click(f, "cbMstrApply")
                ' INV001's balance of 40 uses the whole filter amount, so INV003 gets nothing.
                Assert.Equal({"40.00", "0.00", "0.00"}, Column(f, "cCuryApplAmt"))
            End Sub)
    End Sub

    <Fact> Public Sub EachSortOrderResortsTheLinesAndKeepsTheirStatus()
        StoreAccounts()
        Run(Sub()
                Dim f = NewBatch()
                Type(f, "cOrigDocAmt", "60")
                TypeCell(f, "Spread1", 0, "cCuryApplAmt", "40")
                Dim grid = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1")
                ' This maps each in-memory row's reference number to its status. Comparing the map
                ' before and after each sort shows that re-sorting changes no line's status,
                ' including the edited INV001 line.
                Dim statuses = Function() grid.Memory.Rows.ToDictionary(Function(r) CStr(r.Values(0).GetField("RefNbr")), Function(r) r.Status)
                Dim before = statuses()
                ' Each entry is a control, the value typed into it, and the reference order
                ' expected afterwards.
                For Each o In {"cSortOrder|D|INV003,INV001,INV002", "cSortOrder4|A|INV003,INV001,INV002", "cSortOrder5|F|INV001,INV002,INV003", "SafOption1|Z|INV002,INV001,INV003", "cSortOrder2|R|INV001,INV003,INV002"}
                    Dim p = o.Split("|"c)
                    Type(f, p(0), p(1))
                    Assert.Equal(p(2), String.Join(",", Column(f, "cRefNbr")))
                    Assert.Equal(before, statuses())
                Next
                ' The last sort puts INV001 first again, and its 40 typed before any sorting is
                ' still there.
                Assert.Equal("40.00", Column(f, "cCuryApplAmt")(0))
            End Sub)
    End Sub
End Class

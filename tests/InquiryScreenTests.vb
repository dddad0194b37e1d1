Imports Xunit
Imports Microsoft.Dynamics.SL.Controls

''' <summary>XA18800, national account inquiry: applied batches found by invoice, by NA customer and
''' check, or by AR customer and check. The module is unregistered, so only three lines stay.</summary>
Public Class InquiryScreenTests
    Implements IDisposable
    Private Const Trial As String = "A maximum of three lines will be displayed until module is registered."
    ''' <summary>
    ''' The fixed document date is stored as a whole OADate day number and shown as 03/15/2026.
    ''' </summary>
    Private Shared ReadOnly DocDate As Integer = CInt(New Date(2026, 3, 15).ToOADate())

    ''' <summary>Batches I5B1..I5B4 of NA customer I5PARENT (checks I5CHK1..4), each applying AR check
    ''' I5AR1 of child I5CHILD to invoice I5INV and, in I5B1 only, to I5INV2..I5INV4 as well.</summary>
    Private Sub StoreBatches()
        ' Removing leftover I5 rows first keeps the inserts from duplicating batches that an
        ' earlier run did not clean up.
        Dispose()
        ' Batch n gets check I5CHKn, amount 100 × n and AR batch I5AR00n. For example, n = 3 gives
        ' I5B3, I5CHK3, 300 and I5AR003.
        For b As Integer = 1 To 4
            Sql("INSERT INTO XNAHeader (NABatNbr, GARROBEX1, Status, CustId, RefNbr, OrigDocAmt, DocDate, ARBatNbr) VALUES (@0, 'NP', 'C', 'I5PARENT', @1, @2, @3, @4)",
                "I5B" & b, "I5CHK" & b, 100 * b, DocDate, "I5AR00" & b)
            ' I5B1 gets four lines and the other batches one each. So I5INV appears on four lines
            ' across four batches, and I5B1 alone has four lines.
            For Each inv As String In If(b = 1, {"I5INV", "I5INV2", "I5INV3", "I5INV4"}, {"I5INV"})
                Sql("INSERT INTO XNADetail (NABatNbr, CustId, DocType, RefNbr, ARRefNbr, CuryApplAmt, CpnyId) VALUES (@0, 'I5CHILD', 'IN', @1, 'I5AR1', 25, 'NA10')", "I5B" & b, inv)
            Next
        Next
    End Sub

    ''' <summary>Removes the batches again, for the other screens' tests.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Detail rows are removed before their headers. xUnit calls Dispose after each test, so
        ' the I5 rows never reach other classes' tests.
        Sql("DELETE FROM XNADetail WHERE NABatNbr LIKE 'I5%'")
        Sql("DELETE FROM XNAHeader WHERE NABatNbr LIKE 'I5%'")
    End Sub

    ''' <summary>Chooses a search type, as clicking its option does.</summary>
    Private Shared Sub Choose(ByVal f As Form, ByVal name As String)
        ' Checking the option's first child radio button directly is how the choice is made.
        ' DoEvents lets the screen handle the change before the next step.
        CType(Find(Of DSLOption)(f, name).Controls(0), RadioButton).Checked = True
        Application.DoEvents()
    End Sub

    Private Shared Sub Refresh(ByVal f As Form)
        ' DoEvents lets the refresh finish filling the grid before the test reads it.
        Find(Of Button)(f, "cmdRefresh").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The grid's lines, each its cells by the name of the control that the column shows.</summary>
    Private Shared Function Lines(ByVal f As Form) As List(Of Dictionary(Of String, String))
        Dim v As DataGridView = Find(Of DSLGrid)(f, "spread1").View
        ' Rows whose cells are all empty are dropped. Each kept row maps column name to cell text,
        ' so asserts can name fields rather than positions.
        Return v.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) CStr(c.Value) <> "")).
            Select(Function(r) v.Columns.Cast(Of DataGridViewColumn)().ToDictionary(Function(c) c.Name, Function(c) CStr(r.Cells(c.Index).Value))).ToList()
    End Function

    <Fact> Public Sub SearchByInvoiceListsItsLinesWithTheirBatchHeaders()
        StoreBatches()
        Run(Sub()
                Dim f = OpenScreen("XA18800")
                Choose(f, "_optSearchType_2")
                Type(f, "cInvcNbr", "I5INV")
                Refresh(f)
                Dim found = Lines(f)
                ' I5INV is on four lines, one per batch, but only three are shown while the module
                ' is unregistered.
                Assert.Equal(3, found.Count)
                ' The three lines come from three different batches.
                Assert.Equal(3, found.Select(Function(l) l("cNABatch")).Distinct().Count())
                For Each l In found
                    ' The text after "I5B" gives the batch index. For example, I5B2 gives "2", so
                    ' the expected check is I5CHK2, the amount 200.00 and the AR batch I5AR002.
                    Dim b As String = l("cNABatch").Substring(3)
                    Assert.Equal({"I5INV", "I5CHILD", "I5AR1", "NP", "C", "I5PARENT", "I5CHK" & b, (100 * CInt(b)).ToString() & ".00", "03/15/2026", "I5AR00" & b},
                                 {l("cApplInvoice"), l("cApplyCustID"), l("cSolCheckNbr"), l("cNABatType"), l("cBatStatus"), l("cCustID"), l("cNACheckNbr"), l("cChkAmt"), l("cDocDate"), l("cApplyBatch")})
                Next
                Refresh(f)
                ' The trial message appears once per refresh, so two refreshes give two messages.
                Assert.Equal(2, Dialogs.Where(Function(d) d.Contains(Trial)).Count())
            End Sub)
    End Sub

    ''' <summary>The search type's Default, C, is chosen at start.</summary>
    <Fact> Public Sub SearchByNACustomerAndCheckListsTheBatchLines()
        StoreBatches()
        Run(Sub()
                Dim f = OpenScreen("XA18800")
                ' The first option is checked on opening, and the inputs of the other two search
                ' types are disabled.
                Assert.True(CType(Find(Of DSLOption)(f, "_optSearchType_0").Controls(0), RadioButton).Checked)
                Assert.False(Find(Of Control)(f, "cInvcNbr").Enabled OrElse Find(Of Control)(f, "cCheckNbr2").Enabled)
                Refresh(f)
                ' Refreshing with the customer and check both blank is refused with the
                ' required-fields message.
                Assert.Contains(Dialogs, Function(d) d.Contains("Customer ID and Check Number fields must be filled in."))
                Type(f, "cCustomer", "I5PARENT")
                Type(f, "cCheckNbr", "I5CHK1")
                Refresh(f)
                Dim found = Lines(f)
                ' I5B1 has four lines, and only three of them are shown.
                Assert.Equal(3, found.Count)
                Assert.All(found, Sub(l) Assert.Equal({"I5B1", "I5CHK1", "I5PARENT"}, {l("cNABatch"), l("cNACheckNbr"), l("cCustID")}))
                Assert.Equal(3, found.Select(Function(l) l("cApplInvoice")).Distinct().Count())
                Assert.Contains(Dialogs, Function(d) d.Contains(Trial))
            End Sub)
    End Sub

    <Fact> Public Sub SearchByARCustomerAndCheckListsItsLines()
        StoreBatches()
        ' Moving I5B4's single line to AR check I5AR9 makes it the only line for that check.
        Sql("UPDATE XNADetail SET ARRefNbr = 'I5AR9' WHERE NABatNbr = 'I5B4'")
        Run(Sub()
                Dim f = OpenScreen("XA18800")
                Choose(f, "_optSearchType_1")
                Type(f, "cCustomer2", "I5CHILD")
                Type(f, "cCheckNbr2", "I5AR9")
                Refresh(f)
                Dim found = Lines(f)
                ' One line is found, within the three-line limit.
                Assert.Equal(1, found.Count)
                Assert.Equal({"I5B4", "I5INV", "I5AR9", "I5CHK4"}, {found(0)("cNABatch"), found(0)("cApplInvoice"), found(0)("cSolCheckNbr"), found(0)("cNACheckNbr")})
                Type(f, "cCheckNbr2", "I5AR1")
                Refresh(f)
                found = Lines(f)
                ' I5AR1 now covers six lines (four in I5B1 and one each in I5B2 and I5B3), which
                ' are cut to three.
                Assert.Equal(3, found.Count)
                Assert.All(found, Sub(l) Assert.Equal({"I5CHILD", "I5AR1"}, {l("cApplyCustID"), l("cSolCheckNbr")}))
            End Sub)
    End Sub

    <Fact> Public Sub ChoosingASearchTypeEnablesOnlyItsInputs()
        ' No batches are stored, since only the enabling of inputs is tested.
        Run(Sub()
                Dim f = OpenScreen("XA18800")
                Dim inputs = {"cInvcNbr", "lInvoiceNbr", "cCustomer", "cCheckNbr", "lCustomer", "lCheck", "cCustomer2", "cCheckNbr2", "lCustomer2", "lCheck2"}
                ' This returns, in the order of the inputs array, the names of those inputs that
                ' are currently enabled.
                Dim enabled = Function() inputs.Where(Function(n) Find(Of Control)(f, n).Enabled).ToArray()
                Choose(f, "_optSearchType_2")
                Assert.Equal({"cInvcNbr", "lInvoiceNbr"}, enabled())
                Choose(f, "_optSearchType_1")
                Assert.Equal({"cCustomer2", "cCheckNbr2", "lCustomer2", "lCheck2"}, enabled())
                Choose(f, "_optSearchType_0")
                Assert.Equal({"cCustomer", "cCheckNbr", "lCustomer", "lCheck"}, enabled())
                Type(f, "cCustomer", "I5PARENT")
                Type(f, "cCheckNbr", "I5CHK1")
                Type(f, "cCustomer", "I5OTHER")
                ' Changing the customer after a check number was entered clears the check number.
                Assert.Equal("", Shown(f, "cCheckNbr"))
            End Sub)
    End Sub

    <Fact> Public Sub ASearchWithARequiredFieldEmptyShowsItsMessageAndAnEmptyGrid()
        StoreBatches()
        Run(Sub()
                Dim f = OpenScreen("XA18800")
                Choose(f, "_optSearchType_2")
                Type(f, "cInvcNbr", "I5INV")
                Refresh(f)
                ' The invoice search fills the grid first, so the later empty grid shows that it
                ' was cleared.
                Assert.NotEmpty(Lines(f))
                Choose(f, "_optSearchType_0")
                Type(f, "cCustomer", "I5PARENT")
                ' Clearing the recorded messages means the asserts below see only what the next
                ' refresh raises.
                Dialogs.Clear()
                Refresh(f)
                ' The refused search empties the grid that was filled before, and the trial
                ' message is still shown.
                Assert.Empty(Lines(f))
                Assert.Contains(Dialogs, Function(d) d.Contains("Customer ID and Check Number fields must be filled in."))
                Assert.Contains(Dialogs, Function(d) d.Contains(Trial))
            End Sub)
    End Sub
End Class

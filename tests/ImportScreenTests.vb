Imports Xunit

''' <summary>A check entered on XA18900 imported into a batch of XA18300 through its Import button.</summary>
Public Class ImportScreenTests
    <Fact> Public Sub ImportingACheckAppliesItsLinesToTheBatchAndMarksThem()
        ' This reuses the payment tests' parent P1, children C1 and C2 and their open invoices,
        ' then clears any earlier imports for P1.
        PaymentScreenTests.StoreAccounts()
        Sql("DELETE FROM XNAImportHdr WHERE NACustID = 'P1'")
        Sql("DELETE FROM XNAImport WHERE NACustID = 'P1'")
        Dim choices As String() = Nothing
        Run(Sub()
                Dim entry = OpenScreen("XA18900")
                Type(entry, "cPrimaryCustId", "P1")
                Type(entry, "cCheckNbr", "CHK7")
                Type(entry, "cCheckAmt", "50")
                TypeCell(entry, "Spread1", 0, "cApplyToDoc", "INV001")
                TypeCell(entry, "Spread1", 0, "cApplyToCustID", "C1")
                TypeCell(entry, "Spread1", 0, "cApplyAmt", "40")
                ' INV999 matches no stored document, so this line becomes the import's error line.
                TypeCell(entry, "Spread1", 1, "cApplyToDoc", "INV999")
                TypeCell(entry, "Spread1", 1, "cApplyToCustID", "C2")
                TypeCell(entry, "Spread1", 1, "cApplyAmt", "10")
                Press(entry, "Save")
                ' The entry screen is closed before the batch screen opens.
                entry.Close()

                Dim f = PaymentScreenTests.NewBatch()
                ' Typing the check number here must match the saved entry so that the import
                ' dialog lists it.
                Type(f, "cNARefNbr", "CHK7") ' required: the batch is saved, so numbered, before the import
                Press(f, "Save")
                Dim import As Action = Sub() Find(Of Button)(f, "cbImport").PerformClick()
                ' Cancel first: nothing changes.
                OnModal.Enqueue(Sub(d) Find(Of Button)(d, "cbCancel").PerformClick())
                import()
                ' After Cancel the batch keeps its reference and still has a zero amount.
                Assert.Equal({"CHK7", "0.00"}, {Shown(f, "cNARefNbr"), Shown(f, "cOrigDocAmt")})
                OnModal.Enqueue(Sub(d)
                                    Dim v = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(d, "spread2").View
                                    ' Each dialog row is its cells joined with spaces. Blank rows
                                    ' are dropped, and the result is kept outside the lambda so it
                                    ' can be asserted after the screens close.
                                    choices = v.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).Where(Function(s) s.Trim() <> "").ToArray()
                                    v.CurrentCell = v.Rows(0).Cells(0)
                                    Find(Of Button)(d, "cbOk").PerformClick()
                                End Sub)
                import()
                ' The check's 50 becomes the batch amount.
                Assert.Equal({"CHK7", "50.00"}, {Shown(f, "cNARefNbr"), Shown(f, "cOrigDocAmt")})
                Dim view = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View
                ' INV001 takes its imported 40. INV003 and INV002 stay at 0, and INV999 produces
                ' no line.
                Assert.Equal({"INV001 40.00", "INV003 0.00", "INV002 0.00"}, view.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("cRefNbr").Value) <> "").Select(Function(r) r.Cells("cRefNbr").Value & " " & r.Cells("cCuryApplAmt").Value))
            End Sub)
        Assert.Equal({"P1 CHK7 50.00"}, choices)
        Assert.Equal({"1 A 000101 ", "2 E  Document not found - no application made."}, Rows("SELECT ApplyLineNbr, Status, NABatNbr, ApplyError FROM XNAImport WHERE NACustID = 'P1' ORDER BY ApplyLineNbr").Select(Function(r) String.Join(" ", r)))
        ' The header's status becomes P once its lines have been processed.
        Assert.Equal("P", Rows("SELECT Status FROM XNAImportHdr WHERE NACustID = 'P1'").Single()(0))
    End Sub
End Class

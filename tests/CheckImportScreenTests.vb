Imports Xunit

''' <summary>XA18900, national account check import: a check's header (XNAImportHdr) and its lines (XNAImport).</summary>
Public Class CheckImportScreenTests
    ''' <summary>
    ''' Columns come back in this order, so index 1 of each saved row is ApplyToDoc; only NAT1's
    ''' lines are selected, ordered by check and then line number.
    ''' </summary>
    Private Const Lines As String = "SELECT ApplyLineNbr, ApplyToDoc, ApplyToDocCustID, ApplyAmt, DiscAmt, ApplyToDocDesc, CheckAmt, Status FROM XNAImport WHERE NACustID = 'NAT1' ORDER BY CheckNbr, ApplyLineNbr"

    ''' <summary>
    ''' Resets NAT1 to a known state: CHK1 for 500, whose lines apply 300 and 190 with a discount of
    ''' 10 (together 500), and CHK2 for 75 with one line of 75.
    ''' </summary>
    Private Shared Sub StoreCheck()
        Sql("DELETE FROM XNAImportHdr WHERE NACustID = 'NAT1'")
        Sql("DELETE FROM XNAImport WHERE NACustID = 'NAT1'")
        Sql("INSERT INTO XNAImportHdr (NACustID, CheckNbr, CheckAmt, Status) VALUES ('NAT1', 'CHK1', 500, 'O'), ('NAT1', 'CHK2', 75, 'O')")
        Sql("INSERT INTO XNAImport (NACustID, CheckNbr, CheckAmt, Status, ApplyLineNbr, ApplyToDoc, ApplyToDocCustID, ApplyAmt, DiscAmt, ApplyToDocDesc) VALUES " &
            "('NAT1', 'CHK1', 500, 'O', 1, '000101', 'C1', 300, 0, 'first'), ('NAT1', 'CHK1', 500, 'O', 2, '000102', 'C2', 190, 10, 'second'), ('NAT1', 'CHK2', 75, 'O', 1, '000201', 'C1', 75, 0, 'other')")
    End Sub

    ''' <summary>
    ''' Blank Apply To Doc cells are dropped, so the grid's empty row for a new line is not counted.
    ''' </summary>
    Private Shared Function GridDocs(ByVal f As Form) As String()
        Dim v = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View
        Return v.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("cApplyToDoc").Value)).Where(Function(s) s <> "").ToArray()
    End Function

    ''' <summary>
    ''' The check loads only once both keys are set, whichever is typed first; each opening of the
    ''' screen is expected to show a dialog containing "has not been registered".
    ''' </summary>
    <Fact> Public Sub EnteringCustomerAndCheckInEitherOrderLoadsTheCheck()
        StoreCheck()
        Run(Sub()
                Dim f = OpenScreen("XA18900")
                Assert.Contains(Dialogs, Function(d) d.Contains("has not been registered"))
                Type(f, "cPrimaryCustId", "NAT1")
                Type(f, "cCheckNbr", "CHK1")
                ' The amount is shown with two decimals, so 500 appears as "500.00".
                Assert.Equal("500.00", Shown(f, "cCheckAmt"))
                Assert.Equal({"000101", "000102"}, GridDocs(f))
                f.Close()
                ' A fresh form, so the second order of typing starts from empty fields.
                f = OpenScreen("XA18900")
                Type(f, "cCheckNbr", "CHK2")
                Type(f, "cPrimaryCustId", "NAT1")
                Assert.Equal("75.00", Shown(f, "cCheckAmt"))
                Assert.Equal({"000201"}, GridDocs(f))
            End Sub)
    End Sub

    ''' <summary>
    ''' Each saved line takes CheckNbr, CheckAmt 250 and Status O from the header, with ApplyLineNbr
    ''' numbered 1 and 2 in the order typed.
    ''' </summary>
    <Fact> Public Sub NewLinesTakeTheHeaderAndSaveWritesHeaderAndLines()
        Sql("DELETE FROM XNAImport WHERE NACustID = 'NAT1'")
        Sql("DELETE FROM XNAImportHdr WHERE NACustID = 'NAT1'")
        Run(Sub()
                Dim f = OpenScreen("XA18900")
                Type(f, "cPrimaryCustId", "NAT1")
                Type(f, "cCheckNbr", "CHK9")
                Type(f, "cCheckAmt", "250")
                TypeCell(f, "Spread1", 0, "cApplyToDoc", "000111")
                TypeCell(f, "Spread1", 0, "cApplyToCustID", "C1")
                TypeCell(f, "Spread1", 0, "cApplyAmt", "200")
                TypeCell(f, "Spread1", 0, "cDiscAmt", "5")
                TypeCell(f, "Spread1", 0, "cApplyToDocDesc", "first")
                TypeCell(f, "Spread1", 1, "cApplyToDoc", "000112")
                TypeCell(f, "Spread1", 1, "cApplyToCustID", "C2")
                TypeCell(f, "Spread1", 1, "cApplyAmt", "45")
                Press(f, "Save")
            End Sub)
        ' Rows gives each value as text, so the amount is compared as "250".
        Assert.Equal({"CHK9", "250"}, Rows("SELECT CheckNbr, CheckAmt FROM XNAImportHdr WHERE NACustID = 'NAT1'").Single())
        Dim saved = Rows(Lines)
        Assert.Equal(2, saved.Count)
        Assert.Equal({"1", "000111", "C1", "200", "5", "first", "250", "O"}, saved(0))
        Assert.Equal({"2", "000112", "C2", "45", "0", "", "250", "O"}, saved(1))
    End Sub

    ''' <summary>Check Nbr is required, and so is a line's Apply To Doc.</summary>
    <Fact> Public Sub SaveWithABlankRequiredFieldOrColumnNamesItAndWritesNothing()
        Sql("DELETE FROM XNAImport WHERE NACustID = 'NAT1'")
        Sql("DELETE FROM XNAImportHdr WHERE NACustID = 'NAT1'")
        Run(Sub()
                Dim f = OpenScreen("XA18900")
                ' Clears the dialog raised at opening, so Single below sees only the one raised by
                ' Save.
                Dialogs.Clear()
                Type(f, "cPrimaryCustId", "NAT1")
                Type(f, "cCheckAmt", "250")
                Press(f, "Save")
                Assert.StartsWith("Check Nbr is required", Dialogs.Single())
                Type(f, "cCheckNbr", "CHK9")
                TypeInCell(f, "Spread1", 0, "cApplyToCustID", "C1", Keys.Tab)
                TypeInCell(f, "Spread1", 0, "cApplyAmt", "200", Keys.Enter)
                Press(f, "Save")
                ' Last, not Single: the earlier "Check Nbr" message is still in the list.
                Assert.StartsWith("Apply To Doc is required", Dialogs.Last())
            End Sub)
        ' A refused Save writes neither the header nor any line.
        Assert.Empty(Rows("SELECT * FROM XNAImportHdr WHERE NACustID = 'NAT1'"))
        Assert.Empty(Rows(Lines))
    End Sub

    <Fact> Public Sub DeleteOnALineRemovesThatLineAtSave()
        StoreCheck()
        Run(Sub()
                Dim f = OpenScreen("XA18900")
                Type(f, "cPrimaryCustId", "NAT1")
                Type(f, "cCheckNbr", "CHK1")
                Dim v = Find(Of Microsoft.Dynamics.SL.Controls.DSLGrid)(f, "Spread1").View
                ' The current cell moves to the second line and back, so the first line is current
                ' when Delete is pressed.
                v.CurrentCell = v.Rows(1).Cells(0)
                v.CurrentCell = v.Rows(0).Cells(0)
                Press(f, "Delete")
                ' The grid drops the line at once, but the table changes only at Save.
                Assert.Equal({"000102"}, GridDocs(f))
                Press(f, "Save")
            End Sub)
        ' Only CHK1's second line and CHK2's line remain; both headers stay.
        Assert.Equal({"000102", "000201"}, Rows(Lines).Select(Function(r) r(1)).ToArray())
        Assert.Equal(2, Rows("SELECT * FROM XNAImportHdr WHERE NACustID = 'NAT1'").Count)
    End Sub

    <Fact> Public Sub DeleteOnTheHeaderRemovesTheCheckAndItsLines()
        StoreCheck()
        Run(Sub()
                Dim f = OpenScreen("XA18900")
                Type(f, "cPrimaryCustId", "NAT1")
                Type(f, "cCheckNbr", "CHK1")
                ' With focus on a header field, Delete removes the whole check rather than one
                ' line.
                Find(Of Control)(f, "cCheckNbr").Focus()
                Press(f, "Delete")
                Assert.Equal("", Shown(f, "cCheckNbr"))
            End Sub)
        ' CHK2 and its line are untouched by deleting CHK1.
        Assert.Equal({"CHK2"}, Rows("SELECT CheckNbr FROM XNAImportHdr WHERE NACustID = 'NAT1'").Single())
        Assert.Equal({"000201"}, Rows(Lines).Select(Function(r) r(1)).ToArray())
    End Sub
End Class

Imports Xunit
Imports Microsoft.Dynamics.SL.Controls

''' <summary>XA18100, national account customers: a parent customer and its child customers.
''' The module is unregistered here, so the reminder shows when the screen opens and at each parent.</summary>
Public Class CustomersScreenTests
    Private Const Nag As String = "This unlicensed, demonstration version of National Accounts has not been registered."

    ''' <summary>Customers T2P1 (children T2C1, T2C2) and T2P2 (child T2C3) are national accounts; T2P5 and T2C4 are not.</summary>
    Private Shared Sub StoreCustomers()
        ' Deleting the module's registration row keeps it unregistered, and that is what makes the
        ' reminder appear when the screen opens and again at each parent.
        Sql("DELETE FROM XSSREG WHERE MODULE = 'NATACCT'")
        ' Every T2-prefixed customer and link is removed before inserting, so each test starts
        ' from the same seven customers whatever an earlier test saved.
        Sql("DELETE FROM Customer WHERE CustId LIKE 'T2%'")
        Sql("DELETE FROM XNACustP WHERE PrimaryCustId LIKE 'T2%'")
        ' Links are removed by either column, so a T2 customer saved as a child under some other
        ' parent cannot survive into the next test.
        Sql("DELETE FROM XNACustS WHERE PrimaryCustId LIKE 'T2%' OR SecondaryCustId LIKE 'T2%'")
        ' Each string is id, name, city, state, phone and statement cycle, split on commas, so no
        ' value may contain a comma. T2C2 has cycle 02 while its parent T2P1 has 01; the statement
        ' test depends on that mismatch.
        For Each c In {"T2P1,Parent One,Dallas,TX,2145550100,01", "T2C1,Child One,Austin,TX,5125550101,01", "T2C2,Child Two,Tulsa,OK,9185550102,02",
                       "T2P2,Parent Two,Denver,CO,3035550103,01", "T2C3,Child Three,Boulder,CO,3035550104,01", "T2P5,Parent Five,Reno,NV,7755550105,01",
                       "T2C4,Child Four,Elko,NV,7755550106,01"}
            Dim v = c.Split(","c)
            Sql("INSERT INTO Customer (CustId, Name, City, State, Phone, StmtCycleId) VALUES (@0, @1, @2, @3, @4, @5)", v(0), v(1), v(2), v(3), v(4), v(5))
        Next
        ' T2P1 is stored with CashReceipts 1, which the first test reads back as the shown value
        ' "1". T2P5 gets no row here, so it can become a new parent.
        Sql("INSERT INTO XNACustP (PrimaryCustId, CashReceipts) VALUES ('T2P1', 1), ('T2P2', 0)")
        Sql("INSERT INTO XNACustS (PrimaryCustId, SecondaryCustId) VALUES ('T2P1', 'T2C1'), ('T2P1', 'T2C2'), ('T2P2', 'T2C3')")
    End Sub

    ''' <summary>The child lines that the grid shows (its last line is the blank one for a new child).</summary>
    Private Shared Function Lines(ByVal f As Form) As List(Of String)
        ' Take(Count - 1) drops the grid's trailing blank line. Each remaining row becomes its
        ' cell values joined with "|", for example "T2C1|Child One|Austin|TX|5125550101". The
        ' statement cycle is not among the grid's cells.
        Dim v = Find(Of DSLGrid)(f, "Spread1").View
        Return v.Rows.Cast(Of DataGridViewRow)().Take(v.Rows.Count - 1).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    Private Shared Function Children(ByVal parent As String) As List(Of String)
        ' Ordering by child id makes the returned list independent of insertion order, so tests
        ' can compare it with a fixed array.
        Return Rows("SELECT SecondaryCustId FROM XNACustS WHERE PrimaryCustId = @0 ORDER BY SecondaryCustId", parent).Select(Function(r) r(0)).ToList()
    End Function

    <Fact> Public Sub EnteringAParentLoadsItAndItsChildren()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                Assert.Equal({"T2C1|Child One|Austin|TX|5125550101", "T2C2|Child Two|Tulsa|OK|9185550102"}, Lines(f))
                Assert.Equal("1", Shown(f, "cCashReceipts"))
                ' One reminder comes from opening the screen and one from entering the parent.
                ' StartsWith lets the screen append text after the reminder.
                Assert.Equal(2, Dialogs.Where(Function(d) d.StartsWith(Nag)).Count())
            End Sub)
    End Sub

    <Fact> Public Sub AChildOfAnotherAccountIsRefusedAsParent()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2C3")
                ' T2C3 is stored as T2P2's child, so it is refused as a parent. The field is
                ' emptied and no child lines load.
                Assert.Contains("This customer is already a child customer of National Account : T2P2", Dialogs)
                Assert.Equal("", Shown(f, "cPrimaryCustId"))
                Assert.Empty(Lines(f))
            End Sub)
    End Sub

    <Fact> Public Sub AddingAChildLineShowsItsCustomerAndRefusesTheParentAndOtherAccounts()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                ' Row 2 is the blank line that follows T2P1's two loaded children.
                TypeCell(f, "Spread1", 2, "cSecondaryCustId", "T2P1")
                Assert.Contains("The child customer cannot be the same as the parent Customer.", Dialogs)
                TypeCell(f, "Spread1", 2, "cSecondaryCustId", "T2C3")
                Assert.Contains("This customer is already part of National Account : T2P2", Dialogs)
                TypeCell(f, "Spread1", 2, "cSecondaryCustId", "T2P2")
                ' Only the last dialog is checked, so the identical message already raised for
                ' T2C3 cannot satisfy this assert. A parent of another account is refused like one
                ' of its children.
                Assert.Contains("This customer is already part of National Account : T2P2", Dialogs.Skip(Dialogs.Count - 1))
                ' Refused entries add no line, so only the two loaded children remain.
                Assert.Equal(2, Lines(f).Count)
                TypeCell(f, "Spread1", 2, "cSecondaryCustId", "T2C4")
                ' T2C4 belongs to no account, so it is accepted, and its name, city, state and
                ' phone fill the rest of the line.
                Assert.Equal("T2C4|Child Four|Elko|NV|7755550106", Lines(f)(2))
            End Sub)
    End Sub

    <Fact> Public Sub SaveWritesTheParentAndItsStampedChildren()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P5")
                ' T2P5 has no children, so row 0 is the blank line.
                TypeCell(f, "Spread1", 0, "cSecondaryCustId", "T2C4")
                Press(f, "Save")
            End Sub)
        ' The stamps are stored as whole OADate day numbers. Date.Today has no time part, so its
        ' OADate is already a whole number and CInt changes nothing.
        Dim today = CInt(Date.Today.ToOADate()).ToString()
        ' CashReceipts is saved as 1 even though the test never sets it. Both the creating and the
        ' updating user are SYSADMIN.
        Assert.Equal({"T2P5", "1", today, "SYSADMIN"}, Rows("SELECT PrimaryCustId, CashReceipts, CRTD_DateTime, LUPD_User FROM XNACustP WHERE PrimaryCustId = 'T2P5'").Single())
        ' The child row carries the parent's id plus both created and updated stamps, all set to
        ' today and SYSADMIN.
        Assert.Equal({"T2P5", today, "SYSADMIN", today, "SYSADMIN"}, Rows("SELECT PrimaryCustId, CRTD_DateTime, CRTD_User, LUPD_DateTime, LUPD_User FROM XNACustS WHERE SecondaryCustId = 'T2C4'").Single())
    End Sub

    ''' <summary>After Save the blank line is the new line: it shows nothing, and a child typed there is saved as typed.</summary>
    <Fact> Public Sub AfterSaveTheBlankLineIsNewAndTakesAnotherChild()
        StoreCustomers()
        ' T2C5 exists only in this test. Its T2 prefix means the next StoreCustomers removes it.
        Sql("INSERT INTO Customer (CustId, Name, City, State, Phone, StmtCycleId) VALUES ('T2C5', 'Child Five', 'Ely', 'NV', '7755550107', '01')")
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P5")
                ' Tab leaves the cell so the entry is committed before focus moves to the next
                ' row.
                TypeInCell(f, "Spread1", 0, "cSecondaryCustId", "T2C4", Keys.Tab)
                ' The blank row 1 is focused when Save runs, which is the case where the blank
                ' line must stay empty.
                ClickCell(f, "Spread1", 1, "cSecondaryCustId")
                Press(f, "Save")
                Dim v = Find(Of DSLGrid)(f, "Spread1").View
                ' Concatenating every cell of row 1 gives "" only if the new line kept none of
                ' T2C4's values.
                Assert.Equal("", String.Concat(v.Rows(1).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                TypeInCell(f, "Spread1", 1, "cSecondaryCustId", "T2C5", Keys.Tab)
                Assert.Equal({"T2C4|Child Four|Elko|NV|7755550106", "T2C5|Child Five|Ely|NV|7755550107"}, Lines(f))
                Press(f, "Save")
            End Sub)
        ' Both children are saved under T2P5, T2C4 from before the first Save and T2C5 from after
        ' it.
        Assert.Equal({"T2C4", "T2C5"}, Children("T2P5"))
    End Sub

    <Fact> Public Sub SaveWithNoChildLineIsToldAndRefused()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P5")
                Press(f, "Save")
                ' A parent with no child lines is refused at Save.
                Assert.Contains("You must have a child Customer ID selected in order to Save!", Dialogs)
            End Sub)
        Assert.Empty(Children("T2P5"))
        ' Nothing is written: neither links nor a parent row exist for T2P5 afterwards.
        Assert.Empty(Rows("SELECT * FROM XNACustP WHERE PrimaryCustId = 'T2P5'"))
    End Sub

    ''' <summary>The screen has no control for the finance-charge flag (a customised screen would add
    ''' one): the test sets the field in the parent's buffer as such a control would.</summary>
    <Fact> Public Sub AChangedFinanceChargeGoesToTheChildrenOnce()
        StoreCustomers()
        ' Each call re-reads the three children's flags ordered by id, so the positions are T2C1,
        ' T2C2, T2C3.
        Dim flags = Function() Rows("SELECT ApplFinChrg FROM Customer WHERE CustId IN ('T2C1', 'T2C2', 'T2C3') ORDER BY CustId").Select(Function(r) r(0)).ToList()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                Solomon.Kernel.VBTools.Buffers("bXNACustP").Buffer.SetField("FinanceChrg", 1)
                Press(f, "Save")
                ' Only T2P1's children T2C1 and T2C2 take the flag. T2C3 belongs to T2P2 and stays
                ' 0.
                Assert.Equal({"1", "1", "0"}, flags())
                ' Resetting the children directly in the database shows whether a second Save,
                ' with the flag unchanged, pushes it again.
                Sql("UPDATE Customer SET ApplFinChrg = 0 WHERE CustId LIKE 'T2%'")
                Press(f, "Save")
                ' The second Save leaves all three at 0, so the flag reaches the children only
                ' when it changes.
                Assert.Equal({"0", "0", "0"}, flags())
            End Sub)
        ' The parent keeps its own saved flag of 1 even though the children were reset.
        Assert.Equal("1", Rows("SELECT FinanceChrg FROM XNACustP WHERE PrimaryCustId = 'T2P1'").Single()(0))
    End Sub

    <Fact> Public Sub StatementIsClearedWhenAChildsCycleDiffers()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                ' T2P1's cycle is 01, but its child T2C2 has 02, so setting the statement box
                ' triggers the mismatch check at Save.
                Type(f, "cStatement", "1")
                Press(f, "Save")
                Assert.Contains("Statement cycles do not match the parent.  Please update the child customer records and re-set the check box.", Dialogs)
                Assert.Equal("0", Shown(f, "cStatement"))
            End Sub)
        ' The unchecked box is what gets saved, so the stored Statement is 0.
        Assert.Equal("0", Rows("SELECT Statement FROM XNACustP WHERE PrimaryCustId = 'T2P1'").Single()(0))
    End Sub

    <Fact> Public Sub DeleteRemovesTheParentWithItsChildren()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                ' Focus on the parent field makes Delete remove the whole account, as the asserts
                ' show. With a grid cell current, as in the next test, Delete removes only that
                ' line.
                Find(Of SLField)(f, "cPrimaryCustId").Focus()
                Press(f, "Delete")
            End Sub)
        Assert.Empty(Rows("SELECT * FROM XNACustP WHERE PrimaryCustId = 'T2P1'"))
        Assert.Empty(Children("T2P1"))
        ' T2P2's link is untouched, so the delete is limited to the chosen parent.
        Assert.Equal({"T2C3"}, Children("T2P2"))
    End Sub

    <Fact> Public Sub DeletingAChildLineAndSavingRemovesThatChild()
        StoreCustomers()
        Run(Sub()
                Dim f = OpenScreen("XA18100")
                Type(f, "cPrimaryCustId", "T2P1")
                Dim v = Find(Of DSLGrid)(f, "Spread1").View
                ' Row 1 is T2C2, the second of T2P1's children once ordered as loaded.
                v.CurrentCell = v.Rows(1).Cells(0)
                Press(f, "Delete")
                ' Deleting the line removes it from the grid at once, but the database changes
                ' only at Save.
                Assert.Equal({"T2C1|Child One|Austin|TX|5125550101"}, Lines(f))
                Press(f, "Save")
            End Sub)
        ' After Save only T2C1 remains linked to T2P1.
        Assert.Equal({"T2C1"}, Children("T2P1"))
    End Sub
End Class

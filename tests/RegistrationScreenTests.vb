Imports Xunit
Imports Microsoft.Dynamics.SL.Controls

''' <summary>SS19100, module registration: a module and its key on the grid; a wrong key is
''' refused. And the check that the other screens run at load. No valid key is made or tried.</summary>
Public Class RegistrationScreenTests
    ''' <summary>The line is checked when it is left, by Tab, Enter or a click, and at Save; refused, it stays to be mended.</summary>
    <Fact> Public Sub AWrongKeyIsShownThenRefusedAndNothingReachesXSSREG()
        Sql("DELETE FROM XSSREG")
        Dim refused = Sub(key As String)
                          Assert.Equal(2, Dialogs.Count)
                          Assert.Equal(key, Dialogs(0))
                          Assert.StartsWith("Registration key is not valid, ", Dialogs(1))
                          Dialogs.Clear()
                      End Sub
        Run(Sub()
                Dim f = OpenScreen("SS19100")
                Dim v = Find(Of DSLGrid)(f, "spread1").View
                TypeInCell(f, "spread1", 0, "cModule", "NATACCT", Keys.Tab)
                TypeInCell(f, "spread1", 0, "cKey", "BADKEY-A1", Keys.Tab)
                Assert.Empty(Dialogs)
                PressKey(v, Keys.Tab)
                refused("BADKEY-A1")
                Assert.Equal(0, v.CurrentCell.RowIndex)
                TypeInCell(f, "spread1", 0, "cKey", "BADKEY-A2", Keys.Enter)
                refused("BADKEY-A2")
                ClickCell(f, "spread1", 1, "cModule")
                refused("BADKEY-A2")
                Assert.Equal(0, v.CurrentCell.RowIndex)
                Press(f, "Save")
                refused("BADKEY-A2")
            End Sub)
        Assert.Empty(Rows("SELECT * FROM XSSREG"))
    End Sub

    <Fact> Public Sub ALineWithABlankModuleIsNotChecked()
        Sql("DELETE FROM XSSREG")
        Run(Sub()
                Dim f = OpenScreen("SS19100")
                TypeCell(f, "spread1", 0, "cKey", "1234567890")
                Press(f, "Save")
                Assert.Empty(Dialogs)
            End Sub)
    End Sub

    <Fact> Public Sub AnotherScreenCountsTheModuleUnregisteredWithNoRowOrAWrongKey()
        Sql("DELETE FROM XSSREG")
        Run(Sub() OpenScreen("XA18900"))
        Assert.StartsWith("This unlicensed, demonstration version of National Accounts", Dialogs.Single())
        Sql("INSERT INTO XSSREG (MODULE, REGKEY) VALUES ('NATACCT', '1234567890')")
        Run(Sub() OpenScreen("XA18900"))
        Assert.StartsWith("This unlicensed, demonstration version of National Accounts", Dialogs.Single())
    End Sub
End Class

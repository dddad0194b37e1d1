Imports Xunit

''' <summary>001_SS19100, module registration: a module and its key on the grid; a wrong key is
''' refused. And the check that the other screens run at load. No valid key is made or tried.</summary>
Public Class RegistrationScreenTests
    <Fact> Public Sub AWrongKeyIsShownThenRefusedAndNothingReachesXSSREG()
        Sql("DELETE FROM XSSREG")
        Run(Sub()
                Dim f = OpenScreen("SS19100")
                TypeCell(f, "spread1", 0, "cModule", "NATACCT")
                TypeCell(f, "spread1", 0, "cKey", "1234567890")
                Press(f, "Save")
                Assert.Equal(2, Dialogs.Count)
                Assert.Equal("1234567890", Dialogs(0))
                Assert.StartsWith("Registration key is not valid, ", Dialogs(1))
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

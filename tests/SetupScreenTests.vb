Imports Xunit

''' <summary>XA18200, national accounts setup: the one XNASetup row.</summary>
Public Class SetupScreenTests
    ''' <summary>
    ''' Clears the table first so exactly one row exists, which each Single() check needs; SSYH1 and
    ''' SSYH2 are the fields shown in cWashAcct and cWashSub.
    ''' </summary>
    Private Shared Sub StoreSetup()
        Sql("DELETE FROM XNASetup")
        Sql("INSERT INTO XNASetup (LastNABatNbr, LastNARefNbr, SSYH1, SSYH2) VALUES ('000010', '00000020', '1010', '01-000')")
    End Sub

    <Fact> Public Sub OpeningShowsTheStoredRow()
        StoreSetup()
        Run(Sub()
                Dim f = OpenScreen("XA18200")
                Assert.Equal({"000010", "00000020", "1010", "01-000"}, {Shown(f, "cLastNABatNbr"), Shown(f, "cLastNARefNbr"), Shown(f, "cWashAcct"), Shown(f, "cWashSub")})
            End Sub)
    End Sub

    <Fact> Public Sub SaveWritesTheChangesAndReopeningShowsThem()
        StoreSetup()
        Run(Sub()
                Dim f = OpenScreen("XA18200")
                Type(f, "cLastNABatNbr", "000077")
                Type(f, "cWashAcct", "2020")
                Press(f, "Save")
                ' Read before the form closes, so the write is done by Save itself; the two
                ' untouched columns keep their stored values.
                Assert.Equal({"000077", "00000020", "2020", "01-000"}, Rows("SELECT LastNABatNbr, LastNARefNbr, SSYH1, SSYH2 FROM XNASetup").Single())
                ' Reopening loads the row afresh from the table, not from the closed form.
                f.Close()
                f = OpenScreen("XA18200")
                Assert.Equal("000077", Shown(f, "cLastNABatNbr"))
                Assert.Equal("2020", Shown(f, "cWashAcct"))
            End Sub)
    End Sub

    <Fact> Public Sub SaveOnAnEmptyTableCreatesTheRow()
        ' With no row stored, Save has to insert one rather than update.
        Sql("DELETE FROM XNASetup")
        Run(Sub()
                Dim f = OpenScreen("XA18200")
                Type(f, "cLastNABatNbr", "000001")
                Type(f, "cLastNARefNbr", "00000001")
                Type(f, "cWashAcct", "1010")
                Type(f, "cWashSub", "01-000")
                Press(f, "Save")
            End Sub)
        ' Single() shows that exactly one row was created.
        Assert.Equal({"000001", "00000001", "1010", "01-000"}, Rows("SELECT LastNABatNbr, LastNARefNbr, SSYH1, SSYH2 FROM XNASetup").Single())
    End Sub

    <Fact> Public Sub SaveWithABlankRequiredFieldNamesItAndWritesNothing()
        StoreSetup()
        Run(Sub()
                Dim f = OpenScreen("XA18200")
                Type(f, "cLastNABatNbr", "000077")
                ' Blanking a required field makes Save stop with one dialog.
                Type(f, "cWashAcct", "")
                Press(f, "Save")
                Assert.StartsWith("Wash Account is required", Dialogs.Single())
            End Sub)
        ' Neither the blanked account nor the batch number typed with it (000077) is written.
        Assert.Equal({"000010", "1010"}, Rows("SELECT LastNABatNbr, SSYH1 FROM XNASetup").Single())
    End Sub

    <Fact> Public Sub CancelDiscardsTheEdits()
        StoreSetup()
        Run(Sub()
                Dim f = OpenScreen("XA18200")
                Type(f, "cLastNARefNbr", "00000099")
                Type(f, "cWashSub", "99-999")
                ' Cancel puts the stored values back on the screen.
                Press(f, "Cancel")
                Assert.Equal({"00000020", "01-000"}, {Shown(f, "cLastNARefNbr"), Shown(f, "cWashSub")})
            End Sub)
        ' The edits never reach the table.
        Assert.Equal({"00000020", "01-000"}, Rows("SELECT LastNARefNbr, SSYH2 FROM XNASetup").Single())
    End Sub
End Class

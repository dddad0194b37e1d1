' Stand-in for the host's object model (another host screen driven from code): it serves the AR payment
' application screen (0803000) and the AR document screen (0801000), plainly. Each named control keeps its
' value and its properties (Level, Enabled, BlankErr, caption) by level: 0 the batch, 1 the document, 2 a
' detail line. The payment screen's detail lines are the current customer's open documents. Save numbers
' the batch and writes the document to ARDoc, unreleased, with each applied amount as an ARTran line against
' the document it pays; starting a new batch releases one whose handling is "Release Now".
Namespace Microsoft.Dynamics.SL.ObjectModel

    Public Enum sivEntityStatus
        stNew = 0
        stExisting = 1
    End Enum

    Public Class SIVProperty
        Public Property Value As Object
    End Class

    Public Class SIVProperties
        Private ReadOnly items As New Dictionary(Of String, SIVProperty)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(ByVal name As String) As SIVProperty
            Get
                If Not items.ContainsKey(name) Then items(name) = New SIVProperty
                Return items(name)
            End Get
        End Property
    End Class

    Public Class SIVControl
        Private ReadOnly app As SIVApplication
        Private ReadOnly name As String
        Private own As Object = ""
        Public ReadOnly Property Properties As New SIVProperties

        Friend Sub New(ByVal app As SIVApplication, ByVal name As String)
            Me.app = app
            Me.name = name
            Properties("Level").Value = SIVApplication.LevelOf(name)
            Properties("Enabled").Value = True
            Properties("BlankErr").Value = False
        End Sub

        Friend ReadOnly Property Level As String
            Get
                Return CStr(Properties("Level").Value)
            End Get
        End Property

        ''' <summary>A detail control's value is the current line's; the document balance is the sum of its lines.</summary>
        Public Property Value As Object
            Get
                If String.Equals(name, "cdocbal", StringComparison.OrdinalIgnoreCase) Then Return app.Lines.Sum(Function(l) Num(l, "cqty") * Num(l, "cunitprice"))
                If Level <> "2" Then Return own
                Dim v As Object = ""
                If app.Current >= 0 Then app.Lines(app.Current).TryGetValue(name, v)
                Return v
            End Get
            Set(ByVal v As Object)
                If Level <> "2" Then
                    own = v
                    Return
                End If
                If app.Current < 0 Then app.[New]("2")
                app.Lines(app.Current)(name) = v
            End Set
        End Property

        Friend Shared Function Num(ByVal line As Dictionary(Of String, Object), ByVal name As String) As Double
            Dim v As Object = Nothing
            line.TryGetValue(name, v)
            Return Val(CStr(If(v, "")))
        End Function
    End Class

    Public Class SIVControls
        Private ReadOnly app As SIVApplication
        Friend ReadOnly Items As New Dictionary(Of String, SIVControl)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(ByVal app As SIVApplication)
            Me.app = app
        End Sub
        Default Public ReadOnly Property Item(ByVal name As String) As SIVControl
            Get
                If Not Items.ContainsKey(name) Then Items(name) = New SIVControl(app, name)
                Return Items(name)
            End Get
        End Property
    End Class

    Public Class SIVApplication
        Implements IDisposable
        Private Shared ReadOnly BatchFields As String() = {"cBatNbr", "cctrltot", "ccrtot", "cbathandling"}
        Private Shared ReadOnly LineFields As String() = {"crefnbr1", "cdoctype1", "ctranamt", "cCuryUnitPrice", "cunitprice", "cqty", "cacct", "csub", "ctrandesc", "ctaxcat", "ctaxiddflt"}
        Private Shared ReadOnly DocTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"Payment", "PA"}, {"Credit Memo", "CM"}, {"Prepayment", "PP"}, {"Debit Memo", "DM"}}
        Private ReadOnly screen As String
        Friend ReadOnly Lines As New List(Of Dictionary(Of String, Object))
        Friend Current As Integer = -1
        Public Property Visible As Boolean
        Public Property EventLog As String = ""
        Public ReadOnly Property Controls As SIVControls

        Friend Sub New(ByVal screen As String)
            Me.screen = screen
            Controls = New SIVControls(Me)
        End Sub

        Friend Shared Function LevelOf(ByVal name As String) As String
            Dim has = Function(list As String()) list.Contains(name, StringComparer.OrdinalIgnoreCase)
            Return If(has(BatchFields), "0", If(has(LineFields), "2", "1"))
        End Function

        Private Function Text(ByVal name As String) As String
            Return Trim(CStr(If(Controls(name).Value, "")))
        End Function

        ''' <summary>New while nothing was entered at the level since its New; else it holds an entity.</summary>
        Public Function GetEntityStatus(ByVal level As String) As sivEntityStatus
            Dim entered = Controls.Items.Values.Any(Function(c) c.Level = level AndAlso Trim(CStr(If(c.Value, ""))) <> "")
            Return If(entered, sivEntityStatus.stExisting, sivEntityStatus.stNew)
        End Function

        ''' <summary>A new line (level 2), a new document (level 1: its lines go too), or a new batch, which
        ''' first releases the batch if its handling is "Release Now".</summary>
        Public Sub [New](ByVal level As String)
            If level = "2" Then
                Lines.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase))
                Current = Lines.Count - 1
                Return
            End If
            If level = "Batch" Then level = "0"
            If level = "0" AndAlso Text("cbathandling") = "Release Now" AndAlso Text("cBatNbr") <> "" Then Release(Text("cBatNbr"))
            For Each c In Controls.Items.Values.Where(Function(x) x.Level <> "2" AndAlso x.Level >= level)
                c.Value = ""
            Next
            Lines.Clear()
            Current = -1
        End Sub

        ''' <summary>The payment screen's detail lines: the current customer's open documents, by reference.</summary>
        Public Function First(ByVal level As String) As Boolean
            If Lines.Count = 0 AndAlso screen = "0803000" Then
                For Each r In Sql("SELECT DocType, RefNbr FROM ARDoc WHERE CustId = @0 AND Rlsed = 1 AND OpenDoc = 1 AND CuryDocBal > 0 AND DocType IN ('IN', 'DM', 'FI') ORDER BY RefNbr", Text("cCustID"))
                    Lines.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {{"cdoctype1", r(0)}, {"crefnbr1", r(1)}})
                Next
            End If
            Current = If(Lines.Count > 0, 0, -1)
            Return Lines.Count > 0
        End Function

        Public Function [Next](ByVal level As String) As Boolean
            If Current + 1 >= Lines.Count Then Return False
            Current += 1
            Return True
        End Function

        ''' <summary>Numbers the batch and writes the document (a released one already there only takes its new
        ''' lines) and its applied lines, unreleased.</summary>
        Public Sub Save()
            If Text("cBatNbr") = "" Then Controls("cBatNbr").Value = Sql("SELECT LPAD(COALESCE(MAX(CAST(BatNbr AS UNSIGNED)), 0) + 1, 6, '0') FROM ARDoc")(0)(0)
            Dim bat = Text("cBatNbr"), cust = Text("cCustID"), ref = Text("cRefNbr"), type = ""
            DocTypes.TryGetValue(Text("cDocType"), type)
            If cust = "" OrElse ref = "" Then Return
            If Sql("SELECT 1 FROM ARDoc WHERE CustId = @0 AND DocType = @1 AND RefNbr = @2 AND Rlsed = 1", cust, type, ref).Count = 0 Then
                Dim amt = Val(Text("cOrigDocAmt")), docDate = Text("cdocdate")
                Sql("REPLACE INTO ARDoc (BatNbr, CpnyID, CustId, DocType, RefNbr, DocDate, DocDesc, OrigDocAmt, CuryDocBal, OpenDoc) VALUES (@0, @1, @2, @3, @4, @5, @6, @7, @7, 1)",
                    bat, Solomon.Kernel.bpes.CpnyID, cust, type, ref, If(docDate = "", "1900-01-01", docDate), Text("cdocdesc"), amt)
            End If
            Sql("DELETE FROM ARTran WHERE CustId = @0 AND TranType = @1 AND RefNbr = @2 AND Rlsed = 0", cust, type, ref)
            Dim n As Integer = 0
            For Each l In Lines.Where(Function(x) SIVControl.Num(x, "ctranamt") <> 0)
                n += 1
                Sql("INSERT INTO ARTran (BatNbr, CustId, TranType, RefNbr, LineNbr, SiteId, CostType, CuryTranAmt, CuryUnitPrice) VALUES (@0, @1, @2, @3, @4, @5, @6, @7, @8)",
                    bat, cust, type, ref, n, l("crefnbr1"), l("cdoctype1"), SIVControl.Num(l, "ctranamt"), SIVControl.Num(l, "cCuryUnitPrice"))
            Next
        End Sub

        ''' <summary>Releases a batch: each line takes its amount (and discount) off the document it pays, and
        ''' the discount off its discount balance, and its amount off the paying document, each rounded to
        ''' the currency's 2 places; a document with nothing left is closed.</summary>
        Private Sub Release(ByVal bat As String)
            Dim batchLines = "FROM ARTran t WHERE t.BatNbr = @0 AND t.Rlsed = 0 AND t.CustId = d.CustId AND "
            Sql("UPDATE ARDoc d SET CuryDocBal = ROUND(CuryDocBal - (SELECT SUM(t.CuryTranAmt + t.CuryUnitPrice) " & batchLines & "t.CostType = d.DocType AND t.SiteId = d.RefNbr), 2), " &
                "CuryDiscBal = ROUND(CuryDiscBal - (SELECT SUM(t.CuryUnitPrice) " & batchLines & "t.CostType = d.DocType AND t.SiteId = d.RefNbr), 2), OpenDoc = CuryDocBal > 0 " &
                "WHERE EXISTS (SELECT 1 " & batchLines & "t.CostType = d.DocType AND t.SiteId = d.RefNbr)", bat)
            Sql("UPDATE ARDoc d SET CuryDocBal = ROUND(CuryDocBal - (SELECT SUM(t.CuryTranAmt) " & batchLines & "t.TranType = d.DocType AND t.RefNbr = d.RefNbr), 2), OpenDoc = CuryDocBal > 0 " &
                "WHERE EXISTS (SELECT 1 " & batchLines & "t.TranType = d.DocType AND t.RefNbr = d.RefNbr)", bat)
            Sql("UPDATE ARDoc SET Rlsed = 1 WHERE BatNbr = @0", bat)
            Sql("UPDATE ARTran SET Rlsed = 1 WHERE BatNbr = @0", bat)
        End Sub

        ''' <summary>Deletes the batch's unreleased documents and lines.</summary>
        Public Sub Delete(ByVal level As String)
            Sql("DELETE FROM ARDoc WHERE BatNbr = @0 AND Rlsed = 0", Text("cBatNbr"))
            Sql("DELETE FROM ARTran WHERE BatNbr = @0 AND Rlsed = 0", Text("cBatNbr"))
            Controls("cbathandling").Value = ""
            [New]("0")
        End Sub

        Public Sub Quit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Shared Function Sql(ByVal text As String, ParamArray values As Object()) As List(Of Object())
            Dim rows As New List(Of Object())
            Using cmd As New MySqlConnector.MySqlCommand(text, Solomon.Kernel.Db.Connection)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@" & i, values(i))
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        rows.Add(row)
                    End While
                End Using
            End Using
            Return rows
        End Function
    End Class

End Namespace

Namespace Solomon.Kernel
    Partial Public Module VBTools
        ''' <summary>Starts one of the host screens that the stand-in serves (0801000, 0803000) to be driven from
        ''' code; hScreenID 0 tells it started, -1 that there is no such screen.</summary>
        Public Function StartAppAndAutomate(ByVal exeName As String, ByRef hScreenID As Short, ByRef hScreenHandle As Integer) As Microsoft.Dynamics.SL.ObjectModel.SIVApplication
            Dim screen As String = IO.Path.GetFileNameWithoutExtension(exeName)
            hScreenHandle = 0
            hScreenID = CShort(If(screen = "0801000" OrElse screen = "0803000", 0, -1))
            Return If(hScreenID = 0, New Microsoft.Dynamics.SL.ObjectModel.SIVApplication(screen), Nothing)
        End Function
    End Module
End Namespace

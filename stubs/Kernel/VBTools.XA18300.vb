' Stand-in for the host kernel's calls that XA18300 (payment application) uses: money arithmetic,
' sorted memory arrays, setting grid columns, record writes, numbered messages and their answers,
' the screen's other forms, auto-numbering of a new record's key, and totals that follow a detail
' column (a total field's Trigger).
Namespace Solomon.Kernel

    Partial Public Module VBTools
        Public Const DBSUCCESS As Short = 0
        Public Const MB_YESNO As Integer = 4
        Public Const IDYES As Integer = 6
        Public CNULL As Object = Nothing
        Friend LastResponse As Integer

        ''' <summary>The answer to the last message that asked a question.</summary>
        Public Function MessResponse() As Integer
            Return LastResponse
        End Function

        Private ReadOnly MessTexts As New Dictionary(Of Integer, String) From {
            {15, "The discount cannot exceed the discount balance of %s."},
            {217, "The amount applied and the discount exceed the document balance."},
            {3007, "This reference number is already in use."},
            {12338, "The document date is past the discount date."}}

        ''' <summary>Shows message number n, with %s standing for each argument in turn.</summary>
        Public Sub Messf(ByVal n As Integer, ByVal ParamArray args As Object())
            Dim text As String = If(MessTexts.ContainsKey(n), MessTexts(n), "Message " & n)
            For Each a In args
                Dim i As Integer = text.IndexOf("%s")
                If i >= 0 Then text = text.Substring(0, i) & CStr(a) & text.Substring(i + 2)
            Next
            LastResponse = MsgBox(text, MsgBoxStyle.Exclamation, "Message " & n)
        End Sub

        Public Sub Mess(ByVal n As Integer)
            Messf(n)
        End Sub

        ''' <summary>Shows a progress or error message where the user sees it (-2 clears it).</summary>
        Public Sub Status(ByVal kind As Integer, ByVal a As Integer, ByVal text As String, ByVal b As Integer)
            If Form.ActiveForm IsNot Nothing AndAlso text <> "" Then Form.ActiveForm.Text = text
        End Sub

        ''' <summary>Money arithmetic, rounded to the currency's 2 places (precision -32768) or to the places given.</summary>
        Public Function FPRnd(ByVal a As Double, Optional ByVal places As Integer = -32768) As Double
            Return Math.Round(a, If(places = -32768, 2, places), MidpointRounding.AwayFromZero)
        End Function

        Public Function FPAdd(ByVal a As Double, ByVal b As Double, Optional ByVal places As Integer = -32768) As Double
            Return FPRnd(a + b, places)
        End Function

        Public Function FPSub(ByVal a As Double, ByVal b As Double, Optional ByVal places As Integer = -32768) As Double
            Return FPRnd(a - b, places)
        End Function

        Private Function AsDate(ByVal v As Object) As Date
            If TypeOf v Is Date Then Return CDate(v)
            Dim n As Integer = CInt(v)
            Return If(n <= 0, NULLDATE, Date.FromOADate(n))
        End Function

        ''' <summary>Compares two dates (Date, or Integer day numbers where 0 is the null date): -1, 0 or 1.</summary>
        Public Function DateCmp(ByVal a As Object, ByVal b As Object) As Short
            Return CShort(Math.Sign(AsDate(a).Date.CompareTo(AsDate(b).Date)))
        End Function

        ''' <summary>Adds incr to the number in s, keeping it len characters wide with leading zeros.</summary>
        Public Sub IncrStrg(ByRef s As String, ByVal len As Integer, ByVal incr As Integer)
            s = (CLng(Val(s)) + incr).ToString().PadLeft(len, "0"c)
        End Sub

        ''' <summary>The host's transactions: each statement here is committed as it runs, or with the Save whose update it runs in.</summary>
        Public Sub TranBeg(ByVal abortable As Object)
        End Sub

        Public Sub TranEnd()
        End Sub

        ''' <summary>Writes a record to the table named (inserted or updated by its key).</summary>
        Public Function SInsert1(ByVal cursor As Short, ByVal table As String, ByVal buffer As SolomonDataObject, Optional ByVal size As Integer = 0) As Short
            Db.WriteRecord(table, buffer)
            Return DBSUCCESS
        End Function

        Public Function SUpdate1(ByVal cursor As Short, ByVal table As String, ByVal buffer As SolomonDataObject, Optional ByVal size As Integer = 0) As Short
            Db.WriteRecord(table, buffer)
            Return DBSUCCESS
        End Function

        ''' <summary>Fetches the first row of the cursor's last statement (a procedure that sums a group).</summary>
        Public Function SGroupFetch1(ByVal cursor As Short, ByVal buffer As SolomonDataObject, Optional ByVal size As Integer = 0) As Short
            Return SFetch1(cursor, buffer)
        End Function

        ''' <summary>Enters a value into a field as a user would: its check runs, and a refused value is not taken.</summary>
        Public Function SetObjectValue(ByVal control As Object, ByVal value As Object) As Short
            Dim f As SLField = CType(control, SLField)
            If Not f.Check(CStr(value)) Then Return RETURN_CANCEL
            f.Display()
            Return 0
        End Function

        Private Function GridOf(ByVal control As Object) As MemArray
            Dim f As SLField = CType(control, SLField)
            Return MemArrays.Values.FirstOrDefault(Function(m) m.Grid IsNot Nothing AndAlso m.Grid.View.Columns.Contains(f.Name) AndAlso m.Grid.FindForm() Is f.FindForm())
        End Function

        ''' <summary>Sets a property of a grid's column (enabled: the column can be typed in).</summary>
        Public Sub MSetProp(ByVal control As Object, ByVal prop As String, ByVal value As Object)
            Dim m As MemArray = GridOf(control)
            If m IsNot Nothing AndAlso String.Equals(prop, "enabled", StringComparison.OrdinalIgnoreCase) Then m.Grid.View.Columns(CType(control, Control).Name).ReadOnly = Not CBool(value)
        End Sub

        ''' <summary>Sets a grid column's field to a value in every line.</summary>
        Public Sub MSet(ByVal control As Object, ByVal value As Object)
            Dim f As SLField = CType(control, SLField)
            Dim m As MemArray = GridOf(control)
            If m Is Nothing OrElse f.Ref Is Nothing Then Return
            Dim keep As Integer = m.Current
            For i As Integer = 0 To m.Rows.Count - 1
                m.Load(i)
                f.Ref.Entry.Buffer.SetField(f.Ref.FieldName, value)
                MUpdate(m.Handle)
            Next
            m.Load(keep)
            m.Grid.ShowRows()
        End Sub

        ''' <summary>Sets sort key number index of a memory array: the field at a byte offset of the buffer.</summary>
        Public Sub MKeyOffset(ByVal handle As Short, ByVal index As Integer, ByVal buffer As SolomonDataObject, ByVal offset As Integer, ByVal type As Integer, ByVal length As Integer, ByVal ascending As Boolean)
            Dim m As MemArray = MemOf(handle)
            While m.SortKeys.Count <= index
                m.SortKeys.Add(Nothing)
            End While
            m.SortKeys(index) = New KeyValuePair(Of FieldLayout, Boolean)(buffer.FieldAt(offset), ascending)
        End Sub

        ''' <summary>Sorts a memory array's rows by its keys; each row keeps its line status.</summary>
        Public Sub MSort(ByVal handle As Short)
            Dim m As MemArray = MemOf(handle)
            Dim i As Integer = Array.FindIndex(m.Buffers, Function(b) b IsNot Nothing)
            Dim sorted = m.Rows.OrderBy(Function(r) 0)
            For Each key In m.SortKeys
                If key.Key Is Nothing Then Continue For
                Dim sel As Func(Of MemRow, Object) = Function(r) r.Values(i).GetField(key.Key.Name)
                sorted = If(key.Value, sorted.ThenBy(sel), sorted.ThenByDescending(sel))
            Next
            Dim list = sorted.ToList()
            m.Rows.Clear()
            m.Rows.AddRange(list)
            m.Current = -1
        End Sub

        Public Sub Grid_Sortable(ByVal level As Integer, ByVal grid As DSLGrid)
        End Sub

        Public Sub LoadForm(ByVal form As Form)
            form.CreateControl()
        End Sub

        ''' <summary>Shows one of the screen's other forms, modal or not.</summary>
        Public Sub DispForm(ByVal form As Form, ByVal modal As Boolean)
            If Not modal Then
                form.Show()
                Return
            End If
            ' Mono leaves the other forms disabled when a dialog ends by Hide, as the screens' dialogs do.
            Dim others As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot form AndAlso x.Enabled).ToList()
            form.ShowDialog()
            others.ForEach(Sub(x) x.Enabled = True)
        End Sub

        Public Sub HideForm(ByVal form As Form)
            form.Hide()
        End Sub

        ''' <summary>Saves the open screen's changes, as its toolbar's Save does.</summary>
        Public Sub Edit_Save()
            For Each f As Form In Application.OpenForms
                Dim u As DSLUpdate = f.Controls.Find("Update1", True).OfType(Of DSLUpdate)().FirstOrDefault()
                If u IsNot Nothing Then
                    u.Save(True)
                    Return
                End If
            Next
        End Sub

        ''' <summary>Each key field numbered by a procedure (AutoNbrDefault), with the other field that takes its number.</summary>
        Private ReadOnly AutoNumbers As New List(Of Tuple(Of SLField, String, SLField))

        Public Function AutoNbrDefault(ByVal key As Object, ByVal procedure As String, ByVal other As Object, ByVal unused As Object) As Short
            AutoNumbers.Add(Tuple.Create(CType(key, SLField), procedure, TryCast(other, SLField)))
            Return 0
        End Function

        ''' <summary>At Save: a blank numbered key takes the next number that its procedure hands out, and
        ''' so does the other field in the buffer and in every line of its grid.</summary>
        Friend Sub AutoNumber(ByVal form As Form)
            For Each a In AutoNumbers.Where(Function(x) x.Item1.FindForm() Is form AndAlso x.Item1.Ref IsNot Nothing)
                If Trim(CStr(a.Item1.Ref.Value())) <> "" Then Continue For
                Dim rows = Db.Query(a.Item2)
                If rows.Count = 0 Then Continue For
                Dim nbr As String = Trim(CStr(rows(0).Values.First()))
                a.Item1.Ref.Entry.Buffer.SetField(a.Item1.Ref.FieldName, nbr)
                If a.Item3 Is Nothing OrElse a.Item3.Ref Is Nothing Then Continue For
                a.Item3.Ref.Entry.Buffer.SetField(a.Item3.Ref.FieldName, nbr)
                Dim m As MemArray = GridOf(a.Item3)
                If m Is Nothing Then Continue For
                For Each r In m.Rows
                    For Each b In r.Values.Where(Function(x) x IsNot Nothing AndAlso x.Field(a.Item3.Ref.FieldName) IsNot Nothing)
                        b.SetField(a.Item3.Ref.FieldName, nbr)
                    Next
                Next
            Next
        End Sub

        ''' <summary>After a field took a new value: each total whose Trigger names that field adds the change.</summary>
        Friend Sub RunTriggers(ByVal field As SLField, ByVal old As Object)
            If field.Ref Is Nothing Then Return
            Dim name As String = field.Ref.BufferName & "." & field.Ref.FieldName
            For Each t As DSLFloat In BoundControls.OfType(Of DSLFloat)().Where(Function(c) c.Ref IsNot Nothing AndAlso String.Equals(c.Trigger.Split(";"c)(0), name, StringComparison.OrdinalIgnoreCase))
                Dim change As Double = CDbl(field.Ref.Value()) - CDbl(old)
                t.Ref.Entry.Buffer.SetField(t.Ref.FieldName, FPAdd(CDbl(t.Ref.Value()), change))
                t.Display()
            Next
        End Sub
    End Module

End Namespace

Namespace Microsoft.Dynamics.SL.Controls
    Public Enum FloatFieldClassConstants
        Normal = 0
    End Enum

    Partial Public Class DSLOption
        ''' <summary>Options of one frame that share a FieldName are one field: each choice is checked
        ''' through the first of them in tab order, whose ChkEvent the screen handles.</summary>
        Protected Overrides Sub Commit()
            Dim owner As DSLOption = If(Parent Is Nothing OrElse FieldName = "", Me, Parent.Controls.OfType(Of DSLOption)().Where(Function(o) String.Equals(o.FieldName, FieldName, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(o) o.TabIndex).First())
            If owner Is Me Then
                MyBase.Commit()
            ElseIf CType(Editor, RadioButton).Checked AndAlso Trim(TrueText) <> Trim(BufferText()) Then
                If owner.Check(TrueText) Then DispFields(FindForm(), Nothing, Nothing) Else Display()
            End If
        End Sub
    End Class

    Partial Public Class DSLFloat
        Public Property Min As Double
        Public Property Max As Double
        ''' <summary>"buffer.field;c;i": this total follows the sum of that detail field.</summary>
        Public Property Trigger As String = ""
    End Class
End Namespace

Namespace Microsoft.VisualBasic.Compatibility.VB6
    ''' <summary>A string kept at a fixed length: cut, or padded with spaces.</summary>
    Public Class FixedLengthString
        Private ReadOnly size As Integer
        Private text As String
        Public Sub New(ByVal size As Integer)
            Me.size = size
            text = New String(" "c, size)
        End Sub
        Public Property Value As String
            Get
                Return text
            End Get
            Set(ByVal v As String)
                text = Left(If(v, "") & New String(" "c, size), size)
            End Set
        End Property
    End Class
End Namespace

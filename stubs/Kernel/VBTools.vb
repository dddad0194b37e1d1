' Stand-in for the host kernel's screen calls (VBTools): buffers named by SetAddr, cursors, fetches
' into buffers, the binding of controls to buffers and the display of their values.
Namespace Solomon.Kernel

    ''' <summary>A buffer that SetAddr named, with its null copy and its level.</summary>
    Public Class BufferEntry
        Public Name As String
        Public Level As Short
        Public Buffer As SolomonDataObject
        Public NullBuffer As SolomonDataObject
    End Class

    ''' <summary>A cursor: its level, its tables, and the rows of its last query.</summary>
    Public Class CursorEntry
        Public Level As Short
        Public Name As String
        Public Table As String
        Public UpdateTable As String
        Public Rows As New List(Of Dictionary(Of String, Object))
        Public Position As Integer
        Public Found As Boolean
    End Class

    Partial Public Module VBTools
        Public Const NOTFOUND As Short = 9
        Public Const RETURN_CANCEL As Short = 32000
        Public Const NOLEVEL As Short = 15
        Public serr1, serr2, serr3 As Short
        Public PNULL As Object = Nothing
        Public bpes As New SessionValues
        Public ReadOnly Buffers As New Dictionary(Of String, BufferEntry)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Cursors As New Dictionary(Of Short, CursorEntry)
        ''' <summary>Every bound control that has been created and not disposed.</summary>
        Public ReadOnly BoundControls As New List(Of SLField)
        Private nextCursor As Short = 0
        ''' <summary>The level of the control or grid that the user last entered.</summary>
        Public ActiveLevel As Short

        ''' <summary>Starts a screen: the session values, with the screen's number from its program.</summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
        Public Sub ApplInit()
            bpes = New SessionValues
            Db.LoadSession()
            If bpes.ScrnNbr = "" Then bpes.ScrnNbr = Reflection.Assembly.GetCallingAssembly().GetName().Name
            Buffers.Clear()
            Cursors.Clear()
            MemArrays.Clear()
            LevelChanged.Clear()
        End Sub

        Public Sub SetAddr(ByVal level As Short, ByVal name As String, ByVal buffer As SolomonDataObject, ByVal nullBuffer As SolomonDataObject)
            Buffers(name) = New BufferEntry With {.Name = name, .Level = level, .Buffer = buffer, .NullBuffer = nullBuffer}
        End Sub

        Public Sub SqlCursor(ByRef cursor As Short, ByVal flags As Integer)
            SqlCursorEx(cursor, flags, "", "", "")
        End Sub

        Public Sub SqlCursorEx(ByRef cursor As Short, ByVal flags As Integer, ByVal name As String, ByVal table As String, ByVal updateTable As String)
            nextCursor += 1S
            cursor = nextCursor
            Cursors(cursor) = New CursorEntry With {.Level = CShort(flags And &HF), .Name = name, .Table = table, .UpdateTable = updateTable}
        End Sub

        Public Sub SqlFree(ByVal cursor As Short)
            Cursors.Remove(cursor)
        End Sub

        Friend Function CursorOf(ByVal cursor As Short) As CursorEntry
            Dim c As CursorEntry = Nothing
            If Not Cursors.TryGetValue(cursor, c) Then
                c = New CursorEntry With {.Level = NOLEVEL}
                Cursors(cursor) = c
            End If
            Return c
        End Function

        ''' <summary>Runs a query on a cursor and fills the buffer from its first row; 9 when there is none.</summary>
        Public Function SqlFetch1(ByRef cursor As Short, ByVal sqlText As String, ByVal buffer As SolomonDataObject, Optional ByVal size As Integer = 0) As Short
            Dim c As CursorEntry = CursorOf(cursor)
            c.Rows = Db.Query(sqlText)
            c.Position = 0
            Return SFetch1(cursor, buffer)
        End Function

        ''' <summary>Fills the buffer from the cursor's next row; NOTFOUND when there is none.</summary>
        Public Function SFetch1(ByVal cursor As Short, ByVal buffer As SolomonDataObject, Optional ByVal size As Integer = 0) As Short
            Dim c As CursorEntry = CursorOf(cursor)
            c.Found = c.Position < c.Rows.Count
            If Not c.Found Then Return NOTFOUND
            Db.Fill(buffer, c.Rows(c.Position))
            c.Position += 1
            Return DBSUCCESS
        End Function

        ''' <summary>Runs a statement on a cursor, keeping any rows that it returns for SFetch1.</summary>
        Public Sub sql(ByVal cursor As Short, ByVal sqlText As String)
            Dim c As CursorEntry = CursorOf(cursor)
            c.Rows = Db.Query(sqlText)
            c.Position = 0
        End Sub

        Private Const SqlSpace As String = " "

        Public Function SParm(ByVal value As Object) As String
            Return SqlSpace & "'" & Replace(If(value Is Nothing, "", CStr(value)), "'", "''") & "'" & SqlSpace
        End Function

        Public Function IParm(ByVal value As Object) As String
            Return SqlSpace & CLng(value).ToString(Globalization.CultureInfo.InvariantCulture) & SqlSpace
        End Function

        Public Function DParm(ByVal value As Object) As String
            Dim d As Date = If(TypeOf value Is Integer, Date.FromOADate(CInt(value)), CDate(value)) ' an Integer date: days as GetSysDate gives
            Return SqlSpace & "'" & d.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "'" & SqlSpace
        End Function

        Public ReadOnly Property NULLDATE As Date
            Get
                Return #1/1/1900#
            End Get
        End Property

        Public Sub GetSysDate(ByRef value As Integer)
            value = CInt(Date.Today.ToOADate())
        End Sub

        Public Sub GetSysDate(ByRef value As Date)
            value = Date.Today
        End Sub

        Public Function IS_AppServer() As Short
            Return 0
        End Function

        Public Sub SendMessage_to_SWim(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        End Sub

        ''' <summary>Binds each created control to its buffer by its FieldName; the fields then hold their
        ''' defaults, as for a new record.</summary>
        Public Sub ScreenInit()
            For Each f As SLField In BoundControls.ToArray()
                f.Bind()
            Next
            For Each b As BufferEntry In Buffers.Values
                If b.NullBuffer IsNot Nothing AndAlso b.Buffer IsNot Nothing Then b.NullBuffer.CopyClass(b.Buffer)
            Next
            For Each f As SLField In BoundControls.ToArray()
                f.ApplyDefault()
            Next
            For Each f As SLField In BoundControls.ToArray()
                f.Display() ' the screen starts showing its buffers, so only a user's change is checked
            Next
            For Each o As DSLOption In BoundControls.OfType(Of DSLOption)().Where(Function(x) x.Ref IsNot Nothing AndAlso x.[Default] <> "").ToArray()
                If o.Check(o.BufferText()) Then DispFields(o.FindForm(), Nothing, Nothing) ' the option its Default chooses is checked as a user's choice of it
            Next
        End Sub

        Public Sub ScreenExit(ByVal a As String, ByVal b As String)
        End Sub

        Friend Function ControlsOf(ByVal form As Control) As IEnumerable(Of SLField)
            Dim f As Form = TryCast(form, Form)
            Return BoundControls.Where(Function(c) f Is Nothing OrElse c.FindForm() Is f)
        End Function

        ''' <summary>Shows the buffers' values in the form's controls, or in those from first to last in tab order.</summary>
        Public Sub DispFields(ByVal form As Object, ByVal first As Object, ByVal last As Object)
            Dim list = ControlsOf(TryCast(form, Control)).ToList()
            If TypeOf first Is SLField Then
                Dim a As Integer = CType(first, SLField).TabIndex
                Dim z As Integer = If(TypeOf last Is SLField, CType(last, SLField).TabIndex, a)
                list = list.Where(Function(c) c.TabIndex >= Math.Min(a, z) AndAlso c.TabIndex <= Math.Max(a, z)).ToList()
            End If
            For Each c As SLField In list
                c.Display()
            Next
            For Each m As MemArray In MemArrays.Values
                If m.Grid IsNot Nothing AndAlso (form Is Nothing OrElse m.Grid.FindForm() Is form) Then m.Grid.RefreshCurrentRow()
            Next
        End Sub

        Public Sub DispField(ByVal control As Object)
            Dim f As SLField = TryCast(control, SLField)
            If f IsNot Nothing Then f.Display()
            If f IsNot Nothing AndAlso GridOf(f) IsNot Nothing Then GridOf(f).Grid.RefreshCurrentRow() ' a grid column: its current line
        End Sub

        ''' <summary>Records whether a level has unsaved changes (set) or returns it (test).</summary>
        Friend ReadOnly LevelChanged As New Dictionary(Of Short, Short)

        Public Sub SetLevelChg(ByVal level As Short, ByVal status As Short)
            LevelChanged(level) = status
        End Sub

        Public Function TestLevelChg(ByVal level As Short) As Short
            Dim v As Short
            LevelChanged.TryGetValue(level, v)
            Return v
        End Function

        Friend Function BufferOf(ByVal name As String) As BufferEntry
            Dim b As BufferEntry = Nothing
            Buffers.TryGetValue(name, b)
            Return b
        End Function
    End Module

End Namespace

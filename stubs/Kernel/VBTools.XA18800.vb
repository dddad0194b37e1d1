' Stand-in for the host kernel's calls that XA18800 (inquiry) uses: control properties, the record
' toolbar's buttons, loading a memory array from a cursor, and calling another screen.
Namespace Solomon.Kernel

    Partial Public Module VBTools
        ''' <summary>Separates the parameters handed to another screen.</summary>
        Public Const PRMSEP As String = ";"

        ''' <summary>Sets a property (by name, any case) on a control, or on each control of the form from first to last in tab order.</summary>
        Public Sub SetProps(ByVal form As Object, ByVal first As Control, ByVal last As Control, ByVal prop As String, ByVal value As Object)
            Dim targets As IEnumerable(Of Control) = {first}
            If last IsNot first Then
                Dim a As Integer = Math.Min(first.TabIndex, last.TabIndex), z As Integer = Math.Max(first.TabIndex, last.TabIndex)
                targets = AllControlsOf(CType(form, Control)).Where(Function(c) c.TabIndex >= a AndAlso c.TabIndex <= z)
            End If
            For Each c As Control In targets.ToList()
                CallByName(c, prop, CallType.Let, value)
            Next
        End Sub

        Private Function AllControlsOf(ByVal c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControlsOf(x)))
        End Function

        ''' <summary>Enables or disables the record toolbar's buttons: 1 New, 2 Delete, 4 Save, 8 Cancel.</summary>
        Public Sub SetButton(ByVal buttons As Integer, ByVal level As Integer, ByVal enabled As Object)
            If level > 0 Then Return ' a detail level's buttons: the stand-in's toolbar has only the header's
            Dim names As String() = {"tbNew", "tbDelete", "tbSave", "tbCancel"}
            For Each f As Form In BoundControls.Select(Function(c) c.FindForm()).Where(Function(x) x IsNot Nothing).Distinct().ToList()
                For i As Integer = 0 To names.Length - 1
                    If (buttons And (1 << i)) = 0 Then Continue For
                    For Each b As Control In f.Controls.Find(names(i), True)
                        b.Enabled = CBool(enabled)
                    Next
                Next
            Next
        End Sub

        ''' <summary>Adds each row of a cursor's last query to a memory array. Where the cursor names several
        ''' tables, each buffer takes its own table's value of a column that the tables share.</summary>
        Public Sub MLoad(ByVal handle As Short, ByVal cursor As Short)
            Dim m As MemArray = MemOf(handle)
            Dim tables As String() = CursorOf(cursor).Table.Split(","c).Select(Function(t) t.Trim() & ".").ToArray()
            For Each r In CursorOf(cursor).Rows
                For i As Integer = 0 To m.Buffers.Length - 1
                    If m.Buffers(i) Is Nothing Then Continue For
                    Db.Fill(m.Buffers(i), r)
                    If i < tables.Length Then
                        Dim t As String = tables(i)
                        Dim own = r.Where(Function(kv) kv.Key.StartsWith(t, StringComparison.OrdinalIgnoreCase))
                        Db.Fill(m.Buffers(i), own.ToDictionary(Function(kv) kv.Key.Substring(t.Length), Function(kv) kv.Value))
                    End If
                Next
                Dim row As New MemRow With {.Status = NOTCHANGED}
                m.Store(row)
                m.Rows.Add(row)
            Next
        End Sub

        ''' <summary>Calls another of the host's screens with its parameters; the host's own screens are not here.</summary>
        Public Sub CallApplicWait(ByVal screen As String, ByVal parameters As String)
        End Sub
    End Module

End Namespace

' Stand-in for the host kernel's memory arrays (the M* calls) and the detail grids that show them
' (DetailSetup, DetailLoad). A row keeps a copy of each of its buffers and a line status.
Namespace Solomon.Kernel

    Public Class MemRow
        Public Values As SolomonDataObject()
        Public Status As Short
    End Class

    Public Class MemArray
        Public Buffers As SolomonDataObject()
        Public Handle As Short
        Public Rows As New List(Of MemRow)
        Public DeletedRows As New List(Of MemRow)
        Public Current As Integer = -1
        Public Grid As Microsoft.Dynamics.SL.Controls.DSLGrid
        Public Cursor As Short
        Public LineNbrOffset As Integer = -1
        Public SortKeys As New List(Of KeyValuePair(Of FieldLayout, Boolean))

        ''' <summary>Copies the current row into the live buffers; past the last row, the new line: the null buffers and the columns' defaults.</summary>
        Public Sub Load(ByVal index As Integer)
            Current = index
            If index < 0 Then Return
            If index >= Rows.Count Then
                For Each b In Buffers
                    Dim entry = VBTools.Buffers.Values.FirstOrDefault(Function(x) x.Buffer Is b)
                    If b IsNot Nothing AndAlso entry IsNot Nothing AndAlso entry.NullBuffer IsNot Nothing Then b.CopyClass(entry.NullBuffer)
                Next
                If Grid IsNot Nothing Then Grid.ApplyDefaults()
                Return
            End If
            For i As Integer = 0 To Buffers.Length - 1
                If Buffers(i) IsNot Nothing Then Buffers(i).CopyClass(Rows(index).Values(i))
            Next
        End Sub

        ''' <summary>Copies the live buffers into a row.</summary>
        Public Sub Store(ByVal row As MemRow)
            row.Values = Buffers.Select(Function(b) If(b Is Nothing, Nothing, b.Clone())).ToArray()
        End Sub

        Public ReadOnly Property Level As Short
            Get
                Return CursorOf(Cursor).Level
            End Get
        End Property
    End Class

    Partial Public Module VBTools
        Public Const NEWROW As Short = 0
        Public Const INSERTED As Short = 1
        Public Const UPDATED As Short = 2
        Public Const DELETED As Short = 3
        Public Const NOTCHANGED As Short = 4

        Public ReadOnly MemArrays As New Dictionary(Of Short, MemArray)
        Private nextMem As Short = 0

        Friend Function MemOf(ByVal handle As Short) As MemArray
            Return MemArrays(handle)
        End Function

        Private Function NewMem(ByVal buffers As Object()) As Short
            nextMem += 1S
            MemArrays(nextMem) = New MemArray With {.Handle = nextMem, .Buffers = buffers.Select(Function(b) TryCast(b, SolomonDataObject)).ToArray()}
            Return nextMem
        End Function

        Public Function MOpen(ByVal delRetToSystem As Boolean, ByVal b1 As Object, ByVal b2 As Object, ByVal b3 As Object, ByVal b4 As Object) As Short
            Return NewMem({b1, b2, b3, b4})
        End Function

        Public Sub MClose(ByVal handle As Short)
            MemArrays.Remove(handle)
        End Sub

        ''' <summary>Binds a grid to a memory array over the cursor's buffers.</summary>
        Public Function DetailSetup(ByVal cursor As Short, ByVal grid As Microsoft.Dynamics.SL.Controls.DSLGrid, ByVal lineNbrOffset As Object, ByVal b1 As Object, ByVal b2 As Object, ByVal b3 As Object, ByVal b4 As Object) As Short
            Dim h As Short = NewMem({b1, b2, b3, b4})
            Dim m As MemArray = MemOf(h)
            m.Cursor = cursor
            m.Grid = grid
            If lineNbrOffset IsNot Nothing Then m.LineNbrOffset = CInt(lineNbrOffset)
            grid.Setup(m)
            Return h
        End Function

        Public Sub MClear(ByVal handle As Short)
            Dim m As MemArray = MemOf(handle)
            m.Rows.Clear()
            m.DeletedRows.Clear()
            m.Current = -1
        End Sub

        Public Function MArrayCnt(ByVal handle As Short) As Short
            Return CShort(MemOf(handle).Rows.Count)
        End Function

        Private Function MoveTo(ByVal m As MemArray, ByVal index As Integer, ByRef status As Short) As Short
            If index < 0 OrElse index >= m.Rows.Count Then Return NOTFOUND
            m.Load(index)
            status = m.Rows(index).Status
            Return DBSUCCESS
        End Function

        Public Function MFirst(ByVal handle As Short, ByRef status As Short) As Short
            Return MoveTo(MemOf(handle), 0, status)
        End Function

        Public Function MNext(ByVal handle As Short, ByRef status As Short) As Short
            Dim m As MemArray = MemOf(handle)
            Return MoveTo(m, m.Current + 1, status)
        End Function

        ''' <summary>Adds the buffers as a new row, which becomes the current one.</summary>
        Public Sub MInsert(ByVal handle As Short)
            Dim m As MemArray = MemOf(handle)
            Dim row As New MemRow With {.Status = INSERTED}
            m.Store(row)
            m.Rows.Add(row)
            m.Current = m.Rows.Count - 1
        End Sub

        ''' <summary>Writes the buffers back into the current row.</summary>
        Public Function MUpdate(ByVal handle As Short) As Short
            Dim m As MemArray = MemOf(handle)
            If m.Current < 0 OrElse m.Current >= m.Rows.Count Then Return 0
            Dim row As MemRow = m.Rows(m.Current)
            m.Store(row)
            If row.Status = NOTCHANGED Then row.Status = UPDATED
            Return 0
        End Function

        ''' <summary>Removes the current row; the next one becomes current.</summary>
        Public Function MDelete(ByVal handle As Short, ByRef status As Short) As Short
            Dim m As MemArray = MemOf(handle)
            If m.Current < 0 OrElse m.Current >= m.Rows.Count Then Return NOTFOUND
            m.Rows.RemoveAt(m.Current)
            Return MoveTo(m, m.Current, status)
        End Function

        Public Function MGetRowNum(ByVal handle As Short) As Short
            Return CShort(MemOf(handle).Current + 1)
        End Function

        Public Function MSetRow(ByVal handle As Short, ByVal rowNum As Short) As Short
            MemOf(handle).Load(rowNum - 1)
            Return DBSUCCESS
        End Function

        Public Function MGetLineStatus(ByVal handle As Short) As Short
            Dim m As MemArray = MemOf(handle)
            If m.Current < 0 OrElse m.Current >= m.Rows.Count Then Return NEWROW
            Return m.Rows(m.Current).Status
        End Function

        Public Function MSetLineStatus(ByVal handle As Short, ByVal status As Short) As Short
            Dim m As MemArray = MemOf(handle)
            If m.Current < 0 OrElse m.Current >= m.Rows.Count Then Return NOTFOUND
            m.Rows(m.Current).Status = status
            Return 0
        End Function

        ''' <summary>Shows the array's rows in its grid.</summary>
        Public Function MDisplay(ByVal handle As Short) As Short
            Dim m As MemArray = MemOf(handle)
            If m.Grid IsNot Nothing Then m.Grid.ShowRows()
            Return 0
        End Function

        ''' <summary>Loads a grid's rows through its SLDBNav procedure and the key fields that it names.</summary>
        Public Sub DetailLoad(ByVal grid As Microsoft.Dynamics.SL.Controls.DSLGrid)
            Dim m As MemArray = grid.Memory
            ' A grid without an SLDBNav procedure is loaded by the screen's own code.
            If m Is Nothing OrElse SLSpec.Parse(grid.SLDBNav).Procedure = "" Then Return
            m.Rows.Clear()
            m.Current = -1
            Dim nav As SLSpec = SLSpec.Parse(grid.SLDBNav)
            If nav.Procedure <> "" Then
                For Each r In Db.Query(nav.Procedure & " " & String.Join(",", nav.Args.Select(Function(a) SParm(a.Value(m.Level)))))
                    For Each b In m.Buffers
                        If b IsNot Nothing Then Db.Fill(b, r)
                    Next
                    Dim row As New MemRow With {.Status = NOTCHANGED}
                    m.Store(row)
                    m.Rows.Add(row)
                Next
            End If
            grid.ShowRows()
        End Sub
    End Module

End Namespace

' Stand-in for the host kernel's fetches through a control's DBNav or PV procedure (XA18100).
Imports Microsoft.Dynamics.SL.Controls

Namespace Solomon.Kernel

    Partial Public Module VBTools
        ''' <summary>The field whose check (ChkEvent) is running: the one a PNULL control stands for.</summary>
        Public CheckingField As SLField

        ''' <summary>Fetches the record named by the control's DBNav procedure and the value; not found, a new
        ''' record starts: the buffer's null copy with its fields' defaults and the value.</summary>
        Public Function DBNavFetch1(ByVal control As Object, ByRef cursor As Short, ByVal value As String, ByVal buffer As SolomonDataObject) As Short
            Dim c As SLField = If(TryCast(control, SLField), CheckingField)
            Dim r As Short = FetchThrough(c.DBNav, cursor, value, buffer)
            Dim e As BufferEntry = Buffers.Values.FirstOrDefault(Function(b) b.Buffer Is buffer)
            If r = NOTFOUND AndAlso e IsNot Nothing AndAlso e.NullBuffer IsNot Nothing Then
                buffer.CopyClass(e.NullBuffer)
                For Each f As SLField In BoundControls.Where(Function(x) x.Entry Is e).ToArray()
                    f.ApplyDefault()
                Next
                If c.Ref IsNot Nothing AndAlso c.Ref.Entry Is e Then buffer.SetField(c.Ref.FieldName, value)
            End If
            Return r
        End Function

        ''' <summary>Fetches the record named by the control's PV procedure and the value (PNULL: the field being checked).</summary>
        Public Function PVChkFetch1(ByVal control As Object, ByRef cursor As Short, ByVal value As String, ByVal buffer As SolomonDataObject) As Short
            Return FetchThrough(If(TryCast(control, SLField), CheckingField).PV, cursor, value, buffer)
        End Function

        Private Function FetchThrough(ByVal spec As String, ByRef cursor As Short, ByVal value As String, ByVal buffer As SolomonDataObject) As Short
            Dim s As SLSpec = SLSpec.Parse(spec)
            Dim args = s.Args.Select(Function(a) SParm(a.Value())).ToList()
            args.Add(SParm(value))
            Return SqlFetch1(cursor, s.Procedure & " " & String.Join(",", args), buffer)
        End Function
    End Module

End Namespace

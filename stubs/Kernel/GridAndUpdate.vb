' Stand-in for the host's detail grid (DSLGrid) and its record toolbar (DSLUpdate: New, Save,
' Delete, Cancel, Close). The grid shows the rows of its memory array, one column per control of its
' level; the toolbar raises the screen's level events and writes each level to its cursor's table.
Imports Solomon.Kernel

Namespace Microsoft.Dynamics.SL.Controls

    Public Class DSLGrid
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event LineGotFocusEvent(ByRef MaintFlg As Short, ByRef RetVal As Short)
        Public Event LineChkEvent(ByRef Action As Short, ByRef MaintFlg As Short, ByRef RetVal As Short)

        Public ReadOnly View As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersWidth = 24}
        Public Property SLDBNav As String = ""
        Public Property OcxState As AxHost.State
        Public Memory As MemArray
        Private columnsOf As New List(Of SLField)
        Private displaying As Boolean
        ''' <summary>The line that the user is on, whether it changed since its check took it, and whether its check runs now.</summary>
        Private lineRow As Integer = -1
        Private lineChanged As Boolean
        Private checking As Boolean

        Public Sub New()
            Controls.Add(View)
            AddHandler View.RowEnter, AddressOf OnRowEnter
            AddHandler View.CellValueChanged, AddressOf OnCellValueChanged
            AddHandler View.Leave, AddressOf OnViewLeave
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SetSLDBNav(ByVal grid As DSLGrid, ByVal nav As String)
            grid.SLDBNav = nav
        End Sub

        ''' <summary>The controls of the grid's level (and those without a level in its frame) become its
        ''' columns; in a frame the grid fills it, as the host's grid view does.</summary>
        Friend Sub Setup(ByVal m As MemArray)
            Memory = m
            columnsOf = BoundControls.Where(Function(c) c.FindForm() Is FindForm() AndAlso c.Ref IsNot Nothing AndAlso (c.LevelNumber = m.Level OrElse (c.Level = "" AndAlso c.Parent Is Parent))).OrderBy(Function(c) c.TabIndex).ToList()
            If Parent IsNot Nothing AndAlso Not TypeOf Parent Is Form Then
                Dock = DockStyle.Fill
                BringToFront()
                For Each b As Button In Parent.Controls.OfType(Of Button)().ToArray() ' the frame's buttons show above the grid
                    b.BringToFront()
                Next
            End If
            View.Columns.Clear()
            For Each c As SLField In columnsOf
                c.Visible = False
                View.Columns.Add(c.Name, If(c.Heading <> "", c.Heading, c.Name))
                If c.MaxChars > 0 Then CType(View.Columns(c.Name), DataGridViewTextBoxColumn).MaxInputLength = c.MaxChars
            Next
            ShowRows()
        End Sub

        Public ReadOnly Property Level As Short
            Get
                Return If(Memory Is Nothing, 1S, Memory.Level)
            End Get
        End Property

        ''' <summary>Shows every row of the memory array, then one blank line for a new row.</summary>
        Friend Sub ShowRows()
            If Memory Is Nothing Then Return
            displaying = True
            Dim keep As Integer = Memory.Current, column As Integer = If(View.CurrentCell Is Nothing, 0, View.CurrentCell.ColumnIndex)
            View.Rows.Clear()
            For i As Integer = 0 To Memory.Rows.Count - 1
                Memory.Load(i)
                View.Rows.Add(columnsOf.Select(Function(c) CObj(c.BufferText())).ToArray())
            Next
            View.Rows.Add()
            If keep >= 0 Then Memory.Load(keep) Else Memory.Current = keep
            If keep >= 0 AndAlso keep < View.Rows.Count AndAlso column < View.Columns.Count Then View.CurrentCell = View.Rows(keep).Cells(column) ' the user stays on the line
            lineRow = -1
            lineChanged = False
            displaying = False
        End Sub

        ''' <summary>The blank new line's start: each column takes its default.</summary>
        Friend Sub ApplyDefaults()
            For Each c In columnsOf
                c.ApplyDefault()
            Next
        End Sub

        Friend Sub RefreshCurrentRow()
            If Memory Is Nothing OrElse Memory.Current < 0 OrElse Memory.Current >= View.Rows.Count Then Return
            displaying = True
            For i As Integer = 0 To columnsOf.Count - 1
                View.Rows(Memory.Current).Cells(i).Value = columnsOf(i).BufferText()
            Next
            displaying = False
        End Sub

        ''' <summary>Entering another line first checks the line left; refused, the user is put back on it.</summary>
        Private Sub OnRowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If displaying OrElse Memory Is Nothing Then Return
            ActiveLevel = Level
            If e.RowIndex = lineRow Then Return ' a move within the line
            If Not LineOk() Then
                Dim back As Integer = lineRow, column As Integer = Math.Max(0, e.ColumnIndex)
                BeginInvoke(New MethodInvoker(Sub() If back < View.Rows.Count Then View.CurrentCell = View.Rows(back).Cells(column)))
                Return
            End If
            lineRow = e.RowIndex
            lineChanged = False
            Dim flg As Short = NEWROW, ret As Short = 0
            Memory.Load(e.RowIndex) ' past the last line: the new line
            If e.RowIndex < Memory.Rows.Count Then flg = Memory.Rows(e.RowIndex).Status
            RaiseEvent LineGotFocusEvent(flg, ret)
        End Sub

        ''' <summary>Leaving the grid checks the line left, once the focus has gone: to the record toolbar, whose
        ''' Save checks it, or elsewhere; refused, the focus comes back to it.</summary>
        Private Sub OnViewLeave(ByVal sender As Object, ByVal e As EventArgs)
            If checking OrElse Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub()
                                              Dim f As Form = FindForm()
                                              If f Is Nothing OrElse Not f.Visible OrElse ContainsFocus Then Return
                                              Dim a As Control = f.ActiveControl
                                              While a IsNot Nothing AndAlso a IsNot Me AndAlso Not TypeOf a Is DSLUpdate
                                                  a = a.Parent
                                              End While
                                              If a Is Nothing AndAlso Not LineOk() Then View.Focus()
                                          End Sub))
        End Sub

        ''' <summary>A cell's new value goes through its control's check; refused, the old value is back.</summary>
        Private Sub OnCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If displaying OrElse Memory Is Nothing OrElse e.RowIndex < 0 Then Return
            If lineRow <> e.RowIndex Then OnRowEnter(sender, e)
            If lineRow <> e.RowIndex Then ' the line left was refused: the value is not taken
                displaying = True
                View.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Nothing
                displaying = False
                Return
            End If
            Dim c As SLField = columnsOf(e.ColumnIndex)
            Dim v As Object = View.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If c.Check(If(v Is Nothing, "", CStr(v))) Then
                If e.RowIndex >= Memory.Rows.Count Then
                    If Memory.LineNbrOffset >= 0 Then
                        Dim f As FieldLayout = Memory.Buffers(0).FieldAt(Memory.LineNbrOffset)
                        Dim last As Integer = Memory.Rows.Select(Function(r) CInt(r.Values(0).GetField(f.Name))).DefaultIfEmpty(0).Max()
                        Memory.Buffers(0).SetField(f.Name, last + 1)
                    End If
                    MInsert(Memory.Handle)
                    displaying = True
                    View.Rows.Add()
                    displaying = False
                Else
                    MUpdate(Memory.Handle)
                End If
                lineChanged = True
            End If
            RefreshCurrentRow()
        End Sub

        ''' <summary>Checks a changed line through LineChkEvent, on leaving it or at Save: false when refused (RetVal 32000), and it stays to be mended.</summary>
        Friend Function LineOk() As Boolean
            If displaying OrElse checking OrElse Not lineChanged OrElse Memory Is Nothing Then Return True
            If Memory.Current <> lineRow Then Memory.Load(lineRow)
            Dim action As Short = UPDATED, flg As Short = MGetLineStatus(Memory.Handle), ret As Short = 0
            If flg = INSERTED Then action = INSERTED
            checking = True
            Try
                RaiseEvent LineChkEvent(action, flg, ret)
            Finally
                checking = False
            End Try
            lineChanged = (ret = RETURN_CANCEL)
            Return Not lineChanged
        End Function

        ''' <summary>Deletes the current line; the record goes from the table at the next Save.</summary>
        Friend Function DeleteLine() As Boolean
            If Memory Is Nothing OrElse Memory.Current < 0 OrElse Memory.Current >= Memory.Rows.Count Then Return False
            Dim flg As Short = Memory.Rows(Memory.Current).Status, action As Short = DELETED, ret As Short = 0
            RaiseEvent LineChkEvent(action, flg, ret)
            If ret = RETURN_CANCEL Then Return False
            If flg <> INSERTED Then Memory.DeletedRows.Add(Memory.Rows(Memory.Current))
            Memory.Rows.RemoveAt(Memory.Current)
            ShowRows()
            LevelChanged(Level) = UPDATED
            Return True
        End Function
    End Class

    ''' <summary>The record toolbar: its buttons are the host's New, Save, Delete, Cancel and Close.</summary>
    Public Class DSLUpdate
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event UpdateEvent(ByVal Level As Short, ByVal InsertFlg As Short, ByVal LevelsDone As Short, ByVal LevelsLeft As Short, ByRef RetVal As Short)
        Public Event DeleteEvent(ByVal Level As Short, ByVal LevelsDone As Short, ByRef RetVal As Short)
        Public Event CancelEvent(ByVal Level As Short, ByRef RetVal As Short)
        Public Event NewLevelEvent(ByVal Level As Short, ByRef RetVal As Short)
        Public Event FinishEvent(ByVal Level As Short, ByVal Updated As Short, ByRef RetVal As Short)

        Public Property Levels As String = ""
        Public Property Customizable As Boolean
        Public Property Image As Image
        Public Property SizeMode As PictureBoxSizeMode
        Public Property OcxState As AxHost.State

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
            For Each name As String In {"New", "Save", "Delete", "Cancel", "Close"}
                Dim b As New Button With {.Text = name, .Name = "tb" & name, .Size = New Size(60, 23), .CausesValidation = True}
                AddHandler b.Click, AddressOf OnButton
                bar.Controls.Add(b)
            Next
            Controls.Add(bar)
            Size = New Size(345, 30)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Width < 345 Then Width = 345
            If Height < 30 Then Height = 30
            If Parent IsNot Nothing AndAlso Right > Parent.ClientSize.Width Then Left = Math.Max(0, Parent.ClientSize.Width - Width)
            BringToFront()
        End Sub

        ''' <summary>The host shows its toolbar whatever the screen sets: Visible = False is not applied.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(ByVal v As Boolean)
            End Set
        End Property

        Private ReadOnly Property LevelCount As Short
            Get
                Return CShort(If(Levels = "", 1, Levels.Split(","c).Length))
            End Get
        End Property

        Private Function FormGrids() As List(Of MemArray)
            Return MemArrays.Values.Where(Function(m) m.Grid IsNot Nothing AndAlso m.Grid.FindForm() Is FindForm()).ToList()
        End Function

        Private Sub OnButton(ByVal sender As Object, ByVal e As EventArgs)
            FindForm().ValidateChildren()
            Select Case CType(sender, Button).Text
                Case "New" : DoNew()
                Case "Save" : Save()
                Case "Delete" : Delete()
                Case "Cancel" : Cancel()
                Case "Close" : FindForm().Close()
            End Select
        End Sub

        ''' <summary>Raises UpdateEvent level by level, writes each level, then UpdateEvent(32000) and FinishEvent.
        ''' changedOnly (Edit_Save) leaves out the levels that have no change since they were last written.</summary>
        Public Function Save(Optional ByVal changedOnly As Boolean = False) As Boolean
            For Each m As MemArray In FormGrids()
                m.Grid.View.EndEdit() ' a cell being typed in is taken first
            Next
            If FormGrids().Any(Function(m) Not m.Grid.LineOk()) Then Return False
            Dim n As Short = LevelCount
            Dim levels = Enumerable.Range(0, n).Select(Function(l) CShort(l)).Where(Function(l) Not changedOnly OrElse TestLevelChg(l) <> NOTCHANGED).ToList()
            If Not RequiredFilled(levels) Then Return False
            AutoNumber(FindForm())
            ' The update is one transaction: a level that refuses (or fails) undoes what the levels before it wrote.
            Dim done As Boolean = False
            Db.Command("BEGIN").ExecuteNonQuery()
            Try
                For Each level As Short In levels
                    Dim ret As Short = 0
                    RaiseEvent UpdateEvent(level, 0, level, n - level - 1S, ret)
                    If ret <> 0 Then Return False
                    WriteLevel(level)
                Next
                Dim last As Short = 0
                RaiseEvent UpdateEvent(RETURN_CANCEL, 0, n, 0, last)
                done = True
            Finally
                Db.Command(If(done, "COMMIT", "ROLLBACK")).ExecuteNonQuery()
            End Try
            For Each level As Short In levels
                LevelChanged(level) = NOTCHANGED
            Next
            For Each level As Short In levels
                Dim ret As Short = 0
                RaiseEvent FinishEvent(level, 1, ret)
            Next
            DispFields(FindForm(), Nothing, Nothing)
            Return True
        End Function

        ''' <summary>A required field (Blankerr) of a level that Save writes may not be blank, nor a grid line's required column:
        ''' the first blank one is named in a message.</summary>
        Private Function RequiredFilled(ByVal levels As List(Of Short)) As Boolean
            For Each level As Short In levels.Where(Function(l) TableOf(l) <> "")
                Dim required = ControlsOf(FindForm()).Where(Function(c) c.Blankerr AndAlso c.Enabled AndAlso c.Ref IsNot Nothing AndAlso c.Entry.Level = level).ToList()
                Dim memory As MemArray = FormGrids().FirstOrDefault(Function(m) m.Level = level)
                Dim blank As SLField = Nothing
                If memory Is Nothing Then
                    blank = required.FirstOrDefault(Function(c) c.IsBlank(c.Ref.Value()))
                Else
                    blank = required.FirstOrDefault(Function(c) memory.Rows.Any(Function(r) c.IsBlank(r.Values(Array.IndexOf(memory.Buffers, c.Entry.Buffer)).GetField(c.Ref.FieldName))))
                End If
                If blank IsNot Nothing Then
                    MessBox(If(memory IsNot Nothing AndAlso blank.Heading <> "", blank.Heading, blank.Caption) & " is required: enter a value before saving.", MsgBoxStyle.Exclamation, "System Message")
                    Return False
                End If
            Next
            Return True
        End Function

        Private Shared Function TableOf(ByVal level As Short) As String
            Dim c As CursorEntry = Cursors.Values.FirstOrDefault(Function(x) x.Level = level AndAlso x.UpdateTable <> "")
            Return If(c Is Nothing, "", c.UpdateTable)
        End Function

        Private Sub WriteLevel(ByVal level As Short)
            Dim table As String = TableOf(level)
            If table = "" OrElse table.Contains(",") Then Return
            Dim memory As MemArray = FormGrids().FirstOrDefault(Function(m) m.Level = level)
            If memory Is Nothing Then
                For Each b As BufferEntry In Buffers.Values.Where(Function(x) x.Level = level)
                    Db.WriteRecord(table, b.Buffer)
                Next
                Return
            End If
            For Each row As MemRow In memory.DeletedRows
                Db.DeleteRecord(table, row.Values(0))
            Next
            memory.DeletedRows.Clear()
            For Each row As MemRow In memory.Rows
                Db.WriteRecord(table, row.Values(0))
                row.Status = NOTCHANGED
            Next
        End Sub

        ''' <summary>Deletes the current grid line, or the level-0 record with every detail line.</summary>
        Public Sub Delete()
            Dim memory As MemArray = FormGrids().FirstOrDefault(Function(m) m.Level = ActiveLevel AndAlso ActiveLevel > 0)
            If memory IsNot Nothing Then
                memory.Grid.DeleteLine()
                Return
            End If
            Dim ret As Short = 0
            RaiseEvent DeleteEvent(0, 0, ret)
            If ret <> 0 Then Return
            Dim table As String = TableOf(0)
            For Each m As MemArray In FormGrids()
                Dim t As String = TableOf(m.Level)
                For Each row As MemRow In m.Rows.Concat(m.DeletedRows)
                    If t <> "" Then Db.DeleteRecord(t, row.Values(0))
                Next
            Next
            If table <> "" Then
                For Each b As BufferEntry In Buffers.Values.Where(Function(x) x.Level = 0)
                    Db.DeleteRecord(table, b.Buffer)
                Next
            End If
            DoNew()
        End Sub

        Public Sub Cancel()
            For level As Short = 0 To LevelCount - 1S
                Dim ret As Short = 0
                RaiseEvent CancelEvent(level, ret)
            Next
            DispFields(FindForm(), Nothing, Nothing)
        End Sub

        ''' <summary>Resets the buffers from their null copies and the controls' defaults, and empties the grids.</summary>
        Public Sub DoNew()
            For Each b As BufferEntry In Buffers.Values
                If b.NullBuffer IsNot Nothing AndAlso b.Level <> NOLEVEL Then b.Buffer.CopyClass(b.NullBuffer)
            Next
            For Each c As SLField In ControlsOf(FindForm())
                c.ApplyDefault()
            Next
            Dim ret As Short = 0
            RaiseEvent NewLevelEvent(0, ret)
            For Each m As MemArray In FormGrids()
                m.Rows.Clear()
                m.DeletedRows.Clear()
                m.Current = -1
                m.Grid.ShowRows()
            Next
            DispFields(FindForm(), Nothing, Nothing)
        End Sub
    End Class

End Namespace

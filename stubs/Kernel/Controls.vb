' Stand-in for the host's screen controls (the DSL* controls). Each field control binds by its
' FieldName to a buffer that SetAddr named; a changed value fires ChkEvent, and RetVal 32000 refuses
' it and restores the old value; otherwise it is stored in the buffer.
Imports Solomon.Kernel

Namespace Microsoft.Dynamics.SL.Controls

    Public Enum TextFieldClassConstants
        Normal = 0
        Table = 1
        fcCHARLIT
        fcNAME
        fcSTATE
        Customer_Id
        Subacct
        Period_Id
        Account_Id
        fcPHONE
    End Enum

    ''' <summary>A FieldName, PV, Default or SLDBNav string: a procedure or value and the buffer fields that it names.</summary>
    Public Class SLSpec
        Public Procedure As String = ""
        Public Args As New List(Of SLRef)

        Public Shared Function Parse(ByVal text As String) As SLSpec
            Dim spec As New SLSpec
            If text Is Nothing Then Return spec
            Dim quoted = System.Text.RegularExpressions.Regex.Matches(text, """((?:[^""]|"""")*)""")
            For i As Integer = 0 To quoted.Count - 1
                Dim v As String = quoted(i).Groups(1).Value.Replace("""""", """")
                If i = 0 Then spec.Procedure = v Else spec.Args.Add(New SLRef(v))
            Next
            Return spec
        End Function
    End Class

    ''' <summary>A "buffer.field" reference, or bpes.field for the session values.</summary>
    Public Class SLRef
        Public BufferName As String = ""
        Public FieldName As String = ""

        Public Sub New(ByVal text As String)
            Dim dot As Integer = text.IndexOf("."c)
            If dot > 0 Then
                BufferName = text.Substring(0, dot)
                FieldName = text.Substring(dot + 1)
            End If
        End Sub

        Public ReadOnly Property Entry As BufferEntry
            Get
                Return BufferOf(BufferName)
            End Get
        End Property

        ''' <summary>The value it names; a key of the given detail level stands for all ("%").</summary>
        Public Function Value(Optional ByVal wildLevel As Short = -1) As Object
            If String.Equals(BufferName, "bpes", StringComparison.OrdinalIgnoreCase) Then
                If String.Equals(FieldName, "today", StringComparison.OrdinalIgnoreCase) Then Return Date.Today
                Dim f = GetType(SessionValues).GetField(FieldName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                Return If(f Is Nothing, "", f.GetValue(bpes))
            End If
            Dim e As BufferEntry = Entry
            If e Is Nothing Then Return ""
            If e.Level = wildLevel Then Return "%"
            Return e.Buffer.GetField(FieldName)
        End Function
    End Class

    ''' <summary>The base of every bound field control.</summary>
    Public MustInherit Class SLField
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event ChkEvent(ByRef ChkStrg As String, ByRef RetVal As Short)
        Public Event DefaultEvent(ByVal OldValue As String, ByRef RetVal As Short)

        Public Property FieldName As String = ""
        Public Property Level As String = ""
        Public Property PV As String = ""
        Public Property DBNav As String = ""
        Public Property Heading As String = ""
        Public Property [Default] As String = ""
        Public Property Blankerr As Boolean
        Public Property FieldClass As TextFieldClassConstants
        Public Property Mask As String = ""
        Public Property TextLength As Integer
        Public Property TextAlign As HorizontalAlignment
        Public Property Customizable As Boolean

        Protected ReadOnly Editor As Control
        Private shown As String = ""
        Public Ref As SLRef

        Protected Sub New(ByVal editor As Control)
            Me.Editor = editor
            editor.Dock = DockStyle.Fill
            Controls.Add(editor)
            Size = New Size(100, 21)
            BoundControls.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            BoundControls.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The value as the control shows it, and as ChkStrg gives it.</summary>
        Public Overridable Property Value As String
            Get
                Return Editor.Text
            End Get
            Set(ByVal v As String)
                Editor.Text = v
            End Set
        End Property

        Protected MustOverride Function Format(ByVal v As Object) As String

        ''' <summary>The editor's own text: a field's value, or the caption of a check box or option.</summary>
        Public Overrides Property Text As String
            Get
                Return Editor.Text
            End Get
            Set(ByVal v As String)
                Editor.Text = v
            End Set
        End Property

        ''' <summary>Set while a value is shown, so that showing it is not taken as the user's change.</summary>
        Protected Displaying As Boolean

        ''' <summary>The level number, from "n" or "n,k".</summary>
        Public ReadOnly Property LevelNumber As Short
            Get
                Dim p As String = Level.Split(","c)(0).Trim()
                Return If(p = "", NOLEVEL, CShort(p))
            End Get
        End Property

        Public ReadOnly Property IsKey As Boolean
            Get
                Return Level.ToLowerInvariant().Contains("k")
            End Get
        End Property

        Friend Sub Bind()
            Dim spec As SLSpec = SLSpec.Parse(FieldName)
            Ref = New SLRef(spec.Procedure)
            If Ref.Entry Is Nothing Then Ref = Nothing
            ' A name that the buffer lacks: the field at the FieldName's byte offset, as the host binds.
            Dim parts As String() = FieldName.Split(";"c)
            If Ref IsNot Nothing AndAlso Ref.Entry.Buffer.Field(Ref.FieldName) Is Nothing AndAlso parts.Length > 1 AndAlso IsNumeric(parts(1)) AndAlso Ref.Entry.Buffer.FieldAt(CInt(Val(parts(1)))) IsNot Nothing Then Ref.FieldName = Ref.Entry.Buffer.FieldAt(CInt(Val(parts(1)))).Name
            If TypeOf Me Is DSLMaskedText AndAlso MaxChars > 0 Then CType(Editor, TextBox).MaxLength = MaxChars ' no more than its mask holds
        End Sub

        Public ReadOnly Property Entry As BufferEntry
            Get
                Return If(Ref Is Nothing, Nothing, Ref.Entry)
            End Get
        End Property

        ''' <summary>The buffer's value, formatted as this control shows it.</summary>
        Public Function BufferText() As String
            If Ref Is Nothing Then Return ""
            Return Format(Ref.Entry.Buffer.GetField(Ref.FieldName))
        End Function

        Friend Sub Display()
            If Ref Is Nothing Then Return
            shown = BufferText()
            Value = shown
        End Sub

        ''' <summary>Whether a value shows as blank in this control.</summary>
        Friend Function IsBlank(ByVal v As Object) As Boolean
            Return Trim(Format(v)) = ""
        End Function

        ''' <summary>The field's name as a user reads it: the label on its left, else its heading.</summary>
        Friend ReadOnly Property Caption As String
            Get
                Dim middle As Integer = Top + Height \ 2
                Dim l As Label = If(Parent Is Nothing, Nothing, Parent.Controls.OfType(Of Label)().Where(Function(x) x.Right <= Left + 8 AndAlso x.Top <= middle AndAlso x.Bottom >= middle).OrderByDescending(Function(x) x.Right).FirstOrDefault())
                If l IsNot Nothing Then Return l.Text.Replace("&", "").Trim().TrimEnd(":"c)
                Return If(Heading <> "", Heading, Name)
            End Get
        End Property

        ''' <summary>The characters that its mask holds, its TextLength where set (0: no limit).</summary>
        Friend ReadOnly Property MaxChars As Integer
            Get
                Return If(TextLength > 0, TextLength, Len(Mask))
            End Get
        End Property

        ''' <summary>Stores a value in the buffer.</summary>
        Friend Sub Store(ByVal v As String)
            If Ref IsNot Nothing Then Ref.Entry.Buffer.SetField(Ref.FieldName, Parse(v))
        End Sub

        Protected Overridable Function Parse(ByVal v As String) As Object
            Return v
        End Function

        ''' <summary>Runs the field's check on a new value: true when it is taken.</summary>
        Public Function Check(ByVal v As String) As Boolean
            Dim ret As Short = 0
            Dim chk As String = v
            CheckingField = Me
            RaiseEvent ChkEvent(chk, ret)
            If ret = RETURN_CANCEL Then Return False
            Dim old As Object = If(Ref Is Nothing, Nothing, Ref.Value())
            Store(chk)
            RunTriggers(Me, old)
            If IsKey AndAlso LevelNumber = 0 Then KeyFetch(chk)
            LevelChanged(LevelNumber) = UPDATED
            Return True
        End Function

        ''' <summary>A level-0 key: its record comes through its PV procedure, then the detail grids load.</summary>
        Private Sub KeyFetch(ByVal v As String)
            Dim pvSpec As SLSpec = SLSpec.Parse(PV)
            Dim e As BufferEntry = Entry
            If SLSpec.Parse(DBNav).Procedure = "" AndAlso pvSpec.Procedure <> "" AndAlso e IsNot Nothing Then
                Dim args = pvSpec.Args.Select(Function(a) SParm(a.Value())).ToList()
                args.Add(SParm(v))
                Dim rows = Db.Query(pvSpec.Procedure & " " & String.Join(",", args))
                If rows.Count > 0 Then
                    Db.Fill(e.Buffer, rows(0))
                ElseIf e.NullBuffer IsNot Nothing Then
                    e.Buffer.CopyClass(e.NullBuffer)
                    Store(v)
                End If
            End If
            For Each m As MemArray In MemArrays.Values.ToArray()
                If m.Grid IsNot Nothing AndAlso m.Grid.FindForm() Is FindForm() AndAlso m.Level > 0 Then DetailLoad(m.Grid)
            Next
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            MyBase.OnValidating(e)
            Commit()
        End Sub

        ''' <summary>Takes a changed value, as leaving the field does.</summary>
        Protected Overridable Sub Commit()
            If Ref Is Nothing OrElse Value = shown Then Return
            If Check(Value) Then
                DispFields(FindForm(), Nothing, Nothing)
            Else
                Value = shown
            End If
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            ActiveLevel = If(LevelNumber = NOLEVEL, 0S, LevelNumber)
        End Sub

        ''' <summary>Sets the buffer from the control's Default ("0; ""value""; ..." or a buffer field).</summary>
        Friend Sub ApplyDefault()
            Dim d As SLSpec = SLSpec.Parse([Default])
            If Ref Is Nothing OrElse d.Procedure = "" Then RaiseDefault() : Return
            Dim r As New SLRef(d.Procedure)
            If r.Entry IsNot Nothing OrElse String.Equals(r.BufferName, "bpes", StringComparison.OrdinalIgnoreCase) Then
                Ref.Entry.Buffer.SetField(Ref.FieldName, r.Value())
            Else
                Ref.Entry.Buffer.SetField(Ref.FieldName, Parse(d.Procedure))
            End If
            RaiseDefault()
        End Sub

        ''' <summary>Tells the screen that the field took its default, as the host does for a new record or line.</summary>
        Private Sub RaiseDefault()
            Dim ret As Short = 0
            RaiseEvent DefaultEvent(BufferText(), ret)
        End Sub
    End Class

    Public Class DSLMaskedText
        Inherits SLField
        Public Sub New()
            MyBase.New(New TextBox())
        End Sub
        Protected Overrides Function Format(ByVal v As Object) As String
            Return CStr(v).TrimEnd()
        End Function
    End Class

    Public Class DSLFloat
        Inherits SLField
        Public Property DecimalPlaces As Integer = 2
        Public Sub New()
            MyBase.New(New TextBox() With {.TextAlign = HorizontalAlignment.Right})
        End Sub
        Protected Overrides Function Format(ByVal v As Object) As String
            Return CDbl(v).ToString("F" & DecimalPlaces, Globalization.CultureInfo.InvariantCulture)
        End Function
        Protected Overrides Function Parse(ByVal v As String) As Object
            Return If(Trim(v) = "", 0.0, Double.Parse(v, Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

    Public Class DSLDate
        Inherits SLField
        Public Sub New()
            MyBase.New(New TextBox())
        End Sub
        Protected Overrides Function Format(ByVal v As Object) As String
            Dim d As Date = If(TypeOf v Is Integer, Date.FromOADate(CInt(v)), CDate(v)) ' an Integer date: days as GetSysDate gives
            Return If(d <= NULLDATE, "", d.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture))
        End Function
        Protected Overrides Function Parse(ByVal v As String) As Object
            If Trim(v) = "" Then Return NULLDATE
            Return Date.Parse(v, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class DSLCheck
        Inherits SLField
        Public Sub New()
            MyBase.New(New CheckBox())
            AddHandler CType(Editor, CheckBox).CheckedChanged, Sub() If Not Displaying Then Commit()
        End Sub
        Public Overrides Property Value As String
            Get
                Return If(CType(Editor, CheckBox).Checked, "1", "0")
            End Get
            Set(ByVal v As String)
                Displaying = True
                CType(Editor, CheckBox).Checked = (Trim(v) = "1")
                Displaying = False
            End Set
        End Property
        Protected Overrides Function Format(ByVal v As Object) As String
            Return If(CInt(v) <> 0, "1", "0")
        End Function
        Protected Overrides Function Parse(ByVal v As String) As Object
            Return CShort(v)
        End Function
    End Class

    ''' <summary>One option of a group that shares a FieldName: checked when the field holds TrueText.</summary>
    Public Class DSLOption
        Inherits SLField
        Public Property TrueText As String = ""
        Public Sub New()
            MyBase.New(New RadioButton() With {.AutoCheck = True})
            AddHandler CType(Editor, RadioButton).CheckedChanged, Sub() If Not Displaying AndAlso CType(Editor, RadioButton).Checked Then Chosen()
        End Sub
        ''' <summary>The other options of its control array (_name_0, _name_1... in one container) that have no FieldName of their own.</summary>
        Private Function ArrayMates() As List(Of DSLOption)
            Dim i As Integer = Name.LastIndexOf("_"c)
            If Parent Is Nothing OrElse Not Name.StartsWith("_") OrElse i <= 0 Then Return New List(Of DSLOption)
            Return Parent.Controls.OfType(Of DSLOption)().Where(Function(o) o IsNot Me AndAlso o.FieldName = "" AndAlso o.Name.StartsWith(Name.Substring(0, i + 1))).ToList()
        End Function
        ''' <summary>Chosen by the user: an option without a FieldName is checked through the array's option that has one.</summary>
        Private Sub Chosen()
            If Ref IsNot Nothing Then Commit() : Return
            Dim owner As DSLOption = If(Parent Is Nothing, Nothing, Parent.Controls.OfType(Of DSLOption)().FirstOrDefault(Function(o) o.Ref IsNot Nothing AndAlso o.ArrayMates().Contains(Me)))
            If owner Is Nothing Then Return
            If owner.Check(TrueText) Then DispFields(FindForm(), Nothing, Nothing) Else owner.Display()
        End Sub
        Public Overrides Property Value As String
            Get
                Return If(CType(Editor, RadioButton).Checked, TrueText, BufferText())
            End Get
            Set(ByVal v As String)
                Displaying = True
                CType(Editor, RadioButton).Checked = (Trim(v) = Trim(TrueText))
                Displaying = False
                If Ref IsNot Nothing Then
                    For Each o As DSLOption In ArrayMates()
                        o.Displaying = True
                        CType(o.Editor, RadioButton).Checked = (Trim(v) = Trim(o.TrueText))
                        o.Displaying = False
                    Next
                End If
            End Set
        End Property
        Protected Overrides Function Format(ByVal v As Object) As String
            Return CStr(v).TrimEnd()
        End Function
    End Class

    ''' <summary>A list of "value;text" pairs; the field holds the value.</summary>
    Public Class DSLCombo
        Inherits SLField
        Private ReadOnly values As New List(Of String)
        Public Sub New()
            MyBase.New(New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList})
            AddHandler CType(Editor, ComboBox).SelectedIndexChanged, Sub() If Not Displaying Then Commit()
        End Sub
        Public Property List As String
            Get
                Return String.Join(",", values.Select(Function(v, i) v & ";" & CType(Editor, ComboBox).Items(i).ToString()))
            End Get
            Set(ByVal v As String)
                values.Clear()
                CType(Editor, ComboBox).Items.Clear()
                For Each item As String In v.Split(","c)
                    Dim p As String() = item.Split(";"c)
                    values.Add(p(0))
                    CType(Editor, ComboBox).Items.Add(If(p.Length > 1, p(1), p(0)))
                Next
            End Set
        End Property
        Public Overrides Property Value As String
            Get
                Dim i As Integer = CType(Editor, ComboBox).SelectedIndex
                Return If(i < 0, "", values(i))
            End Get
            Set(ByVal v As String)
                Displaying = True
                CType(Editor, ComboBox).SelectedIndex = values.IndexOf(Trim(v))
                Displaying = False
            End Set
        End Property
        Protected Overrides Function Format(ByVal v As Object) As String
            Return CStr(v).TrimEnd()
        End Function
    End Class

End Namespace

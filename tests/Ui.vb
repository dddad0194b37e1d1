Imports System.Reflection
Imports System.Threading
Imports Microsoft.Dynamics.SL.Controls
Imports MySqlConnector

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs the screens on one UI thread and acts on them as a user does: types into fields,
''' presses the toolbar's buttons, answers the dialogs, and reads the database.</summary>
Public Module Ui
    Private uiThread As Thread
    Private uiForm As Form
    ''' <summary>The text of every dialog shown, in order; each is answered with the first of Answers, else its first button.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>What to do on each of the next forms shown modal that are not message boxes, in order.</summary>
    Public ReadOnly OnModal As New Queue(Of Action(Of Form))

    Private Sub Start()
        If uiForm IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  uiForm = New Form With {.ShowInTaskbar = False}
                                  Dim h = uiForm.Handle
                                  Dim t As New Windows.Forms.Timer With {.Interval = 150}
                                  AddHandler t.Tick, AddressOf AnswerDialogs
                                  t.Start()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs a test's steps on the UI thread.</summary>
    Public Sub Run(ByVal steps As Action)
        Start()
        Dialogs.Clear()
        Answers.Clear()
        OnModal.Clear()
        Dim failure As Exception = Nothing
        uiForm.Invoke(Sub()
                        Try
                            steps()
                        Catch ex As Exception
                            failure = ex
                        Finally
                            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                If f IsNot uiForm Then f.Dispose()
                            Next
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.Visible AndAlso Not f.GetType().Name.Contains("MessageBox") AndAlso OnModal.Count > 0 Then OnModal.Dequeue()(f)
            If Not f.Modal OrElse Not f.GetType().Name.Contains("MessageBox") Then Continue For
            Dim texts = AllControls(f).Where(Function(c) Not TypeOf c Is Button).Select(Function(c) c.Text).Where(Function(s) s <> "")
            Dim text As String = String.Join(" ", texts)
            If text = "" Then text = TextOf(f)
            Dialogs.Add(text)
            Dim buttons = AllControls(f).OfType(Of Button)().ToList()
            Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
            Dim b As Button = If(buttons.FirstOrDefault(Function(x) wanted IsNot Nothing AndAlso x.Text.Replace("&", "") = wanted), buttons.FirstOrDefault())
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
    End Sub

    ''' <summary>A message box draws its text itself: read it from the form's fields.</summary>
    Private Function TextOf(ByVal f As Form) As String
        For Each fi In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text") Then Return CStr(fi.GetValue(f))
        Next
        Return f.Text
    End Function

    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Starts a screen as its start does: My.Forms' Form1, shown.</summary>
    Public Function OpenScreen(ByVal exe As String, Optional ByVal formName As String = "Form1") As Form
        Dim asm As Assembly = Assembly.Load(exe)
        ' Form1's start is a new process: the records in the screen's modules start blank.
        If formName = "Form1" Then
            For Each fi In asm.GetTypes().Where(Function(t) Not t.ContainsGenericParameters).SelectMany(Function(t) t.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static))
                If GetType(Solomon.Kernel.SolomonDataObject).IsAssignableFrom(fi.FieldType) AndAlso Not fi.IsInitOnly AndAlso fi.FieldType.GetConstructor(System.Type.EmptyTypes) IsNot Nothing Then fi.SetValue(Nothing, Activator.CreateInstance(fi.FieldType))
            Next
        End If
        Dim myProject As Type = asm.GetType(exe & ".My.MyProject")
        Dim forms As Object = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim prop = forms.GetType().GetProperty(formName)
        prop.SetValue(forms, Nothing)
        Dim form As Form = CType(prop.GetValue(forms), Form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Types a value into a field and leaves it: an enabled field only, and no more characters than its box takes.</summary>
    Public Sub Type(ByVal form As Form, ByVal name As String, ByVal value As String)
        Dim f As SLField = Find(Of SLField)(form, name)
        Xunit.Assert.True(f.Enabled, name & " is disabled")
        Dim box = TryCast(f.Controls(0), TextBox)
        f.Value = If(box IsNot Nothing AndAlso value.Length > box.MaxLength, value.Substring(0, box.MaxLength), value)
        form.ValidateChildren()
        Application.DoEvents()
    End Sub

    Public Function Shown(ByVal form As Form, ByVal name As String) As String
        Return Find(Of SLField)(form, name).Value
    End Function

    ''' <summary>Presses one of the record toolbar's buttons: New, Save, Delete, Cancel or Close.</summary>
    Public Sub Press(ByVal form As Form, ByVal button As String)
        Find(Of Button)(form, "tb" & button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types a value into a grid's cell: its row (from 0) and its column (the name of the control it shows).</summary>
    Public Sub TypeCell(ByVal form As Form, ByVal grid As String, ByVal row As Integer, ByVal column As String, ByVal value As String)
        Dim v As DataGridView = Find(Of DSLGrid)(form, grid).View
        v.CurrentCell = v.Rows(row).Cells(column)
        v.CurrentCell.Value = value
        Application.DoEvents()
    End Sub

    ''' <summary>Types a value into a grid's cell through its editing control, as a user does, then presses a key (Tab, Enter) there.</summary>
    Public Sub TypeInCell(ByVal form As Form, ByVal grid As String, ByVal row As Integer, ByVal column As String, ByVal value As String, ByVal key As Keys)
        Dim v As DataGridView = Find(Of DSLGrid)(form, grid).View
        v.Focus()
        v.CurrentCell = v.Rows(row).Cells(column)
        Application.DoEvents()
        v.BeginEdit(True)
        v.EditingControl.Text = value
        PressKey(v.EditingControl, key)
    End Sub

    ''' <summary>A key pressed in a control, as the keyboard sends it.</summary>
    Public Sub PressKey(ByVal c As Control, ByVal key As Keys)
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        c.PreProcessMessage(m)
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a grid's cell.</summary>
    Public Sub ClickCell(ByVal form As Form, ByVal grid As String, ByVal row As Integer, ByVal column As String)
        Dim v As DataGridView = Find(Of DSLGrid)(form, grid).View
        v.Focus()
        v.CurrentCell = v.Rows(row).Cells(column)
        Application.DoEvents()
    End Sub

    Private ReadOnly Property ConnectionString As String
        Get
            Dim s As String = Environment.GetEnvironmentVariable("SL_SESSION")
            If String.IsNullOrEmpty(s) OrElse s.Split("|"c)(0).Trim() = "" Then Return Solomon.Kernel.Db.ConnectionString
            Return s.Split("|"c)(0)
        End Get
    End Property

    Public Sub Sql(ByVal text As String, ParamArray values As Object())
        Using c As New MySqlConnection(ConnectionString)
            c.Open()
            Using cmd As New MySqlCommand(text, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The rows of a query, each a list of its values as text.</summary>
    Public Function Rows(ByVal text As String, ParamArray values As Object()) As List(Of String())
        Dim result As New List(Of String())
        Using c As New MySqlConnection(ConnectionString)
            c.Open()
            Using cmd As New MySqlCommand(text, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@" & i, values(i))
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        result.Add(Enumerable.Range(0, r.FieldCount).Select(Function(i) Convert.ToString(r.GetValue(i), Globalization.CultureInfo.InvariantCulture).TrimEnd()).ToArray())
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function
End Module

' Stand-in for the host kernel's record base class and its binding attributes. A record keeps its
' values by property name; its byte layout (strings 2 bytes a character, numbers and dates aligned
' to 4) gives the offsets that FieldName strings, AddressOf and MKeyOffset use.
Imports System.Reflection

Namespace Solomon.Kernel

    <AttributeUsage(AttributeTargets.Property)> Public Class DataBindingAttribute
        Inherits Attribute
        Public Property PropertyIndex As Integer
        Public Property StringSize As Integer
    End Class

    <AttributeUsage(AttributeTargets.Property)> Public Class DataArrayAttribute
        Inherits Attribute
        Public Property Dimension As Integer
        Public Property UpperBound As Integer
    End Class

    <AttributeUsage(AttributeTargets.Property)> Public Class DataArrayPropertyOverloadAttribute
        Inherits Attribute
        Public Property PropertyName As String
    End Class

    ''' <summary>One field of a record's layout.</summary>
    Public Class FieldLayout
        Public Name As String
        Public FieldType As Type
        Public Offset As Integer
        Public Length As Integer
        Public StringSize As Integer
        Public Count As Integer
    End Class

    Public Class SolomonDataObject
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly layouts As New Dictionary(Of Type, List(Of FieldLayout))

        Protected Function GetPropertyValue(ByVal name As String) As Object
            Dim v As Object = Nothing
            values.TryGetValue(name, v)
            Return v
        End Function

        Protected Function GetPropertyValue(ByVal name As String, ByVal index0 As Short) As Object
            Dim arr As Array = TryCast(GetPropertyValue(name), Array)
            If arr Is Nothing OrElse index0 >= arr.Length Then Return Nothing
            Return arr.GetValue(index0)
        End Function

        Protected Sub SetPropertyValue(ByVal name As String, ByVal value As Object)
            values(name) = value
        End Sub

        Protected Sub SetPropertyValue(ByVal name As String, ByVal value As Object, ByVal index0 As Short)
            Dim f As FieldLayout = Field(name)
            Dim arr As Array = TryCast(GetPropertyValue(name), Array)
            If arr Is Nothing Then
                arr = Array.CreateInstance(f.FieldType, f.Count)
                values(name) = arr
            End If
            arr.SetValue(value, index0)
        End Sub

        ''' <summary>The record's fields in PropertyIndex order with their byte offsets.</summary>
        Public ReadOnly Property Layout As List(Of FieldLayout)
            Get
                SyncLock layouts
                    Dim l As List(Of FieldLayout) = Nothing
                    If Not layouts.TryGetValue(Me.GetType(), l) Then
                        l = BuildLayout(Me.GetType())
                        layouts(Me.GetType()) = l
                    End If
                    Return l
                End SyncLock
            End Get
        End Property

        Private Shared Function BuildLayout(ByVal t As Type) As List(Of FieldLayout)
            Dim found As New List(Of KeyValuePair(Of Integer, FieldLayout))
            For Each p As PropertyInfo In t.GetProperties()
                Dim binding As DataBindingAttribute = p.GetCustomAttribute(Of DataBindingAttribute)()
                If binding Is Nothing Then Continue For
                Dim arrayBinding As DataArrayAttribute = p.GetCustomAttribute(Of DataArrayAttribute)()
                Dim f As New FieldLayout With {.Name = p.Name, .FieldType = p.PropertyType, .StringSize = binding.StringSize, .Count = If(arrayBinding Is Nothing, 1, arrayBinding.UpperBound + 1)}
                found.Add(New KeyValuePair(Of Integer, FieldLayout)(binding.PropertyIndex, f))
            Next
            found.Sort(Function(a, b) a.Key.CompareTo(b.Key))
            Dim offset As Integer = 0
            Dim result As New List(Of FieldLayout)
            For Each kv In found
                Dim f As FieldLayout = kv.Value
                Dim size As Integer
                Select Case Type.GetTypeCode(f.FieldType)
                    Case TypeCode.String : size = f.StringSize * 2
                    Case TypeCode.Double : size = 8
                    Case TypeCode.Int16 : size = 2
                    Case Else : size = 4
                End Select
                If f.FieldType IsNot GetType(String) AndAlso offset Mod 4 <> 0 Then offset += 4 - offset Mod 4
                f.Offset = offset
                f.Length = size * f.Count
                offset += f.Length
                result.Add(f)
            Next
            Return result
        End Function

        ''' <summary>A field by name; X_Renamed stands for X, as for the columns.</summary>
        Public Function Field(ByVal name As String) As FieldLayout
            Return If(Layout.Find(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase)),
                      Layout.Find(Function(f) String.Equals(f.Name, name & "_Renamed", StringComparison.OrdinalIgnoreCase)))
        End Function

        Public Function FieldAt(ByVal offset As Integer) As FieldLayout
            Return Layout.Find(Function(f) f.Offset = offset)
        End Function

        ''' <summary>The byte offset of a field in the record.</summary>
        Public Function [AddressOf](ByVal name As String) As Integer
            Return Field(name).Offset
        End Function

        Public Function GetPropertyLength(ByVal name As String) As Integer
            Return Field(name).Length
        End Function

        ''' <summary>Copies every value of another record of the same type into this one.</summary>
        Public Sub CopyClass(ByVal source As SolomonDataObject)
            values.Clear()
            For Each kv In source.values
                Dim arr As Array = TryCast(kv.Value, Array)
                values(kv.Key) = If(arr Is Nothing, kv.Value, arr.Clone())
            Next
        End Sub

        Public Function Clone() As SolomonDataObject
            Dim c As SolomonDataObject = CType(Activator.CreateInstance(Me.GetType()), SolomonDataObject)
            c.CopyClass(Me)
            Return c
        End Function

        ''' <summary>Reads a field by name, as the database and the controls see it.</summary>
        Public Function GetField(ByVal name As String) As Object
            Dim f As FieldLayout = Field(name)
            If f Is Nothing Then Return Nothing
            Dim v As Object = GetPropertyValue(f.Name)
            If v Is Nothing AndAlso f.Count = 1 AndAlso f.FieldType.IsValueType Then v = Activator.CreateInstance(f.FieldType)
            If v Is Nothing AndAlso f.FieldType Is GetType(String) Then v = ""
            Return v
        End Function

        ''' <summary>Stores a field by name, converting the value to the field's type.</summary>
        Public Sub SetField(ByVal name As String, ByVal value As Object)
            Dim f As FieldLayout = Field(name)
            If f Is Nothing OrElse f.Count <> 1 Then Return
            SetPropertyValue(f.Name, ConvertTo(value, f.FieldType))
        End Sub

        Public Shared Function ConvertTo(ByVal value As Object, ByVal t As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                Return If(t Is GetType(String), "", Activator.CreateInstance(t))
            End If
            If t Is GetType(String) Then Return CStr(value).TrimEnd()
            ' Integer dates are day numbers (0: none), as GetSysDate gives them.
            If t Is GetType(Integer) AndAlso TypeOf value Is Date Then Return If(CDate(value) <= NULLDATE, 0, CInt(CDate(value).ToOADate()))
            If t Is GetType(Date) AndAlso TypeOf value Is Integer Then Return If(CInt(value) <= 0, NULLDATE, Date.FromOADate(CInt(value)))
            If t Is GetType(Date) Then
                If TypeOf value Is String AndAlso Trim(CStr(value)) = "" Then Return NULLDATE
                Return CDate(value)
            End If
            If TypeOf value Is String AndAlso Trim(CStr(value)) = "" Then value = 0
            If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
            Return Convert.ChangeType(value, t, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace

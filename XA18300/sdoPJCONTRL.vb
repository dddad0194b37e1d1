' Describes one control record as a typed data object, built the same way as the setup module.
' Each property reads and writes a named slot in the SolomonDataObject base, and its DataBinding
' attribute gives its index and text width. Two shared instances, bpjCONTRL and npjCONTRL, are
' created once and stay visible to all code in the project.
Imports Solomon.Kernel

Module sdoPJCONTRL
    Public bpjCONTRL As New pjCONTRL
    Public npjCONTRL As New pjCONTRL
    Public Class pjCONTRL
        Inherits SolomonDataObject
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Key strings here are lower case except CONTROL_DATA. Each accessor must use exactly the
        ''' string its partner uses, since that string is the only link between getter and setter.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=30)> _
        Public Property control_code() As String
            Get
                Return CType(GetPropertyValue("control_code"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("control_code", Value)
            End Set
        End Property

        ''' <summary>
        ''' At 255 characters this is by far the widest field. The setter passes Value on without
        ''' checking its length.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=255)> _
        Public Property CONTROL_DATA() As String
            Get
                Return CType(GetPropertyValue("CONTROL_DATA"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CONTROL_DATA", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2, StringSize:=30)> _
        Public Property control_desc() As String
            Get
                Return CType(GetPropertyValue("control_desc"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("control_desc", Value)
            End Set
        End Property

        ''' <summary>
        ''' Reads back as 0 when no value is stored, because CType turns Nothing into the Integer
        ''' default.
        ''' </summary>
        <DataBinding(PropertyIndex:=3)> _
        Public Property crtd_datetime() As Integer
            Get
                Return CType(GetPropertyValue("crtd_datetime"), Integer)
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("crtd_datetime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=4, StringSize:=8)> _
        Public Property crtd_prog() As String
            Get
                Return CType(GetPropertyValue("crtd_prog"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("crtd_prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=5, StringSize:=10)> _
        Public Property crtd_user() As String
            Get
                Return CType(GetPropertyValue("crtd_user"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("crtd_user", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=6)> _
        Public Property lupd_datetime() As Integer
            Get
                Return CType(GetPropertyValue("lupd_datetime"), Integer)
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("lupd_datetime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=7, StringSize:=8)> _
        Public Property lupd_prog() As String
            Get
                Return CType(GetPropertyValue("lupd_prog"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("lupd_prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=8, StringSize:=10)> _
        Public Property lupd_user() As String
            Get
                Return CType(GetPropertyValue("lupd_user"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("lupd_user", Value)
            End Set
        End Property

        ''' <summary>
        ''' control_type comes last at index 9 even though by name it sorts before crtd_datetime.
        ''' So, unlike the setup class, indexes in this class do not follow name order, and a new
        ''' field cannot be placed by name alone.
        ''' </summary>
        <DataBinding(PropertyIndex:=9, StringSize:=2)> _
        Public Property control_type() As String
            Get
                Return CType(GetPropertyValue("control_type"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("control_type", Value)
            End Set
        End Property
    End Class
End Module

Imports Solomon.Kernel

''' <summary>The host's customer record, with the fields that the screens read.</summary>
Module CustomerDH
    ''' <summary>
    ''' bCustomer is the buffer that screens fetch into and bind to, and nCustomer is the companion
    ''' passed with it to SetAddr.
    ''' </summary>
    Public bCustomer As New Customer
    Public nCustomer As New Customer

    ''' <summary>
    ''' Each property keeps its value in the base object under its own name through GetPropertyValue
    ''' and SetPropertyValue. PropertyIndex fixes the field order from 0 to 6, and StringSize gives
    ''' each field's width.
    ''' </summary>
    Public Class Customer
        Inherits SolomonDataObject
        <DataBinding(PropertyIndex:=0, StringSize:=30)> _
        Public Property BillPhone() As String
            Get
                Return CStr(GetPropertyValue("BillPhone"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("BillPhone", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=30)> _
        Public Property City() As String
            Get
                Return CStr(GetPropertyValue("City"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("City", Value)
            End Set
        End Property

        ''' <summary>
        ''' CustId is 15 wide, the same width as PrimaryCustId and SecondaryCustId in XNAAcct.
        ''' </summary>
        <DataBinding(PropertyIndex:=2, StringSize:=15)> _
        Public Property CustId() As String
            Get
                Return CStr(GetPropertyValue("CustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CustId", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=3, StringSize:=60)> _
        Public Property Name() As String
            Get
                Return CStr(GetPropertyValue("Name"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("Name", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=4, StringSize:=30)> _
        Public Property Phone() As String
            Get
                Return CStr(GetPropertyValue("Phone"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("Phone", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=5, StringSize:=3)> _
        Public Property State() As String
            Get
                Return CStr(GetPropertyValue("State"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("State", Value)
            End Set
        End Property

        ''' <summary>
        ''' XA18100's update handler compares this 2-wide value, trimmed, between the parent
        ''' customer and each child to decide whether statement consolidation may stay on.
        ''' </summary>
        <DataBinding(PropertyIndex:=6, StringSize:=2)> _
        Public Property StmtCycleId() As String
            Get
                Return CStr(GetPropertyValue("StmtCycleId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("StmtCycleId", Value)
            End Set
        End Property

    End Class
End Module

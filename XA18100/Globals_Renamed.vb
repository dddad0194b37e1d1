Imports Solomon.Kernel

Module Globals_Renamed
    Public CSR_XNACUSTP As Short
    Public CSR_XNACUSTS As Short
    Public CSR_CUSTOMER As Short
    Public CSR_CUSTOMERWORK As Short
    Public CSR_Work As Short
    Public iMemOrdDet As Short

    ''' <summary>The parent's own customer record, read apart from the detail rows' bCustomer.</summary>
    Public bCustomerWork As New Customer

    ''' <summary>A row of XVNACustomers_ALL: a customer and the national account that it belongs to.</summary>
    Public bXNAAcct As New XNAAcct

    Public Class XNAAcct
        Inherits SolomonDataObject
        <DataBinding(PropertyIndex:=0, StringSize:=15)> _
        Public Property PrimaryCustId() As String
            Get
                Return CStr(GetPropertyValue("PrimaryCustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("PrimaryCustId", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=15)> _
        Public Property SecondaryCustId() As String
            Get
                Return CStr(GetPropertyValue("SecondaryCustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("SecondaryCustId", Value)
            End Set
        End Property
    End Class
End Module

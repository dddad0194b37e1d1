' Shares program-wide state and a helper. It holds two Header instances, bxheader and nxheader,
' built with New at declaration, a Short field CSR_XNAINQUIRY, and the zero-padding function ZPad.
' Header derives from SolomonDataObject and stores its six string properties through the base
' class's GetPropertyValue and SetPropertyValue, keyed by each property's own name.
Imports Solomon.Kernel

Module Globals_Renamed

    ''' <summary>
    ''' Both records are built at declaration, so neither is Nothing when first read, and they are
    ''' two separate objects.
    ''' </summary>
    Public bxheader As New Header
    Public nxheader As New Header

    Public CSR_XNAINQUIRY As Short 

    ''' <summary>
    ''' Left-pads sValue with zeros to width iWidth. For example, ZPad(6, "123") gives "000123" and
    ''' ZPad(3, "123") gives "123". sValue must be no longer than iWidth, because a negative count makes
    ''' New String throw ArgumentOutOfRangeException. A Nothing sValue counts as length 0, so ZPad(4,
    ''' Nothing) gives "0000".
    ''' </summary>
    Public Function ZPad(ByVal iWidth As Short, ByVal sValue As String) As String
        Dim result As String = Nothing

        If Not IsDBNull(sValue) Then
            ' The zero run is iWidth minus Len(sValue) characters long; for ZPad(5, "7") that is 4
            ' zeros, and concatenation yields "00007".
            result = New String("0"c, iWidth - Len(sValue)) & sValue
        End If
        ZPad = result
    End Function

    ''' <summary>
    ''' Each accessor passes its own property name as the key, so renaming a property means changing
    ''' both string literals to match.
    ''' </summary>
    Public Class Header
        Inherits Solomon.Kernel.SolomonDataObject
        
        ''' <summary>
        ''' propertyIndex runs 0 through 5 in declaration order with no gaps; StringSize is 15 here,
        ''' 10 for the customer and check fields, and 1 for SearchType.
        ''' </summary>
        <DataBinding(propertyIndex:=0, StringSize:=15)> Public Property InvoiceNbr() As String
            Get
                Return GetPropertyValue("InvoiceNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("InvoiceNbr", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=1, StringSize:=10)> Public Property CustId() As String
            Get
                Return GetPropertyValue("CustId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=2, StringSize:=10)> Public Property CheckNbr() As String
            Get
                Return GetPropertyValue("CheckNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CheckNbr", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=3, StringSize:=1)> Public Property SearchType() As String
            Get
                Return GetPropertyValue("SearchType")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SearchType", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=4, StringSize:=10)> Public Property CustId2() As String
            Get
                Return GetPropertyValue("CustId2")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId2", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=5, StringSize:=10)> Public Property CheckNbr2() As String
            Get
                Return GetPropertyValue("CheckNbr2")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CheckNbr2", value)
            End Set
        End Property
    End Class
End Module

' The imported check's header record (table XNAImportHdr), with the fields its callers use.
Module sdoXNAIMPORTHDR
    ''' <summary>
    ''' Working header buffer: Form1's two key-field checks fetch into it, and each new grid line
    ''' copies its NACustID, CheckNbr and CheckAmt.
    ''' </summary>
    Public bxnaimporthdr As New xnaimporthdr
    ''' <summary>
    ''' Passed to SetAddr beside bxnaimporthdr as level 0's second buffer.
    ''' </summary>
    Public nxnaimporthdr As New xnaimporthdr

    Public Class xnaimporthdr : Inherits SolomonDataObject
        ''' <summary>
        ''' PropertyIndex fixes each field's position in the record, and every getter converts the
        ''' stored value with CDbl or CStr.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property CheckAmt() As Double
            Get
                Return CDbl(GetPropertyValue("CheckAmt"))
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CheckAmt", value)
            End Set
        End Property

        ''' <summary>
        ''' With NACustID, forms the header key that Form1's two check handlers query on. StringSize
        ''' caps it at 10 characters.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property CheckNbr() As String
            Get
                Return CStr(GetPropertyValue("CheckNbr"))
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CheckNbr", value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2, StringSize:=15)> Public Property NACustID() As String
            Get
                Return CStr(GetPropertyValue("NACustID"))
            End Get
            Set(ByVal value As String)
                SetPropertyValue("NACustID", value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=3, StringSize:=1)> Public Property Status() As String
            Get
                Return CStr(GetPropertyValue("Status"))
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Status", value)
            End Set
        End Property
    End Class
End Module

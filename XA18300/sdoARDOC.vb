' The host's AR document record, read by the screen's procedures and fetches.
Module sdoARDOC
    ''' <summary>
    ''' Module-level, so every procedure in the project reads and writes these same three ARDoc
    ''' instances, and a value stays until something overwrites it.
    ''' </summary>
    Public bARDoc As New ARDoc, nARDoc As New ARDoc, bARDocWork As New ARDoc
    ''' <summary>
    ''' Two more separate ARDoc instances. Each variable has its own buffer, so writing a field
    ''' through one does not change the others.
    ''' </summary>
    Public bSourceDoc As New ARDoc, nSourceDoc As New ARDoc

    ''' <summary>
    ''' Each property stores its value under a name string equal to the property name, so renaming
    ''' one without the other breaks that field. PropertyIndex runs from 0 to 12 with no gaps or
    ''' repeats, and a new field takes the next free index.
    ''' </summary>
    Public Class ARDoc
        Inherits SolomonDataObject
        ''' <summary>
        ''' StringSize is the width in characters: 10 here, 2 for DocType, 15 for CustId and 30 for
        ''' DocDesc.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=10)> Public Property BatNbr() As String
            Get
                Return GetPropertyValue("BatNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("BatNbr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property CpnyID() As String
            Get
                Return GetPropertyValue("CpnyID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CpnyID", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2)> Public Property CuryDiscBal() As Double
            Get
                Return GetPropertyValue("CuryDiscBal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryDiscBal", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=3)> Public Property CuryDocBal() As Double
            Get
                Return GetPropertyValue("CuryDocBal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryDocBal", value)
            End Set
        End Property
        ''' <summary>
        ''' CustId is 15 wide while BatNbr, CpnyID and RefNbr are 10, so a customer ID cannot be
        ''' assumed to fit a 10-character field.
        ''' </summary>
        <DataBinding(PropertyIndex:=4, StringSize:=15)> Public Property CustId() As String
            Get
                Return GetPropertyValue("CustId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId", value)
            End Set
        End Property
        ''' <summary>
        ''' Dates are held as Integer, not Date, here and in DueDate and DocDate, so callers must
        ''' convert them.
        ''' </summary>
        <DataBinding(PropertyIndex:=5)> Public Property DiscDate() As Integer
            Get
                Return GetPropertyValue("DiscDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DiscDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=6, StringSize:=30)> Public Property DocDesc() As String
            Get
                Return GetPropertyValue("DocDesc")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocDesc", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=7, StringSize:=2)> Public Property DocType() As String
            Get
                Return GetPropertyValue("DocType")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocType", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=8)> Public Property DueDate() As Integer
            Get
                Return GetPropertyValue("DueDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DueDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=9)> Public Property OrigDocAmt() As Double
            Get
                Return GetPropertyValue("OrigDocAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("OrigDocAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=10, StringSize:=10)> Public Property RefNbr() As String
            Get
                Return GetPropertyValue("RefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("RefNbr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=11)> Public Property Rlsed() As Short
            Get
                Return GetPropertyValue("Rlsed")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("Rlsed", value)
            End Set
        End Property
        ''' <summary>
        ''' DocDate takes index 12 after Rlsed instead of sorting beside DocDesc, so the index order
        ''' is not alphabetical. Keep each index as given rather than re-sorting.
        ''' </summary>
        <DataBinding(PropertyIndex:=12)> Public Property DocDate() As Integer
            Get
                Return GetPropertyValue("DocDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DocDate", value)
            End Set
        End Property
        ''' <summary>The same field as RefNbr, as some callers name it.</summary>
        Public Property RefNbr_Renamed() As String
            Get
                ' Reads through RefNbr and carries no DataBinding attribute or index, so it adds
                ' no field of its own, and it returns the same value as RefNbr.
                Return RefNbr
            End Get
            Set(ByVal value As String)
                ' Writing here sets RefNbr, so the value is stored under the RefNbr name.
                RefNbr = value
            End Set
        End Property
    End Class
End Module

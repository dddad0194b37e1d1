' Defines XNADetail, a SolomonDataObject record of 34 properties, and two module-level instances
' of it, bXNADetail and nXNADetail, each built with New at declaration. Every getter calls
' GetPropertyValue and every setter calls SetPropertyValue, using the property's own name as the
' key, so the values live in the base class rather than in fields here. DataBinding attributes
' number the properties 0 through 33 and give each String property a StringSize; the Integer,
' Double and Short properties carry no size.
Imports Solomon.Kernel

Module ModuleXNADetailDH
    ''' <summary>
    ''' Each New creates its own object, so writing a property on bXNADetail leaves nXNADetail
    ''' unchanged and the reverse.
    ''' </summary>
    Public bXNADetail As New XNADetail
    Public nXNADetail As New XNADetail

    ''' <summary>
    ''' Declaration order and propertyIndex follow the names in case-insensitive alphabetical order,
    ''' so User10 sits at index 25 between User1 and User2 rather than after User9.
    ''' </summary>
    Public Class XNADetail
        Inherits Solomon.Kernel.SolomonDataObject
        
        ''' <summary>
        ''' ARRefNbr, CpnyId, CRTD_User, LUPD_User, NABatNbr and RefNbr all have StringSize 10,
        ''' while CRTD_Prog and LUPD_Prog have 8.
        ''' </summary>
        <DataBinding(propertyIndex:=0, StringSize:=10)> Public Property ARRefNbr() As String
            Get
                Return GetPropertyValue("ARRefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ARRefNbr", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=1, StringSize:=10)> Public Property CpnyId() As String
            Get
                Return GetPropertyValue("CpnyId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CpnyId", value)
            End Set
        End Property
        
        ''' <summary>
        ''' CRTD_DateTime, like DocDate and LUPD_DateTime, is typed Integer rather than Date, so the
        ''' property itself does no Date conversion and callers pass and receive a whole number.
        ''' </summary>
        <DataBinding(propertyIndex:=2)> Public Property CRTD_DateTime() As Integer
            Get
                Return GetPropertyValue("CRTD_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("CRTD_DateTime", value)
            End Set
        End Property
        
        ''' <summary>
        ''' CRTD_Prog and CRTD_User at indexes 3 and 4 mirror LUPD_Prog and LUPD_User at 11 and 12,
        ''' with the same widths of 8 and 10.
        ''' </summary>
        <DataBinding(propertyIndex:=3, StringSize:=8)> Public Property CRTD_Prog() As String
            Get
                Return GetPropertyValue("CRTD_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CRTD_Prog", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=4, StringSize:=10)> Public Property CRTD_User() As String
            Get
                Return GetPropertyValue("CRTD_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CRTD_User", value)
            End Set
        End Property
        
        ''' <summary>
        ''' CuryApplAmt and OrigDocAmt are Double, a binary floating-point type, so an exact
        ''' equality test between sums can fail: 0.1 + 0.2 yields 0.30000000000000004, not 0.3.
        ''' </summary>
        <DataBinding(propertyIndex:=5)> Public Property CuryApplAmt() As Double
            Get
                Return GetPropertyValue("CuryApplAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryApplAmt", value)
            End Set
        End Property
        
        ''' <summary>
        ''' With StringSize 4, CuryID is the narrowest string field after DocType (2) and Status
        ''' (1).
        ''' </summary>
        <DataBinding(propertyIndex:=6, StringSize:=4)> Public Property CuryID() As String
            Get
                Return GetPropertyValue("CuryID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CuryID", value)
            End Set
        End Property
        
        ''' <summary>
        ''' CustId is the only property in this class with StringSize 15.
        ''' </summary>
        <DataBinding(propertyIndex:=7, StringSize:=15)> Public Property CustId() As String
            Get
                Return GetPropertyValue("CustId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=8)> Public Property DocDate() As Integer
            Get
                Return GetPropertyValue("DocDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DocDate", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=9, StringSize:=2)> Public Property DocType() As String
            Get
                Return GetPropertyValue("DocType")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocType", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=10)> Public Property LUPD_DateTime() As Integer
            Get
                Return GetPropertyValue("LUPD_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("LUPD_DateTime", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=11, StringSize:=8)> Public Property LUPD_Prog() As String
            Get
                Return GetPropertyValue("LUPD_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUPD_Prog", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=12, StringSize:=10)> Public Property LUPD_User() As String
            Get
                Return GetPropertyValue("LUPD_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUPD_User", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=13, StringSize:=10)> Public Property NABatNbr() As String
            Get
                Return GetPropertyValue("NABatNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("NABatNbr", value)
            End Set
        End Property
        
        ''' <summary>
        ''' NoteId is an Integer, so it holds values from -2,147,483,648 through 2,147,483,647.
        ''' </summary>
        <DataBinding(propertyIndex:=14)> Public Property NoteId() As Integer
            Get
                Return GetPropertyValue("NoteId")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("NoteId", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=15)> Public Property OrigDocAmt() As Double
            Get
                Return GetPropertyValue("OrigDocAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("OrigDocAmt", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=16, StringSize:=10)> Public Property RefNbr() As String
            Get
                Return GetPropertyValue("RefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("RefNbr", value)
            End Set
        End Property
        
        ''' <summary>
        ''' Rlsed is a Short, so its setter accepts only -32,768 through 32,767. An Integer argument
        ''' outside that range cannot be converted and raises OverflowException before
        ''' SetPropertyValue runs. The same holds for SSYH4, User9 and User10.
        ''' </summary>
        <DataBinding(propertyIndex:=17)> Public Property Rlsed() As Short
            Get
                Return GetPropertyValue("Rlsed")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("Rlsed", value)
            End Set
        End Property
        
        ''' <summary>
        ''' SSYH1 and SSYH2 are 30-character strings, while SSYH3, SSYH4 and SSYH5 hold a Double, a
        ''' Short and an Integer, one of each numeric type used here.
        ''' </summary>
        <DataBinding(propertyIndex:=18, StringSize:=30)> Public Property SSYH1() As String
            Get
                Return GetPropertyValue("SSYH1")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SSYH1", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=19, StringSize:=30)> Public Property SSYH2() As String
            Get
                Return GetPropertyValue("SSYH2")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SSYH2", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=20)> Public Property SSYH3() As Double
            Get
                Return GetPropertyValue("SSYH3")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("SSYH3", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=21)> Public Property SSYH4() As Short
            Get
                Return GetPropertyValue("SSYH4")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("SSYH4", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=22)> Public Property SSYH5() As Integer
            Get
                Return GetPropertyValue("SSYH5")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("SSYH5", value)
            End Set
        End Property
        
        ''' <summary>
        ''' Status has StringSize 1, so it holds a single character.
        ''' </summary>
        <DataBinding(propertyIndex:=23, StringSize:=1)> Public Property Status() As String
            Get
                Return GetPropertyValue("Status")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Status", value)
            End Set
        End Property
        
        ''' <summary>
        ''' User1 through User4 are 30-character strings, User5 and User6 are Integer, User7 and
        ''' User8 are Double, and User9 and User10 are Short. Their indexes 24 to 33 follow name
        ''' order, not the numeric suffix.
        ''' </summary>
        <DataBinding(propertyIndex:=24, StringSize:=30)> Public Property User1() As String
            Get
                Return GetPropertyValue("User1")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User1", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=25)> Public Property User10() As Short
            Get
                Return GetPropertyValue("User10")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("User10", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=26, StringSize:=30)> Public Property User2() As String
            Get
                Return GetPropertyValue("User2")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User2", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=27, StringSize:=30)> Public Property User3() As String
            Get
                Return GetPropertyValue("User3")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User3", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=28, StringSize:=30)> Public Property User4() As String
            Get
                Return GetPropertyValue("User4")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User4", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=29)> Public Property User5() As Integer
            Get
                Return GetPropertyValue("User5")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("User5", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=30)> Public Property User6() As Integer
            Get
                Return GetPropertyValue("User6")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("User6", value)
            End Set
        End Property
        
        ''' <summary>
        ''' User7 and User8 share the Double rounding behaviour of the amount fields, so stored
        ''' fractions may not round-trip as exact decimals.
        ''' </summary>
        <DataBinding(propertyIndex:=31)> Public Property User7() As Double
            Get
                Return GetPropertyValue("User7")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("User7", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=32)> Public Property User8() As Double
            Get
                Return GetPropertyValue("User8")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("User8", value)
            End Set
        End Property
        
        ''' <summary>
        ''' User9 holds the highest index, 33; a further property in this pattern would take 34 to
        ''' keep the numbering gap-free.
        ''' </summary>
        <DataBinding(propertyIndex:=33)> Public Property User9() As Short
            Get
                Return GetPropertyValue("User9")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("User9", value)
            End Set
        End Property
    End Class
End Module

' The screen's globals: its cursors, memory arrays, error record and its own (unbound) records.
Module Globals_Renamed
    ''' <summary>
    ''' Each comma list ends in one As Short that applies to every name before it, so all these
    ''' cursor handles are 16-bit integers that read 0 until the code that opens a cursor stores its
    ''' value.
    ''' </summary>
    Public CSR_XNAHEADER, CSR_XDETAIL, csr_XIMPORTLOOKUP, CSR_XNASETUP, CSR_CUSTOMER, CSR_ARDOC As Short
    Public CSR_XNADETAIL, CSR_XNADETAIL_L, CSR_XNADETAIL_D, CSR_ARSETUP, CSR_WORK, CSR_ARDocWork As Short
    Public CSR_XNAHEADERWork, CSR_GLSETUP, CSR_PCSetup, CSR_PJContrl, CSR_XNALOG, csr_acctsub As Short
    Public csr_XNAIMPORT2, csr_XNAIMPORTHDR, CSR_CASETUP, CSR_cashacct, c1 As Short
    ''' <summary>
    ''' Declared on its own line but also a Short, and as a module-level field it is one shared
    ''' value for the whole program, like the handles above.
    ''' </summary>
    Public imemspread2 As Short

    ''' <summary>The last error and the object-model field being set when it happened.</summary>
    Public Structure typeGlobal
        ''' <summary>
        ''' A fresh typeGlobal has ErrNum at 0 and all three strings at Nothing, so readers should
        ''' allow for Nothing. Because it is a Structure, assigning one to another variable copies
        ''' all four fields, and changing the copy leaves the original as it was.
        ''' </summary>
        Public ErrNum As Integer
        Public ErrMsg As String
        Public Ctl_Last As String
        Public Val_Last As String
    End Structure

    ''' <summary>
    ''' Each name has its own As New, so each gets a separate instance when the module's fields are
    ''' initialized. The b and n members of a pair are distinct objects, and a change to one never
    ''' shows up in the other.
    ''' </summary>
    Public bXHeader As New XHeader, nXHeader As New XHeader
    ''' <summary>
    ''' bXDetailWork is a third XDetail, apart from bXDetail and nXDetail, so a detail line can be
    ''' held in it without disturbing the other two.
    ''' </summary>
    Public bXDetail As New XDetail, nXDetail As New XDetail, bXDetailWork As New XDetail
    Public bxUnbound As New XUnbound, nxUnbound As New XUnbound
    Public bxImportLookup As New XImportLookup, nxImportLookup As New XImportLookup
    Public bOpenBal As New OpenBal, nOpenBal As New OpenBal
    Public bXNALog As New XNALog, nXNALog As New XNALog
    ''' <summary>
    ''' Unlike the pairs above, this record has only a b instance and no n partner.
    ''' </summary>
    Public bXNAHeaderWork As New XNAHeader

    ''' <summary>
    ''' The properties keep no backing fields. Each accessor passes its own name as a string to
    ''' GetPropertyValue or SetPropertyValue on the base class, so renaming a property means
    ''' changing that string as well, or the property and its key no longer match.
    ''' </summary>
    Public Class XHeader
        Inherits SolomonDataObject
        ''' <summary>
        ''' PropertyIndex runs 0 to 4 in this class, in declaration order, with no gaps or repeats.
        ''' The numbers are written out as literals, so a new property has to be given its index by
        ''' hand.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property ApplyTotal() As Double
            Get
                ' Get and Set do no checks of their own and simply hand the value to or from the
                ' base class.
                Return GetPropertyValue("ApplyTotal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("ApplyTotal", value)
            End Set
        End Property
        ''' <summary>
        ''' StringSize gives the width of a String property: 1 for BatchHandling and SortOrder. The
        ''' Double properties here carry no StringSize.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=1)> Public Property BatchHandling() As String
            Get
                Return GetPropertyValue("BatchHandling")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("BatchHandling", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2)> Public Property UnAppliedAmt() As Double
            Get
                Return GetPropertyValue("UnAppliedAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("UnAppliedAmt", value)
            End Set
        End Property
        ''' <summary>
        ''' SortOrder is a one-character String, not a number, so any test of it compares text.
        ''' </summary>
        <DataBinding(PropertyIndex:=3, StringSize:=1)> Public Property SortOrder() As String
            Get
                Return GetPropertyValue("SortOrder")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SortOrder", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=4)> Public Property DiscTotal() As Double
            Get
                Return GetPropertyValue("DiscTotal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("DiscTotal", value)
            End Set
        End Property
    End Class

    ''' <summary>A grid line: an open document of the national account and what this batch applies to it.</summary>
    Public Class XDetail
        Inherits SolomonDataObject
        ''' <summary>
        ''' XDetail's indexes run 0 through 25, 26 properties with no gaps. Indexes 0 to 19 follow
        ''' alphabetical order of the names, from ARRefNbr to Status, while 20 to 25 are appended
        ''' out of that order. Inserting a property in the middle means renumbering every later
        ''' literal to keep the sequence.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=10)> Public Property ARRefNbr() As String
            Get
                Return GetPropertyValue("ARRefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ARRefNbr", value)
            End Set
        End Property
        ''' <summary>
        ''' CpnyId is 10 wide, the same width as ARRefNbr, RefNbr and NABatNbr here, and as
        ''' NABatNbr, SolBatNbr and SolRefNbr in XNALog.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property CpnyId() As String
            Get
                Return GetPropertyValue("CpnyId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CpnyId", value)
            End Set
        End Property
        ''' <summary>
        ''' Crtd_DateTime, DocDate, DueDate, LUpd_DateTime and DiscDate are Integer, not Date. Any
        ''' comparison or arithmetic on them is integer arithmetic on whatever encoding the callers
        ''' store.
        ''' </summary>
        <DataBinding(PropertyIndex:=2)> Public Property Crtd_DateTime() As Integer
            Get
                Return GetPropertyValue("Crtd_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("Crtd_DateTime", value)
            End Set
        End Property
        ''' <summary>
        ''' Crtd_Prog and LUpd_Prog are 8 wide and Crtd_User and LUpd_User are 10 wide. XNALog
        ''' declares the same four audit fields with the same widths.
        ''' </summary>
        <DataBinding(PropertyIndex:=3, StringSize:=8)> Public Property Crtd_Prog() As String
            Get
                Return GetPropertyValue("Crtd_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Crtd_Prog", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=4, StringSize:=10)> Public Property Crtd_User() As String
            Get
                Return GetPropertyValue("Crtd_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Crtd_User", value)
            End Set
        End Property
        ''' <summary>
        ''' Amounts are Double, so sums over many lines can carry binary rounding. For example, 0.1
        ''' + 0.2 in Double gives 0.30000000000000004 rather than 0.3.
        ''' </summary>
        <DataBinding(PropertyIndex:=5)> Public Property CuryApplAmt() As Double
            Get
                Return GetPropertyValue("CuryApplAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryApplAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=6)> Public Property CuryDocBal() As Double
            Get
                Return GetPropertyValue("CuryDocBal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryDocBal", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=7, StringSize:=4)> Public Property CuryID() As String
            Get
                Return GetPropertyValue("CuryID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CuryID", value)
            End Set
        End Property
        ''' <summary>
        ''' CustId is 15 wide, matching CustID in XImportLookup and CustId in XNALog. Each class
        ''' passes the key string spelled exactly as its own property, capitals included.
        ''' </summary>
        <DataBinding(PropertyIndex:=8, StringSize:=15)> Public Property CustId() As String
            Get
                Return GetPropertyValue("CustId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=9)> Public Property DocDate() As Integer
            Get
                Return GetPropertyValue("DocDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DocDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=10, StringSize:=2)> Public Property DocType() As String
            Get
                Return GetPropertyValue("DocType")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocType", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=11)> Public Property DueDate() As Integer
            Get
                Return GetPropertyValue("DueDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DueDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=12)> Public Property LUpd_DateTime() As Integer
            Get
                Return GetPropertyValue("LUpd_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("LUpd_DateTime", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=13, StringSize:=8)> Public Property LUpd_Prog() As String
            Get
                Return GetPropertyValue("LUpd_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUpd_Prog", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=14, StringSize:=10)> Public Property LUpd_User() As String
            Get
                Return GetPropertyValue("LUpd_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUpd_User", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=15, StringSize:=10)> Public Property NABatNbr() As String
            Get
                Return GetPropertyValue("NABatNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("NABatNbr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=16)> Public Property OrigDocAmt() As Double
            Get
                Return GetPropertyValue("OrigDocAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("OrigDocAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=17, StringSize:=10)> Public Property RefNbr() As String
            Get
                Return GetPropertyValue("RefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("RefNbr", value)
            End Set
        End Property
        ''' <summary>
        ''' Rlsed is a Short rather than a Boolean, so it can hold any 16-bit value, not just two
        ''' states.
        ''' </summary>
        <DataBinding(PropertyIndex:=18)> Public Property Rlsed() As Short
            Get
                Return GetPropertyValue("Rlsed")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("Rlsed", value)
            End Set
        End Property
        ''' <summary>
        ''' Status is one character wide, while DocType is two.
        ''' </summary>
        <DataBinding(PropertyIndex:=19, StringSize:=1)> Public Property Status() As String
            Get
                Return GetPropertyValue("Status")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Status", value)
            End Set
        End Property
        ''' <summary>
        ''' CuryDiscBal, DiscAmt, DiscDate, TotApply, NewDocBal and DocDesc make up the six
        ''' properties placed after Status, at indexes 20 to 25.
        ''' </summary>
        <DataBinding(PropertyIndex:=20)> Public Property CuryDiscBal() As Double
            Get
                Return GetPropertyValue("CuryDiscBal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CuryDiscBal", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=21)> Public Property DiscAmt() As Double
            Get
                Return GetPropertyValue("DiscAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("DiscAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=22)> Public Property DiscDate() As Integer
            Get
                Return GetPropertyValue("DiscDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DiscDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=23)> Public Property TotApply() As Double
            Get
                Return GetPropertyValue("TotApply")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("TotApply", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=24)> Public Property NewDocBal() As Double
            Get
                Return GetPropertyValue("NewDocBal")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("NewDocBal", value)
            End Set
        End Property
        ''' <summary>
        ''' DocDesc is the last XDetail property, at index 25. It is 30 wide, the same width as
        ''' DocDesc in XUnbound, so a value of one fits the other's declared size.
        ''' </summary>
        <DataBinding(PropertyIndex:=25, StringSize:=30)> Public Property DocDesc() As String
            Get
                Return GetPropertyValue("DocDesc")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocDesc", value)
            End Set
        End Property
    End Class

    ''' <summary>The master apply filters: amount, due date and description.</summary>
    Public Class XUnbound
        Inherits SolomonDataObject
        ''' <summary>
        ''' XUnbound has three properties at indexes 0 to 2. ApplyAmt is a Double, and DueDate is an
        ''' Integer like DueDate in XDetail.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property ApplyAmt() As Double
            Get
                Return GetPropertyValue("ApplyAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("ApplyAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1)> Public Property DueDate() As Integer
            Get
                Return GetPropertyValue("DueDate")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DueDate", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2, StringSize:=30)> Public Property DocDesc() As String
            Get
                Return GetPropertyValue("DocDesc")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DocDesc", value)
            End Set
        End Property
    End Class

    Public Class XImportLookup
        Inherits SolomonDataObject
        ''' <summary>
        ''' CheckAmt is the one Double here, at index 0. CustID (15 wide) and CheckNbr (10 wide) are
        ''' the two String properties, at indexes 1 and 2.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property CheckAmt() As Double
            Get
                Return GetPropertyValue("CheckAmt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("CheckAmt", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1, StringSize:=15)> Public Property CustID() As String
            Get
                Return GetPropertyValue("CustID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustID", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2, StringSize:=10)> Public Property CheckNbr() As String
            Get
                Return GetPropertyValue("CheckNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CheckNbr", value)
            End Set
        End Property
    End Class

    Public Class OpenBal
        Inherits SolomonDataObject
        ''' <summary>
        ''' OpenBal declares a single Double named amt at index 0, so a record of this type carries
        ''' one number and nothing else.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property amt() As Double
            Get
                Return GetPropertyValue("amt")
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("amt", value)
            End Set
        End Property
    End Class

    Public Class XNALog
        Inherits SolomonDataObject
        ''' <summary>
        ''' XNALog's indexes run 0 to 11 with no gaps, and here the whole list follows alphabetical
        ''' order of the names, from Crtd_DateTime to SolScreenId.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property Crtd_DateTime() As Integer
            Get
                Return GetPropertyValue("Crtd_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("Crtd_DateTime", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1, StringSize:=8)> Public Property Crtd_Prog() As String
            Get
                Return GetPropertyValue("Crtd_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Crtd_Prog", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2, StringSize:=10)> Public Property Crtd_User() As String
            Get
                Return GetPropertyValue("Crtd_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Crtd_User", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=3, StringSize:=15)> Public Property CustId() As String
            Get
                Return GetPropertyValue("CustId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustId", value)
            End Set
        End Property
        ''' <summary>
        ''' LogDescr is the widest declared string in the module, at 60 characters.
        ''' </summary>
        <DataBinding(PropertyIndex:=4, StringSize:=60)> Public Property LogDescr() As String
            Get
                Return GetPropertyValue("LogDescr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LogDescr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=5)> Public Property LUpd_DateTime() As Integer
            Get
                Return GetPropertyValue("LUpd_DateTime")
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("LUpd_DateTime", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=6, StringSize:=8)> Public Property LUpd_Prog() As String
            Get
                Return GetPropertyValue("LUpd_Prog")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUpd_Prog", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=7, StringSize:=10)> Public Property LUpd_User() As String
            Get
                Return GetPropertyValue("LUpd_User")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LUpd_User", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=8, StringSize:=10)> Public Property NABatNbr() As String
            Get
                Return GetPropertyValue("NABatNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("NABatNbr", value)
            End Set
        End Property
        ''' <summary>
        ''' SolBatNbr and SolRefNbr are both 10 wide, like NABatNbr just above them.
        ''' </summary>
        <DataBinding(PropertyIndex:=9, StringSize:=10)> Public Property SolBatNbr() As String
            Get
                Return GetPropertyValue("SolBatNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SolBatNbr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=10, StringSize:=10)> Public Property SolRefNbr() As String
            Get
                Return GetPropertyValue("SolRefNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SolRefNbr", value)
            End Set
        End Property
        ''' <summary>
        ''' SolScreenId is 8 wide, the same width as the Crtd_Prog and LUpd_Prog fields earlier in
        ''' this class.
        ''' </summary>
        <DataBinding(PropertyIndex:=11, StringSize:=8)> Public Property SolScreenId() As String
            Get
                Return GetPropertyValue("SolScreenId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SolScreenId", value)
            End Set
        End Property
    End Class
End Module

' Declares a typed record class built on SolomonDataObject and two module-level instances of it
' that any code in the project can share. Each property holds no storage of its own. Its getter
' fetches the value by a string name through GetPropertyValue and converts it with CType to the
' declared type, and its setter passes the argument to SetPropertyValue under the same name. The
' DataBinding attribute gives each property a position through PropertyIndex, numbered 0 to 43
' with no gaps, and gives String properties a width through StringSize. Lookups go by name, so the
' string in both accessors must match the property name exactly.
Option Strict Off
Option Explicit On

Imports Solomon.Kernel

#Region "Typed DataSet Class ModuleXNAHeaderDH"

Module ModuleXNAHeaderDH

    ''' <summary>
    ''' Public field of a Module, so it exists for the life of the program and any code in the
    ''' project can read or overwrite its fields; a value set by one caller is seen by every other.
    ''' </summary>
    Public bXNAHeader As New XNAHeader

    ''' <summary>
    ''' A second, separate instance of the same class; each New creates its own object, so setting a
    ''' field here leaves bXNAHeader unchanged.
    ''' </summary>
    Public nXNAHeader As New XNAHeader

    #Region "XNAHeader"
    ''' <summary>
    ''' To add a field, add a property with the next unused PropertyIndex (44), use the same name
    ''' string in GetPropertyValue and SetPropertyValue, and give a StringSize if it is a String.
    ''' </summary>
    Public Class XNAHeader
        Inherits SolomonDataObject

        ''' <summary>
        ''' Only calls the base constructor; no field is given a value here.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' StringSize is the field width in characters. It is 1 here, 10 for account and batch
        ''' numbers, 24 for subaccounts, and 30 for the GARROBEX and User text fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=1)> _
        Public Property AcctType() As String
            Get
                ' If GetPropertyValue returns Nothing, CType to String yields Nothing rather than
                ' an empty string, so callers comparing text should allow for that.
                Return CType(GetPropertyValue("AcctType"), String)
            End Get
            Set(ByVal Val As String)
                ' The setter passes the value as given; it does not trim it or check its length
                ' against StringSize.
                SetPropertyValue("AcctType", Val)
            End Set
        End Property

        ''' <summary>
        ''' Indexes rise by one per property in declaration order, so inserting a property in the
        ''' middle means renumbering every later index.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=10)> _
        Public Property ARBatNbr() As String
            Get
                Return CType(GetPropertyValue("ARBatNbr"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("ARBatNbr", Val)
            End Set
        End Property

        ''' <summary>
        ''' BankAcct and BankSub form an account and subaccount pair with the same widths as
        ''' CashAcct and CashSub below.
        ''' </summary>
        <DataBinding(PropertyIndex:=2, StringSize:=10)> _
        Public Property BankAcct() As String
            Get
                Return CType(GetPropertyValue("BankAcct"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("BankAcct", Val)
            End Set
        End Property

        ''' <summary>
        ''' A subaccount value up to 24 characters fits here and in CashSub alike, so it can be
        ''' copied between them without exceeding either width.
        ''' </summary>
        <DataBinding(PropertyIndex:=3, StringSize:=24)> _
        Public Property BankSub() As String
            Get
                Return CType(GetPropertyValue("BankSub"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("BankSub", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=4, StringSize:=10)> _
        Public Property CashAcct() As String
            Get
                Return CType(GetPropertyValue("CashAcct"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CashAcct", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=5, StringSize:=24)> _
        Public Property CashSub() As String
            Get
                Return CType(GetPropertyValue("CashSub"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CashSub", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=6, StringSize:=10)> _
        Public Property CpnyId() As String
            Get
                Return CType(GetPropertyValue("CpnyId"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CpnyId", Val)
            End Set
        End Property

        ''' <summary>
        ''' Numeric properties carry only PropertyIndex in their attribute; StringSize is given only
        ''' for String properties.
        ''' </summary>
        <DataBinding(PropertyIndex:=7)> _
        Public Property CRTD_DateTime() As Integer
            Get
                ' If the stored value is Nothing, CType to Integer yields 0, so an unset numeric
                ' field reads as zero instead of raising an error.
                Return CType(GetPropertyValue("CRTD_DateTime"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("CRTD_DateTime", Val)
            End Set
        End Property

        ''' <summary>
        ''' The CRTD_ group at indexes 7 to 9 is an Integer, an 8-character string and a
        ''' 10-character string, in that order.
        ''' </summary>
        <DataBinding(PropertyIndex:=8, StringSize:=8)> _
        Public Property CRTD_Prog() As String
            Get
                Return CType(GetPropertyValue("CRTD_Prog"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CRTD_Prog", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=9, StringSize:=10)> _
        Public Property CRTD_User() As String
            Get
                Return CType(GetPropertyValue("CRTD_User"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CRTD_User", Val)
            End Set
        End Property

        ''' <summary>
        ''' Amounts are Double, so sums of them can carry binary rounding; compare totals with a
        ''' tolerance rather than for exact equality.
        ''' </summary>
        <DataBinding(PropertyIndex:=10)> _
        Public Property CuryApplAmt() As Double
            Get
                Return CType(GetPropertyValue("CuryApplAmt"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("CuryApplAmt", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=11)> _
        Public Property CuryDiscBal() As Double
            Get
                Return CType(GetPropertyValue("CuryDiscBal"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("CuryDiscBal", Val)
            End Set
        End Property

        ''' <summary>
        ''' CuryId is 4 characters wide, narrower than the 10-character identifier fields around it.
        ''' </summary>
        <DataBinding(PropertyIndex:=12, StringSize:=4)> _
        Public Property CuryId() As String
            Get
                Return CType(GetPropertyValue("CuryId"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CuryId", Val)
            End Set
        End Property

        ''' <summary>
        ''' CustId and SrcDocCustID at index 26 share the same width of 15, so a value copied from
        ''' one to the other always fits.
        ''' </summary>
        <DataBinding(PropertyIndex:=13, StringSize:=15)> _
        Public Property CustId() As String
            Get
                Return CType(GetPropertyValue("CustId"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("CustId", Val)
            End Set
        End Property

        ''' <summary>
        ''' DocDate is an Integer like the other date-time fields, so it converts with CType to
        ''' Integer rather than to a date type.
        ''' </summary>
        <DataBinding(PropertyIndex:=14)> _
        Public Property DocDate() As Integer
            Get
                Return CType(GetPropertyValue("DocDate"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("DocDate", Val)
            End Set
        End Property

        ''' <summary>
        ''' DocType is 2 characters wide, so a longer code passed to the setter does not match the
        ''' declared width.
        ''' </summary>
        <DataBinding(PropertyIndex:=15, StringSize:=2)> _
        Public Property DocType() As String
            Get
                Return CType(GetPropertyValue("DocType"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("DocType", Val)
            End Set
        End Property

        ''' <summary>
        ''' The LUPD_ group at indexes 16 to 18 repeats the CRTD_ group's types and widths exactly:
        ''' Integer, then 8, then 10.
        ''' </summary>
        <DataBinding(PropertyIndex:=16)> _
        Public Property LUPD_DateTime() As Integer
            Get
                Return CType(GetPropertyValue("LUPD_DateTime"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("LUPD_DateTime", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=17, StringSize:=8)> _
        Public Property LUPD_Prog() As String
            Get
                Return CType(GetPropertyValue("LUPD_Prog"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("LUPD_Prog", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=18, StringSize:=10)> _
        Public Property LUPD_User() As String
            Get
                Return CType(GetPropertyValue("LUPD_User"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("LUPD_User", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=19, StringSize:=10)> _
        Public Property NABatNbr() As String
            Get
                Return CType(GetPropertyValue("NABatNbr"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("NABatNbr", Val)
            End Set
        End Property

        ''' <summary>
        ''' NoteId is an Integer with no StringSize, so an unset value reads back as 0 through
        ''' CType.
        ''' </summary>
        <DataBinding(PropertyIndex:=20)> _
        Public Property NoteId() As Integer
            Get
                Return CType(GetPropertyValue("NoteId"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("NoteId", Val)
            End Set
        End Property

        ''' <summary>
        ''' OrigDocAmt is a Double, read and written the same way as the other amount fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=21)> _
        Public Property OrigDocAmt() As Double
            Get
                Return CType(GetPropertyValue("OrigDocAmt"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("OrigDocAmt", Val)
            End Set
        End Property

        ''' <summary>
        ''' PerPost is 6 characters wide.
        ''' </summary>
        <DataBinding(PropertyIndex:=22, StringSize:=6)> _
        Public Property PerPost() As String
            Get
                Return CType(GetPropertyValue("PerPost"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("PerPost", Val)
            End Set
        End Property

        ''' <summary>
        ''' RefNbr and RefNbrToApply both have width 10, so either value fits in the other.
        ''' </summary>
        <DataBinding(PropertyIndex:=23, StringSize:=10)> _
        Public Property RefNbr() As String
            Get
                Return CType(GetPropertyValue("RefNbr"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("RefNbr", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=24, StringSize:=10)> _
        Public Property RefNbrToApply() As String
            Get
                Return CType(GetPropertyValue("RefNbrToApply"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("RefNbrToApply", Val)
            End Set
        End Property

        ''' <summary>
        ''' Rlsed is a Short; with Option Strict Off, a caller passing an Integer outside -32768 to
        ''' 32767 to this setter gets an overflow error at the implicit conversion.
        ''' </summary>
        <DataBinding(PropertyIndex:=25)> _
        Public Property Rlsed() As Short
            Get
                Return CType(GetPropertyValue("Rlsed"), Short)
            End Get
            Set(ByVal Val As Short)
                SetPropertyValue("Rlsed", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=26, StringSize:=15)> _
        Public Property SrcDocCustID() As String
            Get
                Return CType(GetPropertyValue("SrcDocCustID"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("SrcDocCustID", Val)
            End Set
        End Property

        ''' <summary>
        ''' GARROBEX1 comes after SrcDocCustID instead of sorting with the other B fields, so the
        ''' index order is not alphabetical. Keep each index as given rather than re-sorting.
        ''' </summary>
        <DataBinding(PropertyIndex:=27, StringSize:=30)> _
        Public Property GARROBEX1() As String
            Get
                Return CType(GetPropertyValue("GARROBEX1"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("GARROBEX1", Val)
            End Set
        End Property

        ''' <summary>
        ''' GARROBEX2 has the same width of 30 as GARROBEX1 and the text User fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=28, StringSize:=30)> _
        Public Property GARROBEX2() As String
            Get
                Return CType(GetPropertyValue("GARROBEX2"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("GARROBEX2", Val)
            End Set
        End Property

        ''' <summary>
        ''' GARROBEX3 to GARROBEX5 mix Double, Short and Integer. The property type, the getter's
        ''' cast and the setter's argument type must stay the same.
        ''' </summary>
        <DataBinding(PropertyIndex:=29)> _
        Public Property GARROBEX3() As Double
            Get
                Return CType(GetPropertyValue("GARROBEX3"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("GARROBEX3", Val)
            End Set
        End Property

        ''' <summary>
        ''' A Short, so the same -32768 to 32767 range applies as for Rlsed.
        ''' </summary>
        <DataBinding(PropertyIndex:=30)> _
        Public Property GARROBEX4() As Short
            Get
                Return CType(GetPropertyValue("GARROBEX4"), Short)
            End Get
            Set(ByVal Val As Short)
                SetPropertyValue("GARROBEX4", Val)
            End Set
        End Property

        ''' <summary>
        ''' The last GARROBEX field; Status follows at index 32.
        ''' </summary>
        <DataBinding(PropertyIndex:=31)> _
        Public Property GARROBEX5() As Integer
            Get
                Return CType(GetPropertyValue("GARROBEX5"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("GARROBEX5", Val)
            End Set
        End Property

        ''' <summary>
        ''' Status is a single character wide, like AcctType at index 0.
        ''' </summary>
        <DataBinding(PropertyIndex:=32, StringSize:=1)> _
        Public Property Status() As String
            Get
                Return CType(GetPropertyValue("Status"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("Status", Val)
            End Set
        End Property

        ''' <summary>
        ''' TranType is 10 characters wide, matching the batch and reference number fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=33, StringSize:=10)> _
        Public Property TranType() As String
            Get
                Return CType(GetPropertyValue("TranType"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("TranType", Val)
            End Set
        End Property

        ''' <summary>
        ''' The User fields are ordered by name as text, so User10 at index 35 sits between User1
        ''' and User2; following that order, User5 lands at index 39.
        ''' </summary>
        <DataBinding(PropertyIndex:=34, StringSize:=30)> _
        Public Property User1() As String
            Get
                Return CType(GetPropertyValue("User1"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("User1", Val)
            End Set
        End Property

        ''' <summary>
        ''' User10 is a Short even though it sits among the 30-character text fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=35)> _
        Public Property User10() As Short
            Get
                Return CType(GetPropertyValue("User10"), Short)
            End Get
            Set(ByVal Val As Short)
                SetPropertyValue("User10", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=36, StringSize:=30)> _
        Public Property User2() As String
            Get
                Return CType(GetPropertyValue("User2"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("User2", Val)
            End Set
        End Property

        ''' <summary>
        ''' User2, User3 and User4 share the 30-character width of User1.
        ''' </summary>
        <DataBinding(PropertyIndex:=37, StringSize:=30)> _
        Public Property User3() As String
            Get
                Return CType(GetPropertyValue("User3"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("User3", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=38, StringSize:=30)> _
        Public Property User4() As String
            Get
                Return CType(GetPropertyValue("User4"), String)
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("User4", Val)
            End Set
        End Property

        ''' <summary>
        ''' User5 and User6 are Integers, so an unset value reads as 0.
        ''' </summary>
        <DataBinding(PropertyIndex:=39)> _
        Public Property User5() As Integer
            Get
                Return CType(GetPropertyValue("User5"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("User5", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=40)> _
        Public Property User6() As Integer
            Get
                Return CType(GetPropertyValue("User6"), Integer)
            End Get
            Set(ByVal Val As Integer)
                SetPropertyValue("User6", Val)
            End Set
        End Property

        ''' <summary>
        ''' User7 and User8 are Doubles, so the same rounding caution applies as for the amount
        ''' fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=41)> _
        Public Property User7() As Double
            Get
                Return CType(GetPropertyValue("User7"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("User7", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=42)> _
        Public Property User8() As Double
            Get
                Return CType(GetPropertyValue("User8"), Double)
            End Get
            Set(ByVal Val As Double)
                SetPropertyValue("User8", Val)
            End Set
        End Property

        ''' <summary>
        ''' Index 43 is the highest in use; User9 is a Short like User10.
        ''' </summary>
        <DataBinding(PropertyIndex:=43)> _
        Public Property User9() As Short
            Get
                Return CType(GetPropertyValue("User9"), Short)
            End Get
            Set(ByVal Val As Short)
                SetPropertyValue("User9", Val)
            End Set
        End Property

    End Class
    #End Region

End Module

#End Region

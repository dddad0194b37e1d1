' Defines a record type whose 44 typed properties each read and write a named slot through the
' inherited GetPropertyValue and SetPropertyValue, and creates two module-level instances of it.
' Each property's DataBinding attribute gives its position, 0 through 43 in case-insensitive
' alphabetical order of the names. String properties also get a StringSize width. Getters convert
' the stored object with CStr, CInt, CDbl or CShort, so callers always receive the declared
' property type. Because both instances are Public members of a Module, any code in the project
' reads and writes the same two objects without qualifying them.
Option Strict Off
Option Explicit On
Imports System
Imports Solomon.Kernel

''' <summary>
''' Members of a VB Module are implicitly Shared, so the two fields below exist once for the whole
''' program and are created when the module is first used.
''' </summary>
Module ModuleXNAHeaderDH
  ''' <summary>
  ''' Two separate New instances of the same class; both are Public and not ReadOnly, so other code
  ''' can read, assign fields on, or replace either object.
  ''' </summary>
  Public nXNAHeader As XNAHeader = New XNAHeader()
  Public bXNAHeader As XNAHeader = New XNAHeader()

  ''' <summary>
  ''' Declares no fields of its own: every value is kept by SolomonDataObject and addressed by a
  ''' string key, and each key literal is spelled exactly like its property name. Renaming a
  ''' property therefore means changing its key string and its getter and setter together.
  ''' </summary>
  Public Class XNAHeader : Inherits SolomonDataObject

    ''' <summary>
    ''' StringSize 1 makes this a single-character field, the same width as Status at index 32.
    ''' </summary>
    <DataBinding(PropertyIndex:=0, StringSize:=1)> Public Property AcctType() As String
        Get
            Return CStr(GetPropertyValue("AcctType"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("AcctType", value)
        End Set
    End Property

    ''' <summary>
    ''' The indexes follow case-insensitive name order, which is why AcctType (0) comes before
    ''' ARBatNbr (1) despite the capital R. Adding a property in name order would shift every index
    ''' after it.
    ''' </summary>
    <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property ARBatNbr() As String
        Get
            Return CStr(GetPropertyValue("ARBatNbr"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("ARBatNbr", value)
        End Set
    End Property

    ''' <summary>
    ''' Account fields here are 10 wide and their subaccount partners 24 wide; BankAcct/BankSub and
    ''' CashAcct/CashSub use the same 10/24 pair.
    ''' </summary>
    <DataBinding(PropertyIndex:=2, StringSize:=10)> Public Property BankAcct() As String
        Get
            Return CStr(GetPropertyValue("BankAcct"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("BankAcct", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=3, StringSize:=24)> Public Property BankSub() As String
        Get
            Return CStr(GetPropertyValue("BankSub"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("BankSub", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=4, StringSize:=10)> Public Property CashAcct() As String
        Get
            Return CStr(GetPropertyValue("CashAcct"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CashAcct", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=5, StringSize:=24)> Public Property CashSub() As String
        Get
            Return CStr(GetPropertyValue("CashSub"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CashSub", value)
        End Set
    End Property

    ''' <summary>
    ''' CpnyId and CRTD_DateTime sort as "cp" before "cr", again ignoring case, which fixes indexes
    ''' 6 and 7.
    ''' </summary>
    <DataBinding(PropertyIndex:=6, StringSize:=10)> Public Property CpnyId() As String
        Get
            Return CStr(GetPropertyValue("CpnyId"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CpnyId", value)
        End Set
    End Property

    ''' <summary>
    ''' Non-string properties carry only PropertyIndex; StringSize appears only on String ones. CInt
    ''' returns 0 when the stored value is Nothing, and it rounds a fractional value to even on .5,
    ''' so 2.5 reads as 2.
    ''' </summary>
    <DataBinding(PropertyIndex:=7)> Public Property CRTD_DateTime() As Integer
        Get
            Return CInt(GetPropertyValue("CRTD_DateTime"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("CRTD_DateTime", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=8, StringSize:=8)> Public Property CRTD_Prog() As String
        Get
            Return CStr(GetPropertyValue("CRTD_Prog"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CRTD_Prog", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=9, StringSize:=10)> Public Property CRTD_User() As String
        Get
            Return CStr(GetPropertyValue("CRTD_User"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CRTD_User", value)
        End Set
    End Property

    ''' <summary>
    ''' Amounts are Double, and CDbl returns 0 when the stored value is Nothing, so an unset amount
    ''' reads as 0 rather than failing.
    ''' </summary>
    <DataBinding(PropertyIndex:=10)> Public Property CuryApplAmt() As Double
        Get
            Return CDbl(GetPropertyValue("CuryApplAmt"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("CuryApplAmt", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=11)> Public Property CuryDiscBal() As Double
        Get
            Return CDbl(GetPropertyValue("CuryDiscBal"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("CuryDiscBal", value)
        End Set
    End Property

    ''' <summary>
    ''' CuryId is 4 wide, the narrowest string field apart from the 1-wide and 2-wide codes.
    ''' </summary>
    <DataBinding(PropertyIndex:=12, StringSize:=4)> Public Property CuryId() As String
        Get
            Return CStr(GetPropertyValue("CuryId"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CuryId", value)
        End Set
    End Property

    ''' <summary>
    ''' CustId is 15 wide, the same as SrcDocCustID at index 26 and the customer-ID fields in
    ''' xnaimport, so a value can move between them without exceeding any declared width.
    ''' </summary>
    <DataBinding(PropertyIndex:=13, StringSize:=15)> Public Property CustId() As String
        Get
            Return CStr(GetPropertyValue("CustId"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("CustId", value)
        End Set
    End Property

    ''' <summary>
    ''' DocDate is held as an Integer, like the CRTD and LUPD date-time fields, and has no
    ''' StringSize.
    ''' </summary>
    <DataBinding(PropertyIndex:=14)> Public Property DocDate() As Integer
        Get
            Return CInt(GetPropertyValue("DocDate"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("DocDate", value)
        End Set
    End Property

    ''' <summary>
    ''' DocType is a 2-character code.
    ''' </summary>
    <DataBinding(PropertyIndex:=15, StringSize:=2)> Public Property DocType() As String
        Get
            Return CStr(GetPropertyValue("DocType"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("DocType", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=16)> Public Property LUPD_DateTime() As Integer
        Get
            Return CInt(GetPropertyValue("LUPD_DateTime"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("LUPD_DateTime", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=17, StringSize:=8)> Public Property LUPD_Prog() As String
        Get
            Return CStr(GetPropertyValue("LUPD_Prog"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("LUPD_Prog", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=18, StringSize:=10)> Public Property LUPD_User() As String
        Get
            Return CStr(GetPropertyValue("LUPD_User"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("LUPD_User", value)
        End Set
    End Property

    ''' <summary>
    ''' NABatNbr has the same name and width (10) as xnaimport.NABatNbr at index 15 of that class.
    ''' </summary>
    <DataBinding(PropertyIndex:=19, StringSize:=10)> Public Property NABatNbr() As String
        Get
            Return CStr(GetPropertyValue("NABatNbr"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("NABatNbr", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=20)> Public Property NoteId() As Integer
        Get
            Return CInt(GetPropertyValue("NoteId"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("NoteId", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=21)> Public Property OrigDocAmt() As Double
        Get
            Return CDbl(GetPropertyValue("OrigDocAmt"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("OrigDocAmt", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=22, StringSize:=6)> Public Property PerPost() As String
        Get
            Return CStr(GetPropertyValue("PerPost"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("PerPost", value)
        End Set
    End Property

    ''' <summary>
    ''' RefNbr and RefNbrToApply are both 10 wide, the same as xnaimport.ApplyToDoc.
    ''' </summary>
    <DataBinding(PropertyIndex:=23, StringSize:=10)> Public Property RefNbr() As String
        Get
            Return CStr(GetPropertyValue("RefNbr"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("RefNbr", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=24, StringSize:=10)> Public Property RefNbrToApply() As String
        Get
            Return CStr(GetPropertyValue("RefNbrToApply"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("RefNbrToApply", value)
        End Set
    End Property

    ''' <summary>
    ''' CShort throws OverflowException for values outside -32768 to 32767, so a stored 40000 fails
    ''' on read instead of wrapping. The same applies to SSYH4, User9 and User10.
    ''' </summary>
    <DataBinding(PropertyIndex:=25)> Public Property Rlsed() As Short
        Get
            Return CShort(GetPropertyValue("Rlsed"))
        End Get
        Set(ByVal value As short)
            SetPropertyValue("Rlsed", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=26, StringSize:=15)> Public Property SrcDocCustID() As String
        Get
            Return CStr(GetPropertyValue("SrcDocCustID"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("SrcDocCustID", value)
        End Set
    End Property

    ''' <summary>
    ''' The five SSYH properties have different types: String 30, String 30, Double, Short, Integer.
    ''' Under Option Strict Off a wrong-typed assignment still compiles and is converted only at run
    ''' time.
    ''' </summary>
    <DataBinding(PropertyIndex:=27, StringSize:=30)> Public Property SSYH1() As String
        Get
            Return CStr(GetPropertyValue("SSYH1"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("SSYH1", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=28, StringSize:=30)> Public Property SSYH2() As String
        Get
            Return CStr(GetPropertyValue("SSYH2"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("SSYH2", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=29)> Public Property SSYH3() As Double
        Get
            Return CDbl(GetPropertyValue("SSYH3"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("SSYH3", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=30)> Public Property SSYH4() As Short
        Get
            Return CShort(GetPropertyValue("SSYH4"))
        End Get
        Set(ByVal value As short)
            SetPropertyValue("SSYH4", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=31)> Public Property SSYH5() As Integer
        Get
            Return CInt(GetPropertyValue("SSYH5"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("SSYH5", value)
        End Set
    End Property

    ''' <summary>
    ''' Status is a single character, matching xnaimport.Status.
    ''' </summary>
    <DataBinding(PropertyIndex:=32, StringSize:=1)> Public Property Status() As String
        Get
            Return CStr(GetPropertyValue("Status"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("Status", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=33, StringSize:=10)> Public Property TranType() As String
        Get
            Return CStr(GetPropertyValue("TranType"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("TranType", value)
        End Set
    End Property

    ''' <summary>
    ''' User1 is a 30-wide String here but an Integer in xnaimport. With Option Strict Off, copying
    ''' one to the other compiles, but non-numeric text throws InvalidCastException when it is
    ''' assigned.
    ''' </summary>
    <DataBinding(PropertyIndex:=34, StringSize:=30)> Public Property User1() As String
        Get
            Return CStr(GetPropertyValue("User1"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("User1", value)
        End Set
    End Property

    ''' <summary>
    ''' User10 gets index 35, between User1 (34) and User2 (36), because the names sort as text and
    ''' "User10" comes before "User2".
    ''' </summary>
    <DataBinding(PropertyIndex:=35)> Public Property User10() As Short
        Get
            Return CShort(GetPropertyValue("User10"))
        End Get
        Set(ByVal value As short)
            SetPropertyValue("User10", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=36, StringSize:=30)> Public Property User2() As String
        Get
            Return CStr(GetPropertyValue("User2"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("User2", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=37, StringSize:=30)> Public Property User3() As String
        Get
            Return CStr(GetPropertyValue("User3"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("User3", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=38, StringSize:=30)> Public Property User4() As String
        Get
            Return CStr(GetPropertyValue("User4"))
        End Get
        Set(ByVal value As string)
            SetPropertyValue("User4", value)
        End Set
    End Property

    ''' <summary>
    ''' The User fields end with User5 and User6 as Integer, User7 and User8 as Double, and User9 as
    ''' Short. They differ position by position from the User fields of xnaimport.
    ''' </summary>
    <DataBinding(PropertyIndex:=39)> Public Property User5() As Integer
        Get
            Return CInt(GetPropertyValue("User5"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("User5", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=40)> Public Property User6() As Integer
        Get
            Return CInt(GetPropertyValue("User6"))
        End Get
        Set(ByVal value As integer)
            SetPropertyValue("User6", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=41)> Public Property User7() As Double
        Get
            Return CDbl(GetPropertyValue("User7"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("User7", value)
        End Set
    End Property

    <DataBinding(PropertyIndex:=42)> Public Property User8() As Double
        Get
            Return CDbl(GetPropertyValue("User8"))
        End Get
        Set(ByVal value As double)
            SetPropertyValue("User8", value)
        End Set
    End Property

    ''' <summary>
    ''' User9 is the last property, index 43, giving 44 bound properties in all.
    ''' </summary>
    <DataBinding(PropertyIndex:=43)> Public Property User9() As Short
        Get
            Return CShort(GetPropertyValue("User9"))
        End Get
        Set(ByVal value As short)
            SetPropertyValue("User9", value)
        End Set
    End Property
  End Class
End Module

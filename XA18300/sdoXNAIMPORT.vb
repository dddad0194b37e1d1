' Defines a 28-property record type, xnaimport, and two public module-level instances, built the
' same way as XNAHeader. Each property stores and fetches its value in SolomonDataObject by a name
' string and converts it on read. DataBinding indexes run 0 through 27 in case-insensitive
' alphabetical order of the names, with a StringSize on every String property. Several fields
' repeat XNAHeader widths (NABatNbr 10, Status 1, customer IDs 15), while the User fields differ
' from their header namesakes in type and width.
Option Strict Off
Option Explicit On
Imports System
Imports Solomon.Kernel
Module sdoXNAIMPORT
  ''' <summary>
  ''' As in the header module, both instances are created when the module is first used and are
  ''' shared across the whole program.
  ''' </summary>
  Public nxnaimport As xnaimport = New xnaimport()
  Public bxnaimport As xnaimport = New xnaimport()

  ''' <summary>
  ''' Key strings follow this class's own casing (Crtd_, LUpd_), not the CRTD_ and LUPD_ spelling
  ''' used in XNAHeader. Code that builds keys or copies fields by name between the two classes must
  ''' use each class's own spelling.
  ''' </summary>
  Public Class xnaimport : Inherits SolomonDataObject

    ''' <summary>
    ''' ApplyAmt is a Double, so an unset stored value reads as 0 through CDbl.
    ''' </summary>
    <DataBinding(PropertyIndex:=0)> Public Property ApplyAmt() As Double
      Get
        Return CDbl(GetPropertyValue("ApplyAmt"))
      End Get
      Set(ByVal value As Double)
        SetPropertyValue("ApplyAmt", value)
      End Set
    End Property

    ''' <summary>
    ''' ApplyError is 50 wide, the widest string field in either class.
    ''' </summary>
    <DataBinding(PropertyIndex:=1, StringSize:=50)> Public Property ApplyError() As String
      Get
        Return CStr(GetPropertyValue("ApplyError"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("ApplyError", value)
      End Set
    End Property

    ''' <summary>
    ''' ApplyLineNbr is a Short; CShort throws OverflowException if the stored value exceeds 32767.
    ''' </summary>
    <DataBinding(PropertyIndex:=2)> Public Property ApplyLineNbr() As Short
      Get
        Return CShort(GetPropertyValue("ApplyLineNbr"))
      End Get
      Set(ByVal value As Short)
        SetPropertyValue("ApplyLineNbr", value)
      End Set
    End Property

    ''' <summary>
    ''' ApplyToDoc is 10 wide, matching XNAHeader.RefNbr and RefNbrToApply.
    ''' </summary>
    <DataBinding(PropertyIndex:=3, StringSize:=10)> Public Property ApplyToDoc() As String
      Get
        Return CStr(GetPropertyValue("ApplyToDoc"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("ApplyToDoc", value)
      End Set
    End Property

    ''' <summary>
    ''' ApplyToDocCustID and NACustID are both 15 wide, the same as XNAHeader.CustId and
    ''' SrcDocCustID.
    ''' </summary>
    <DataBinding(PropertyIndex:=4, StringSize:=15)> Public Property ApplyToDocCustID() As String
      Get
        Return CStr(GetPropertyValue("ApplyToDocCustID"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("ApplyToDocCustID", value)
      End Set
    End Property

    ''' <summary>
    ''' ApplyToDocDesc is 30 wide.
    ''' </summary>
    <DataBinding(PropertyIndex:=5, StringSize:=30)> Public Property ApplyToDocDesc() As String
      Get
        Return CStr(GetPropertyValue("ApplyToDocDesc"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("ApplyToDocDesc", value)
      End Set
    End Property

    ''' <summary>
    ''' CheckAmt and DiscAmt are Doubles, converted with CDbl on read.
    ''' </summary>
    <DataBinding(PropertyIndex:=6)> Public Property CheckAmt() As Double
      Get
        Return CDbl(GetPropertyValue("CheckAmt"))
      End Get
      Set(ByVal value As Double)
        SetPropertyValue("CheckAmt", value)
      End Set
    End Property

    ''' <summary>
    ''' CheckNbr is 10 wide, the same as the batch and reference-number fields.
    ''' </summary>
    <DataBinding(PropertyIndex:=7, StringSize:=10)> Public Property CheckNbr() As String
      Get
        Return CStr(GetPropertyValue("CheckNbr"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("CheckNbr", value)
      End Set
    End Property

    ''' <summary>
    ''' This Integer date-time field is keyed "Crtd_DateTime", not the header's "CRTD_DateTime".
    ''' </summary>
    <DataBinding(PropertyIndex:=8)> Public Property Crtd_DateTime() As Integer
      Get
        Return CInt(GetPropertyValue("Crtd_DateTime"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("Crtd_DateTime", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=9, StringSize:=8)> Public Property Crtd_Prog() As String
      Get
        Return CStr(GetPropertyValue("Crtd_Prog"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("Crtd_Prog", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=10, StringSize:=10)> Public Property Crtd_User() As String
      Get
        Return CStr(GetPropertyValue("Crtd_User"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("Crtd_User", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=11)> Public Property DiscAmt() As Double
      Get
        Return CDbl(GetPropertyValue("DiscAmt"))
      End Get
      Set(ByVal value As Double)
        SetPropertyValue("DiscAmt", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=12)> Public Property LUpd_DateTime() As Integer
      Get
        Return CInt(GetPropertyValue("LUpd_DateTime"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("LUpd_DateTime", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=13, StringSize:=8)> Public Property LUpd_Prog() As String
      Get
        Return CStr(GetPropertyValue("LUpd_Prog"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("LUpd_Prog", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=14, StringSize:=10)> Public Property LUpd_User() As String
      Get
        Return CStr(GetPropertyValue("LUpd_User"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("LUpd_User", value)
      End Set
    End Property

    ''' <summary>
    ''' NABatNbr has the same name and width (10) as the header field, so one value can fill both.
    ''' </summary>
    <DataBinding(PropertyIndex:=15, StringSize:=10)> Public Property NABatNbr() As String
      Get
        Return CStr(GetPropertyValue("NABatNbr"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("NABatNbr", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=16, StringSize:=15)> Public Property NACustID() As String
      Get
        Return CStr(GetPropertyValue("NACustID"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("NACustID", value)
      End Set
    End Property

    ''' <summary>
    ''' NADocDate is an Integer, like XNAHeader.DocDate.
    ''' </summary>
    <DataBinding(PropertyIndex:=17)> Public Property NADocDate() As Integer
      Get
        Return CInt(GetPropertyValue("NADocDate"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("NADocDate", value)
      End Set
    End Property

    ''' <summary>
    ''' Status is a single character, the same width as XNAHeader.Status.
    ''' </summary>
    <DataBinding(PropertyIndex:=18, StringSize:=1)> Public Property Status() As String
      Get
        Return CStr(GetPropertyValue("Status"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("Status", value)
      End Set
    End Property

    ''' <summary>
    ''' User1 is an Integer here but a 30-wide String in XNAHeader.
    ''' </summary>
    <DataBinding(PropertyIndex:=19)> Public Property User1() As Integer
      Get
        Return CInt(GetPropertyValue("User1"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("User1", value)
      End Set
    End Property

    ''' <summary>
    ''' User2 is 22 wide here, against 30 in XNAHeader.
    ''' </summary>
    <DataBinding(PropertyIndex:=20, StringSize:=22)> Public Property User2() As String
      Get
        Return CStr(GetPropertyValue("User2"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("User2", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=21)> Public Property User3() As Integer
      Get
        Return CInt(GetPropertyValue("User3"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("User3", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=22, StringSize:=30)> Public Property User4() As String
      Get
        Return CStr(GetPropertyValue("User4"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("User4", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=23, StringSize:=30)> Public Property User5() As String
      Get
        Return CStr(GetPropertyValue("User5"))
      End Get
      Set(ByVal value As String)
        SetPropertyValue("User5", value)
      End Set
    End Property

    ''' <summary>
    ''' User6 is a Short here but an Integer in XNAHeader, so CShort can overflow where the header's
    ''' CInt would not.
    ''' </summary>
    <DataBinding(PropertyIndex:=24)> Public Property User6() As Short
      Get
        Return CShort(GetPropertyValue("User6"))
      End Get
      Set(ByVal value As Short)
        SetPropertyValue("User6", value)
      End Set
    End Property

    ''' <summary>
    ''' User7 is an Integer here but a Double in XNAHeader.
    ''' </summary>
    <DataBinding(PropertyIndex:=25)> Public Property User7() As Integer
      Get
        Return CInt(GetPropertyValue("User7"))
      End Get
      Set(ByVal value As Integer)
        SetPropertyValue("User7", value)
      End Set
    End Property

    <DataBinding(PropertyIndex:=26)> Public Property User8() As Double
      Get
        Return CDbl(GetPropertyValue("User8"))
      End Get
      Set(ByVal value As Double)
        SetPropertyValue("User8", value)
      End Set
    End Property

    ''' <summary>
    ''' User9 is the last property, index 27; this class has no User10, which is why User1 is
    ''' followed directly by User2.
    ''' </summary>
    <DataBinding(PropertyIndex:=27)> Public Property User9() As Double
      Get
        Return CDbl(GetPropertyValue("User9"))
      End Get
      Set(ByVal value As Double)
        SetPropertyValue("User9", value)
      End Set
    End Property
  End Class
End Module

Option Explicit On

Imports System
Imports Solomon.Kernel

Module ModuleXNACustSDH
    ''' <summary>
    ''' Shared module-level instances of XNACustS, created on first use of the module, that any
    ''' referring code reads and writes in place.
    ''' </summary>
    Public bXNACustS As New XNACustS
    Public nXNACustS As New XNACustS

    ''' <summary>
    ''' Twenty-four bound fields, indexes 0 to 23; this type has no Short flag fields such as
    ''' CashReceipts or Status, so the audit fields start at index 0 and SecondaryCustId follows
    ''' PrimaryCustId.
    ''' </summary>
    Public Class XNACustS
        Inherits SolomonDataObject
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The creation and update groups have the same types and widths as in XNACustP (Integer,
        ''' 8-character and 10-character strings), but sit at 0 to 2 and 3 to 5.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> _
        Public Property CRTD_DateTime() As Integer
            Get
                Return CInt(GetPropertyValue("CRTD_DateTime"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("CRTD_DateTime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=8)> _
        Public Property CRTD_Prog() As String
            Get
                Return CStr(GetPropertyValue("CRTD_Prog"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CRTD_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2, StringSize:=10)> _
        Public Property CRTD_User() As String
            Get
                Return CStr(GetPropertyValue("CRTD_User"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CRTD_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' LUPD_DateTime is read with CInt, so the stored value must fit in 32 bits just as
        ''' CRTD_DateTime does.
        ''' </summary>
        <DataBinding(PropertyIndex:=3)> _
        Public Property LUPD_DateTime() As Integer
            Get
                Return CInt(GetPropertyValue("LUPD_DateTime"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("LUPD_DateTime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=4, StringSize:=8)> _
        Public Property LUPD_Prog() As String
            Get
                Return CStr(GetPropertyValue("LUPD_Prog"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUPD_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=5, StringSize:=10)> _
        Public Property LUPD_User() As String
            Get
                Return CStr(GetPropertyValue("LUPD_User"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUPD_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' NoteId is at index 6 here but at index 10 in XNACustP, so code that works by index
        ''' cannot treat the two types alike.
        ''' </summary>
        <DataBinding(PropertyIndex:=6)> _
        Public Property NoteId() As Integer
            Get
                Return CInt(GetPropertyValue("NoteId"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("NoteId", Value)
            End Set
        End Property

        ''' <summary>
        ''' PrimaryCustId and SecondaryCustId both have width 15, so an id that fits one fits the
        ''' other.
        ''' </summary>
        <DataBinding(PropertyIndex:=7, StringSize:=15)> _
        Public Property PrimaryCustId() As String
            Get
                Return CStr(GetPropertyValue("PrimaryCustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("PrimaryCustId", Value)
            End Set
        End Property

        ''' <summary>
        ''' SecondaryCustId is the only field in this type with no counterpart in XNACustP.
        ''' </summary>
        <DataBinding(PropertyIndex:=8, StringSize:=15)> _
        Public Property SecondaryCustId() As String
            Get
                Return CStr(GetPropertyValue("SecondaryCustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("SecondaryCustId", Value)
            End Set
        End Property

        ''' <summary>
        ''' The GARROBEX group keeps XNACustP's types and widths but moves down three indexes, to 9
        ''' through 13.
        ''' </summary>
        <DataBinding(PropertyIndex:=9, StringSize:=30)> _
        Public Property GARROBEX1() As String
            Get
                Return CStr(GetPropertyValue("GARROBEX1"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("GARROBEX1", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=10, StringSize:=30)> _
        Public Property GARROBEX2() As String
            Get
                Return CStr(GetPropertyValue("GARROBEX2"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("GARROBEX2", Value)
            End Set
        End Property

        ''' <summary>
        ''' GARROBEX3 is Double and is read with CDbl, which widens any numeric value stored for it.
        ''' </summary>
        <DataBinding(PropertyIndex:=11)> _
        Public Property GARROBEX3() As Double
            Get
                Return CDbl(GetPropertyValue("GARROBEX3"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("GARROBEX3", Value)
            End Set
        End Property

        ''' <summary>
        ''' GARROBEX4 is Short, so a stored value outside -32768 to 32767 fails CShort on read.
        ''' </summary>
        <DataBinding(PropertyIndex:=12)> _
        Public Property GARROBEX4() As Short
            Get
                Return CShort(GetPropertyValue("GARROBEX4"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("GARROBEX4", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=13)> _
        Public Property GARROBEX5() As Integer
            Get
                Return CInt(GetPropertyValue("GARROBEX5"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("GARROBEX5", Value)
            End Set
        End Property

        ''' <summary>
        ''' User1 to User10 occupy indexes 14 to 23 here instead of 19 to 28, with the same string
        ''' widths of 30 and the same numeric types.
        ''' </summary>
        <DataBinding(PropertyIndex:=14, StringSize:=30)> _
        Public Property User1() As String
            Get
                Return CStr(GetPropertyValue("User1"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User1", Value)
            End Set
        End Property

        ''' <summary>
        ''' User10 falls between User1 and User2, as in XNACustP, because the fields follow string
        ''' order.
        ''' </summary>
        <DataBinding(PropertyIndex:=15)> _
        Public Property User10() As Short
            Get
                Return CShort(GetPropertyValue("User10"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("User10", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=16, StringSize:=30)> _
        Public Property User2() As String
            Get
                Return CStr(GetPropertyValue("User2"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User2", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=17, StringSize:=30)> _
        Public Property User3() As String
            Get
                Return CStr(GetPropertyValue("User3"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User3", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=18, StringSize:=30)> _
        Public Property User4() As String
            Get
                Return CStr(GetPropertyValue("User4"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User4", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=19)> _
        Public Property User5() As Integer
            Get
                Return CInt(GetPropertyValue("User5"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("User5", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=20)> _
        Public Property User6() As Integer
            Get
                Return CInt(GetPropertyValue("User6"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("User6", Value)
            End Set
        End Property

        ''' <summary>
        ''' User7 and User8 are Doubles; User9 and User10 are Shorts and carry the Short range limit
        ''' on read.
        ''' </summary>
        <DataBinding(PropertyIndex:=21)> _
        Public Property User7() As Double
            Get
                Return CDbl(GetPropertyValue("User7"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User7", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=22)> _
        Public Property User8() As Double
            Get
                Return CDbl(GetPropertyValue("User8"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User8", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=23)> _
        Public Property User9() As Short
            Get
                Return CShort(GetPropertyValue("User9"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("User9", Value)
            End Set
        End Property

    End Class

End Module

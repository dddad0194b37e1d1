' Defines a data-record class whose thirty-four properties each read and write a named value kept
' by the SolomonDataObject base, and exposes two module-level instances of it. Every getter
' fetches by a key string equal to its property name and converts the result to the declared type
' with CStr, CInt, CDbl or CShort. Every setter passes the value to SetPropertyValue under the
' same key. A DataBinding attribute on each property gives its position and, for text fields, its
' declared size. The position indices run without gaps from 0 to 33.
Option Strict Off
Imports Solomon.Kernel
Module ModuleXNADetailDH

    ''' <summary>
    ''' Module members are visible to all code in the project, so this instance is shared by every
    ''' caller that uses it rather than being created per use.
    ''' </summary>
    Public bXNADetail As New XNADetail
    ''' <summary>
    ''' A second, independent instance of the same class. Each instance is its own New object, so a
    ''' value set on one doesn't appear on the other.
    ''' </summary>
    Public nXNADetail As New XNADetail

    ''' <summary>
    ''' The class keeps no fields of its own; all values sit in the base class under string keys.
    ''' The key in each Get and its matching Set must stay identical, or a setter would store a
    ''' value under one name while the getter reads another.
    ''' </summary>
    Public Class XNADetail
        Inherits SolomonDataObject

        ''' <summary>
        ''' PropertyIndex values follow the text order of the property names, case aside. For
        ''' example, CpnyId comes before CRTD_DateTime, and CuryID comes before CustId. Because the
        ''' indices have no gaps, inserting a field at its sorted position means renumbering every
        ''' field after it.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=10)> _
        Public Property ARRefNbr() As String
            Get
                Return CStr(GetPropertyValue("ARRefNbr"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("ARRefNbr", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=10)> _
        Public Property CpnyId() As String
            Get
                Return CStr(GetPropertyValue("CpnyId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CpnyId", Value)
            End Set
        End Property

        ''' <summary>
        ''' Every String property declares a StringSize, and no Integer, Double or Short property
        ''' does. Timestamp-named fields such as this one are therefore typed Integer and carry no
        ''' size.
        ''' </summary>
        <DataBinding(PropertyIndex:=2)> _
        Public Property CRTD_DateTime() As Integer
            Get
                Return CInt(GetPropertyValue("CRTD_DateTime"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("CRTD_DateTime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=3, StringSize:=8)> _
        Public Property CRTD_Prog() As String
            Get
                Return CStr(GetPropertyValue("CRTD_Prog"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CRTD_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=4, StringSize:=10)> _
        Public Property CRTD_User() As String
            Get
                Return CStr(GetPropertyValue("CRTD_User"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CRTD_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' With Option Strict Off, CDbl converts the stored value at run time. A stored value that
        ''' can't be converted raises InvalidCastException when the property is read, not when the
        ''' code is compiled.
        ''' </summary>
        <DataBinding(PropertyIndex:=5)> _
        Public Property CuryApplAmt() As Double
            Get
                Return CDbl(GetPropertyValue("CuryApplAmt"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("CuryApplAmt", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=6, StringSize:=4)> _
        Public Property CuryID() As String
            Get
                Return CStr(GetPropertyValue("CuryID"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CuryID", Value)
            End Set
        End Property

        ''' <summary>
        ''' Declared sizes differ from field to field: 15 here, 10 for ARRefNbr and RefNbr, and 2
        ''' for DocType. A value copied from a wider field into a narrower one can exceed the
        ''' narrower declared size.
        ''' </summary>
        <DataBinding(PropertyIndex:=7, StringSize:=15)> _
        Public Property CustId() As String
            Get
                Return CStr(GetPropertyValue("CustId"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CustId", Value)
            End Set
        End Property

        ''' <summary>
        ''' DocDate is held as an Integer, like CRTD_DateTime and LUPD_DateTime, so any date
        ''' formatting or arithmetic is left to the code that reads it.
        ''' </summary>
        <DataBinding(PropertyIndex:=8)> _
        Public Property DocDate() As Integer
            Get
                Return CInt(GetPropertyValue("DocDate"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("DocDate", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=9, StringSize:=2)> _
        Public Property DocType() As String
            Get
                Return CStr(GetPropertyValue("DocType"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("DocType", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=10)> _
        Public Property LUPD_DateTime() As Integer
            Get
                Return CInt(GetPropertyValue("LUPD_DateTime"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("LUPD_DateTime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=11, StringSize:=8)> _
        Public Property LUPD_Prog() As String
            Get
                Return CStr(GetPropertyValue("LUPD_Prog"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUPD_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=12, StringSize:=10)> _
        Public Property LUPD_User() As String
            Get
                Return CStr(GetPropertyValue("LUPD_User"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUPD_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' NABatNbr follows the same pattern as the other 10-character text fields: its key string,
        ''' its type and its declared size must all stay in step.
        ''' </summary>
        <DataBinding(PropertyIndex:=13, StringSize:=10)> _
        Public Property NABatNbr() As String
            Get
                Return CStr(GetPropertyValue("NABatNbr"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("NABatNbr", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=14)> _
        Public Property NoteId() As Integer
            Get
                Return CInt(GetPropertyValue("NoteId"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("NoteId", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=15)> _
        Public Property OrigDocAmt() As Double
            Get
                Return CDbl(GetPropertyValue("OrigDocAmt"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("OrigDocAmt", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=16, StringSize:=10)> _
        Public Property RefNbr() As String
            Get
                Return CStr(GetPropertyValue("RefNbr"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("RefNbr", Value)
            End Set
        End Property

        ''' <summary>
        ''' Rlsed, SSYH4, User9 and User10 are typed Short. CShort raises OverflowException when the
        ''' stored number lies outside -32768 to 32767.
        ''' </summary>
        <DataBinding(PropertyIndex:=17)> _
        Public Property Rlsed() As Short
            Get
                Return CShort(GetPropertyValue("Rlsed"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("Rlsed", Value)
            End Set
        End Property

        ''' <summary>
        ''' SSYH1 to SSYH5 use three types between them: two 30-character strings, then a Double, a
        ''' Short and an Integer. Code that loops over them can't treat them alike.
        ''' </summary>
        <DataBinding(PropertyIndex:=18, StringSize:=30)> _
        Public Property SSYH1() As String
            Get
                Return CStr(GetPropertyValue("SSYH1"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("SSYH1", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=19, StringSize:=30)> _
        Public Property SSYH2() As String
            Get
                Return CStr(GetPropertyValue("SSYH2"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("SSYH2", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=20)> _
        Public Property SSYH3() As Double
            Get
                Return CDbl(GetPropertyValue("SSYH3"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("SSYH3", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=21)> _
        Public Property SSYH4() As Short
            Get
                Return CShort(GetPropertyValue("SSYH4"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("SSYH4", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=22)> _
        Public Property SSYH5() As Integer
            Get
                Return CInt(GetPropertyValue("SSYH5"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("SSYH5", Value)
            End Set
        End Property

        ''' <summary>
        ''' At one character, Status is the narrowest declared text field in the class.
        ''' </summary>
        <DataBinding(PropertyIndex:=23, StringSize:=1)> _
        Public Property Status() As String
            Get
                Return CStr(GetPropertyValue("Status"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("Status", Value)
            End Set
        End Property

        ''' <summary>
        ''' User1 to User4 are 30-character strings, matching SSYH1 and SSYH2, the widest text
        ''' fields here.
        ''' </summary>
        <DataBinding(PropertyIndex:=24, StringSize:=30)> _
        Public Property User1() As String
            Get
                Return CStr(GetPropertyValue("User1"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User1", Value)
            End Set
        End Property

        ''' <summary>
        ''' User10 sits at index 25, between User1 at 24 and User2 at 26. The ordering compares
        ''' text, so "User10" sorts before "User2"; it is not numeric order.
        ''' </summary>
        <DataBinding(PropertyIndex:=25)> _
        Public Property User10() As Short
            Get
                Return CShort(GetPropertyValue("User10"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("User10", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=26, StringSize:=30)> _
        Public Property User2() As String
            Get
                Return CStr(GetPropertyValue("User2"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User2", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=27, StringSize:=30)> _
        Public Property User3() As String
            Get
                Return CStr(GetPropertyValue("User3"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User3", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=28, StringSize:=30)> _
        Public Property User4() As String
            Get
                Return CStr(GetPropertyValue("User4"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User4", Value)
            End Set
        End Property

        ''' <summary>
        ''' Each getter's conversion function matches its property's type. Changing a field's type
        ''' means changing the property type, the Set parameter and the Get conversion together.
        ''' </summary>
        <DataBinding(PropertyIndex:=29)> _
        Public Property User5() As Integer
            Get
                Return CInt(GetPropertyValue("User5"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("User5", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=30)> _
        Public Property User6() As Integer
            Get
                Return CInt(GetPropertyValue("User6"))
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("User6", Value)
            End Set
        End Property

        ''' <summary>
        ''' User7 and User8 are the two Double user fields; like CuryApplAmt and OrigDocAmt, they
        ''' are read through CDbl.
        ''' </summary>
        <DataBinding(PropertyIndex:=31)> _
        Public Property User7() As Double
            Get
                Return CDbl(GetPropertyValue("User7"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User7", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=32)> _
        Public Property User8() As Double
            Get
                Return CDbl(GetPropertyValue("User8"))
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User8", Value)
            End Set
        End Property

        ''' <summary>
        ''' User9 is the last property, at index 33, so the class has 34 bound properties in all. A
        ''' field appended after it in sorted order would take index 34.
        ''' </summary>
        <DataBinding(PropertyIndex:=33)> _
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

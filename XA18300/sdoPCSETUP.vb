' Describes one setup record as a typed data object. Each property reads and writes a named slot
' held by the SolomonDataObject base through GetPropertyValue and SetPropertyValue. The
' DataBinding attribute on each property gives its position and, for strings, its width. The
' module also holds two shared instances, bPCSetup and nPCSetup, which any code in the project can
' reach. Because they are module fields, each is created once and reused, so a value written by
' one caller stays visible to every other caller until it is overwritten. The properties
' themselves do no checking on what they store.
Imports Solomon.Kernel

Module sdoPCSETUP
    ''' <summary>
    ''' Created when the module is first used and shared by the whole program. It and nPCSetup are
    ''' separate objects, so a change to one is not seen in the other.
    ''' </summary>
    Public bPCSetup As New PCSetup
    Public nPCSetup As New PCSetup
    ''' <summary>
    ''' The getter and setter of each property meet only through the key string they pass. If one of
    ''' them used a different spelling, it would read or write a different slot than its partner.
    ''' </summary>
    Public Class PCSetup
        Inherits SolomonDataObject
        ''' <summary>
        ''' Takes no arguments and adds no setup of its own, so any starting state comes from the
        ''' base class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Indexes in this class run from 0 to 30 without gaps and in name order. That is why
        ''' S4Future10 to S4Future14 sit at 13 to 17, ahead of S4Future2 at 18. A new property needs
        ''' an index of its own.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> _
        Public Property Crtd_DateTime() As Integer
            Get
                ' If the stored value is Nothing, CType yields 0 for this Integer. A stored value
                ' that cannot convert to Integer raises an InvalidCastException here, on read,
                ' rather than when it was written.
                Return CType(GetPropertyValue("Crtd_DateTime"), Integer)
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("Crtd_DateTime", Value)
            End Set
        End Property

        ''' <summary>
        ''' StringSize gives the declared width of the text field, 8 characters here. The setter
        ''' itself neither trims Value nor checks its length.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=8)> _
        Public Property Crtd_Prog() As String
            Get
                ' A Nothing stored value comes back as Nothing, not as an empty string, so callers
                ' comparing text should allow for both.
                Return CType(GetPropertyValue("Crtd_Prog"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("Crtd_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2, StringSize:=10)> _
        Public Property Crtd_User() As String
            Get
                Return CType(GetPropertyValue("Crtd_User"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("Crtd_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' CurrPerNbr and PerNbr at index 11 share the same width of 6, so a value copied from one
        ''' to the other keeps the same declared size.
        ''' </summary>
        <DataBinding(PropertyIndex:=3, StringSize:=6)> _
        Public Property CurrPerNbr() As String
            Get
                Return CType(GetPropertyValue("CurrPerNbr"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("CurrPerNbr", Value)
            End Set
        End Property

        ''' <summary>
        ''' Short limits this to -32768 through 32767. With Option Strict off, assigning a larger
        ''' Integer overflows at the implicit conversion, before SetPropertyValue is reached.
        ''' </summary>
        <DataBinding(PropertyIndex:=4)> _
        Public Property Init() As Short
            Get
                Return CType(GetPropertyValue("Init"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("Init", Value)
            End Set
        End Property

        ''' <summary>
        ''' Has the same Integer type as Crtd_DateTime at index 0, so the two read back as plain
        ''' numbers of the same range.
        ''' </summary>
        <DataBinding(PropertyIndex:=5)> _
        Public Property LUpd_DateTime() As Integer
            Get
                Return CType(GetPropertyValue("LUpd_DateTime"), Integer)
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("LUpd_DateTime", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=6, StringSize:=8)> _
        Public Property LUpd_Prog() As String
            Get
                Return CType(GetPropertyValue("LUpd_Prog"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUpd_Prog", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=7, StringSize:=10)> _
        Public Property LUpd_User() As String
            Get
                Return CType(GetPropertyValue("LUpd_User"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("LUpd_User", Value)
            End Set
        End Property

        ''' <summary>
        ''' Like every value-typed property here, NoteId reads back as 0 when nothing has been
        ''' stored.
        ''' </summary>
        <DataBinding(PropertyIndex:=8)> _
        Public Property NoteId() As Integer
            Get
                Return CType(GetPropertyValue("NoteId"), Integer)
            End Get
            Set(ByVal Value As Integer)
                SetPropertyValue("NoteId", Value)
            End Set
        End Property

        ''' <summary>
        ''' StringSize 1 makes this a single-character field, as are PC_Install and S4Future3 to
        ''' S4Future6.
        ''' </summary>
        <DataBinding(PropertyIndex:=9, StringSize:=1)> _
        Public Property PCAE_Install() As String
            Get
                Return CType(GetPropertyValue("PCAE_Install"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("PCAE_Install", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=10, StringSize:=1)> _
        Public Property PC_Install() As String
            Get
                Return CType(GetPropertyValue("PC_Install"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("PC_Install", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=11, StringSize:=6)> _
        Public Property PerNbr() As String
            Get
                Return CType(GetPropertyValue("PerNbr"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("PerNbr", Value)
            End Set
        End Property

        ''' <summary>
        ''' The S4Future fields mix types: 1 and 2 are 10-character strings, 3 to 6 are single
        ''' characters, 7 to 12 are Short, and 13 and 14 are Double.
        ''' </summary>
        <DataBinding(PropertyIndex:=12, StringSize:=10)> _
        Public Property S4Future1() As String
            Get
                Return CType(GetPropertyValue("S4Future1"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future1", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=13)> _
        Public Property S4Future10() As Short
            Get
                Return CType(GetPropertyValue("S4Future10"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future10", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=14)> _
        Public Property S4Future11() As Short
            Get
                Return CType(GetPropertyValue("S4Future11"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future11", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=15)> _
        Public Property S4Future12() As Short
            Get
                Return CType(GetPropertyValue("S4Future12"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future12", Value)
            End Set
        End Property

        ''' <summary>
        ''' Double getters turn a Nothing value into 0.0, the same way the Integer and Short getters
        ''' give 0.
        ''' </summary>
        <DataBinding(PropertyIndex:=16)> _
        Public Property S4Future13() As Double
            Get
                Return CType(GetPropertyValue("S4Future13"), Double)
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("S4Future13", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=17)> _
        Public Property S4Future14() As Double
            Get
                Return CType(GetPropertyValue("S4Future14"), Double)
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("S4Future14", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=18, StringSize:=10)> _
        Public Property S4Future2() As String
            Get
                Return CType(GetPropertyValue("S4Future2"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future2", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=19, StringSize:=1)> _
        Public Property S4Future3() As String
            Get
                Return CType(GetPropertyValue("S4Future3"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future3", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=20, StringSize:=1)> _
        Public Property S4Future4() As String
            Get
                Return CType(GetPropertyValue("S4Future4"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future4", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=21, StringSize:=1)> _
        Public Property S4Future5() As String
            Get
                Return CType(GetPropertyValue("S4Future5"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future5", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=22, StringSize:=1)> _
        Public Property S4Future6() As String
            Get
                Return CType(GetPropertyValue("S4Future6"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("S4Future6", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=23)> _
        Public Property S4Future7() As Short
            Get
                Return CType(GetPropertyValue("S4Future7"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future7", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=24)> _
        Public Property S4Future8() As Short
            Get
                Return CType(GetPropertyValue("S4Future8"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future8", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=25)> _
        Public Property S4Future9() As Short
            Get
                Return CType(GetPropertyValue("S4Future9"), Short)
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("S4Future9", Value)
            End Set
        End Property

        ''' <summary>
        ''' At two characters, SetupId is the narrowest field in the class wider than one character.
        ''' </summary>
        <DataBinding(PropertyIndex:=26, StringSize:=2)> _
        Public Property SetupId() As String
            Get
                Return CType(GetPropertyValue("SetupId"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("SetupId", Value)
            End Set
        End Property

        ''' <summary>
        ''' User1 and User2 are the widest text fields here at 30 characters, while User3 and User4
        ''' that follow are Double.
        ''' </summary>
        <DataBinding(PropertyIndex:=27, StringSize:=30)> _
        Public Property User1() As String
            Get
                Return CType(GetPropertyValue("User1"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User1", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=28, StringSize:=30)> _
        Public Property User2() As String
            Get
                Return CType(GetPropertyValue("User2"), String)
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("User2", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=29)> _
        Public Property User3() As Double
            Get
                Return CType(GetPropertyValue("User3"), Double)
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User3", Value)
            End Set
        End Property

        ''' <summary>
        ''' User4 holds the last index, 30, so a property added after it would take 31 unless the
        ''' sequence is renumbered.
        ''' </summary>
        <DataBinding(PropertyIndex:=30)> _
        Public Property User4() As Double
            Get
                Return CType(GetPropertyValue("User4"), Double)
            End Get
            Set(ByVal Value As Double)
                SetPropertyValue("User4", Value)
            End Set
        End Property
    End Class
End Module

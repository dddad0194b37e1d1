' Defines a record type whose eighteen properties keep their values in the SolomonDataObject base
' class, and exposes two ready-made instances of it at module level. Each getter calls
' GetPropertyValue with the property's own name as a string literal and converts the result with
' CType. Each setter hands the value to SetPropertyValue under that same literal. The DataBinding
' attribute on every property gives a position index from 0 to 17 and, for strings, a width.
' Because the module is public, any code in the project can reach both instances without
' qualification, so they act as process-wide state.
Option Strict Off
Option Explicit On
Imports System
Imports Solomon.Kernel

''' <summary>
''' Module members are implicitly Shared, so each instance below exists once for the whole
''' application domain.
''' </summary>
Module ModuleXNASetupDH
	
    ''' <summary>
    ''' bXNASetup and nXNASetup are two distinct objects created by separate New calls, so a setter
    ''' called on one does not change the object held by the other.
    ''' </summary>
    Public bXNASetup As New XNASetup
    Public nXNASetup As New XNASetup
	
	''' <summary>
	''' Holds no fields of its own: every property reads and writes through the base class by name.
	''' </summary>
	Public Class XNASetup
		Inherits SolomonDataObject
		
#Region "Properties"
		
        ''' <summary>
        ''' Both accessors must use the same literal, and it should match the property name, because
        ''' the literal is the only thing tying a read to the earlier write.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=10)> _
        Public Property LastNABatNbr() As String
            Get
                Return CType(GetPropertyValue("LastNABatNbr"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LastNABatNbr", value)
            End Set
        End Property
		
        ''' <summary>
        ''' The StringSize here is 8, narrower than the 10 given to the batch number above.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=8)> _
        Public Property LastNARefNbr() As String
            Get
                Return CType(GetPropertyValue("LastNARefNbr"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("LastNARefNbr", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=2, StringSize:=30)> _
        Public Property SSYH1() As String
            Get
                Return CType(GetPropertyValue("SSYH1"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SSYH1", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=3, StringSize:=30)> _
        Public Property SSYH2() As String
            Get
                Return CType(GetPropertyValue("SSYH2"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SSYH2", value)
            End Set
        End Property
		
        ''' <summary>
        ''' Numeric properties carry no StringSize. If GetPropertyValue returns Nothing, CType
        ''' yields 0 here instead of failing.
        ''' </summary>
        <DataBinding(PropertyIndex:=4)> _
        Public Property SSYH3() As Double
            Get
                Return CType(GetPropertyValue("SSYH3"), Double)
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("SSYH3", value)
            End Set
        End Property
		
        ''' <summary>
        ''' CType to Short throws OverflowException when the stored value is outside -32768 to
        ''' 32767. For example, an Integer 40000 stored under this name would fail on read.
        ''' </summary>
        <DataBinding(PropertyIndex:=5)> _
        Public Property SSYH4() As Short
            Get
                Return CType(GetPropertyValue("SSYH4"), Short)
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("SSYH4", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=6)> _
        Public Property SSYH5() As Integer
            Get
                Return CType(GetPropertyValue("SSYH5"), Integer)
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("SSYH5", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=7, StringSize:=10)> _
        Public Property TransferId() As String
            Get
                Return CType(GetPropertyValue("TransferId"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("TransferId", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=8, StringSize:=30)> _
        Public Property User1() As String
            Get
                Return CType(GetPropertyValue("User1"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User1", value)
            End Set
        End Property
		
        ''' <summary>
        ''' Indices follow the alphabetical order of the names, not their numeric suffixes. That is
        ''' why User10 takes index 9, between User1 at 8 and User2 at 10.
        ''' </summary>
        <DataBinding(PropertyIndex:=9)> _
        Public Property User10() As Short
            Get
                Return CType(GetPropertyValue("User10"), Short)
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("User10", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=10, StringSize:=30)> _
        Public Property User2() As String
            Get
                Return CType(GetPropertyValue("User2"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User2", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=11, StringSize:=30)> _
        Public Property User3() As String
            Get
                Return CType(GetPropertyValue("User3"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User3", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=12, StringSize:=30)> _
        Public Property User4() As String
            Get
                Return CType(GetPropertyValue("User4"), String)
            End Get
            Set(ByVal value As String)
                SetPropertyValue("User4", value)
            End Set
        End Property
		
        ''' <summary>
        ''' Integer-typed like SSYH5, unlike User9 and User10, which are Short.
        ''' </summary>
        <DataBinding(PropertyIndex:=13)> _
        Public Property User5() As Integer
            Get
                Return CType(GetPropertyValue("User5"), Integer)
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("User5", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=14)> _
        Public Property User6() As Integer
            Get
                Return CType(GetPropertyValue("User6"), Integer)
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("User6", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=15)> _
        Public Property User7() As Double
            Get
                Return CType(GetPropertyValue("User7"), Double)
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("User7", value)
            End Set
        End Property
		
        <DataBinding(PropertyIndex:=16)> _
        Public Property User8() As Double
            Get
                Return CType(GetPropertyValue("User8"), Double)
            End Get
            Set(ByVal value As Double)
                SetPropertyValue("User8", value)
            End Set
        End Property
		
        ''' <summary>
        ''' The final index is 17, so the indices run 0 through 17 with no gaps across all eighteen
        ''' properties.
        ''' </summary>
        <DataBinding(PropertyIndex:=17)> _
        Public Property User9() As Short
            Get
                Return CType(GetPropertyValue("User9"), Short)
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("User9", value)
            End Set
        End Property
		
#End Region
		
		
	End Class
	
End Module

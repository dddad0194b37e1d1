Option Explicit On

Imports System
Imports Solomon.Kernel

Module MelneNiaTypes
    ''' <summary>
    ''' bXSSREG is the buffer that IsModuleRegistered fills through SqlFetch1 and that RegKeyValid
    ''' then reads REGKEY from, so the fetch has to run before the key comparison.
    ''' </summary>
    Public bXSSREG As New XSSREG
    Public nXSSREG As New XSSREG

    ''' <summary>
    ''' Three bound fields with PropertyIndex 0 to 2 in declaration order; each getter casts what
    ''' GetPropertyValue returns, so the key string passed in must match the property name exactly.
    ''' </summary>
    Public Class XSSREG
        Inherits SolomonDataObject
        Public Sub New()
        End Sub
        <DataBinding(PropertyIndex:=0, StringSize:=10)> _
        Public Property MODULE_Renamed() As String
            Get
                Return CStr(GetPropertyValue("MODULE_Renamed"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("MODULE_Renamed", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=50)> _
        Public Property REGKEY() As String
            Get
                Return CStr(GetPropertyValue("REGKEY"))
            End Get
            Set(ByVal Value As String)
                SetPropertyValue("REGKEY", Value)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2)> _
        Public Property USRCNT() As Short
            Get
                Return CShort(GetPropertyValue("USRCNT"))
            End Get
            Set(ByVal Value As Short)
                SetPropertyValue("USRCNT", Value)
            End Set
        End Property

    End Class

End Module

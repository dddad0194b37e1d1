' Declares a registration record type with typed properties over SolomonDataObject storage, plus
' two module-wide instances of it. Each property getter reads a value by name through
' GetPropertyValue and casts it to the declared type, and each setter writes through
' SetPropertyValue under the same name. The DataBinding attributes give every field a
' PropertyIndex from 0 to 31, in alphabetical order by property name, and each String field a
' StringSize. Option Strict Off lets the file rely on implicit conversions.
Option Strict Off

Imports System
Imports Solomon.Kernel
''' <summary>
''' Module members are shared program-wide, so any code in the project can reach both instances
''' without qualifying them by module name.
''' </summary>
Module RegistrationDH
    ''' <summary>
    ''' bRegistration and nRegistration are two separate objects created when the module is first
    ''' used, so a change made through one does not show up in the other.
    ''' </summary>
    Public bRegistration As New Registration
    Public nRegistration As New Registration
    ''' <summary>
    ''' Every property stores its value in the base class by name rather than in its own backing
    ''' field, so the attributes and name strings are all that tie a property to its data.
    ''' </summary>
    Public Class Registration
        Inherits SolomonDataObject
        ''' <summary>
        ''' The constructor adds nothing, so a new instance starts with whatever values
        ''' SolomonDataObject gives it.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' PropertyIndex runs 0 to 31 without gaps in alphabetical property order; adding a field
        ''' in the middle shifts every later index, so the attributes must be renumbered together.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=30)>  _
        Public Property AddressLine1() As String
            Get
                ' The name string is the storage key and must match the one in the setter;
                ' renaming the property without changing both literals breaks the pairing.
                Return CType(Me.GetPropertyValue("AddressLine1"),String)
            End Get
            Set
                ' The setter passes the value straight through with no trimming or length check,
                ' so keeping input within StringSize is left to callers or the base class.
                Me.SetPropertyValue("AddressLine1", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1, StringSize:=30)>  _
        Public Property AddressLine2() As String
            Get
                Return CType(Me.GetPropertyValue("AddressLine2"),String)
            End Get
            Set
                Me.SetPropertyValue("AddressLine2", value)
            End Set
        End Property
        ''' <summary>
        ''' AuthorizedUsers has no StringSize because it is numeric; only String fields carry a
        ''' size.
        ''' </summary>
        <DataBinding(PropertyIndex:=2)>  _
        Public Property AuthorizedUsers() As Short
            Get
                ' If the stored value is Nothing, CType to Short gives 0 rather than failing, so a
                ' missing value reads as zero users.
                Return CType(Me.GetPropertyValue("AuthorizedUsers"),Short)
            End Get
            Set
                Me.SetPropertyValue("AuthorizedUsers", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=3, StringSize:=30)>  _
        Public Property BusinessType() As String
            Get
                Return CType(Me.GetPropertyValue("BusinessType"),String)
            End Get
            Set
                Me.SetPropertyValue("BusinessType", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=4, StringSize:=30)>  _
        Public Property City() As String
            Get
                Return CType(Me.GetPropertyValue("City"),String)
            End Get
            Set
                Me.SetPropertyValue("City", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=5, StringSize:=30)>  _
        Public Property ConsultantCity() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantCity"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantCity", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=6, StringSize:=30)>  _
        Public Property ConsultantContact() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantContact"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantContact", value)
            End Set
        End Property
        ''' <summary>
        ''' ConsultantID is sized 10, the same as CustomerId and ResellerID, so IDs copied between
        ''' these fields fit without truncation.
        ''' </summary>
        <DataBinding(PropertyIndex:=7, StringSize:=10)>  _
        Public Property ConsultantID() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantID"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantID", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=8, StringSize:=30)>  _
        Public Property ConsultantName() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantName"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantName", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=9, StringSize:=30)>  _
        Public Property ConsultantPhone() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantPhone"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantPhone", value)
            End Set
        End Property
        ''' <summary>
        ''' ConsultantState, Country, ProductCode, ResellerState and State are the 3-character
        ''' fields; a longer value exceeds their declared size.
        ''' </summary>
        <DataBinding(PropertyIndex:=10, StringSize:=3)>  _
        Public Property ConsultantState() As String
            Get
                Return CType(Me.GetPropertyValue("ConsultantState"),String)
            End Get
            Set
                Me.SetPropertyValue("ConsultantState", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=11, StringSize:=30)>  _
        Public Property ContactName() As String
            Get
                Return CType(Me.GetPropertyValue("ContactName"),String)
            End Get
            Set
                Me.SetPropertyValue("ContactName", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=12, StringSize:=30)>  _
        Public Property ContactTitle() As String
            Get
                Return CType(Me.GetPropertyValue("ContactTitle"),String)
            End Get
            Set
                Me.SetPropertyValue("ContactTitle", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=13, StringSize:=3)>  _
        Public Property Country() As String
            Get
                Return CType(Me.GetPropertyValue("Country"),String)
            End Get
            Set
                Me.SetPropertyValue("Country", value)
            End Set
        End Property
        ''' <summary>
        ''' CustomerId uses a lowercase d, and the key string matches that spelling exactly; code
        ''' that builds the key from a name spelled CustomerID would not match this literal.
        ''' </summary>
        <DataBinding(PropertyIndex:=14, StringSize:=10)>  _
        Public Property CustomerId() As String
            Get
                Return CType(Me.GetPropertyValue("CustomerId"),String)
            End Get
            Set
                Me.SetPropertyValue("CustomerId", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=15, StringSize:=30)>  _
        Public Property CustomerName() As String
            Get
                Return CType(Me.GetPropertyValue("CustomerName"),String)
            End Get
            Set
                Me.SetPropertyValue("CustomerName", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=16, StringSize:=30)>  _
        Public Property Fax() As String
            Get
                Return CType(Me.GetPropertyValue("Fax"),String)
            End Get
            Set
                Me.SetPropertyValue("Fax", value)
            End Set
        End Property
        ''' <summary>
        ''' NumberEmployees is a Short, so it holds counts up to 32767; a larger number overflows
        ''' when converted to this type.
        ''' </summary>
        <DataBinding(PropertyIndex:=17)>  _
        Public Property NumberEmployees() As Short
            Get
                ' As with AuthorizedUsers, a stored Nothing becomes 0 after the cast.
                Return CType(Me.GetPropertyValue("NumberEmployees"),Short)
            End Get
            Set
                Me.SetPropertyValue("NumberEmployees", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=18, StringSize:=30)>  _
        Public Property ParentCompany() As String
            Get
                Return CType(Me.GetPropertyValue("ParentCompany"),String)
            End Get
            Set
                Me.SetPropertyValue("ParentCompany", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=19, StringSize:=30)>  _
        Public Property Phone() As String
            Get
                Return CType(Me.GetPropertyValue("Phone"),String)
            End Get
            Set
                Me.SetPropertyValue("Phone", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=20, StringSize:=3)>  _
        Public Property ProductCode() As String
            Get
                Return CType(Me.GetPropertyValue("ProductCode"),String)
            End Get
            Set
                Me.SetPropertyValue("ProductCode", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=21, StringSize:=30)>  _
        Public Property ResellerCity() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerCity"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerCity", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=22, StringSize:=30)>  _
        Public Property ResellerContactName() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerContactName"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerContactName", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=23, StringSize:=10)>  _
        Public Property ResellerID() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerID"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerID", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=24, StringSize:=30)>  _
        Public Property ResellerName() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerName"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerName", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=25, StringSize:=30)>  _
        Public Property ResellerPhone() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerPhone"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerPhone", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=26, StringSize:=3)>  _
        Public Property ResellerState() As String
            Get
                Return CType(Me.GetPropertyValue("ResellerState"),String)
            End Get
            Set
                Me.SetPropertyValue("ResellerState", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=27, StringSize:=3)>  _
        Public Property State() As String
            Get
                Return CType(Me.GetPropertyValue("State"),String)
            End Get
            Set
                Me.SetPropertyValue("State", value)
            End Set
        End Property
        ''' <summary>
        ''' UnlockKey is sized 254, one less than ZFuture, and is among the three widest fields
        ''' alongside UnlockVersion at 128.
        ''' </summary>
        <DataBinding(PropertyIndex:=28, StringSize:=254)>  _
        Public Property UnlockKey() As String
            Get
                Return CType(Me.GetPropertyValue("UnlockKey"),String)
            End Get
            Set
                Me.SetPropertyValue("UnlockKey", value)
            End Set
        End Property
        ''' <summary>
        ''' UnlockVersion is sized 128, far wider than the 30-character text fields, so its setter
        ''' accepts much longer strings than the rest of the record's fields.
        ''' </summary>
        <DataBinding(PropertyIndex:=29, StringSize:=128)>  _
        Public Property UnlockVersion() As String
            Get
                Return CType(Me.GetPropertyValue("UnlockVersion"),String)
            End Get
            Set
                Me.SetPropertyValue("UnlockVersion", value)
            End Set
        End Property
        ''' <summary>
        ''' ZFuture sorts before Zip because F comes before i when case is ignored, which is why it
        ''' takes index 30 and Zip takes 31.
        ''' </summary>
        <DataBinding(PropertyIndex:=30, StringSize:=255)>  _
        Public Property ZFuture() As String
            Get
                Return CType(Me.GetPropertyValue("ZFuture"),String)
            End Get
            Set
                Me.SetPropertyValue("ZFuture", value)
            End Set
        End Property
        ''' <summary>
        ''' Zip is the last field, at index 31, giving 32 bound properties in all.
        ''' </summary>
        <DataBinding(PropertyIndex:=31, StringSize:=10)>  _
        Public Property Zip() As String
            Get
                ' A stored Nothing comes back as Nothing from CType to String, not as an empty
                ' string, so callers comparing with "" should trim or test for Nothing first.
                Return CType(Me.GetPropertyValue("Zip"),String)
            End Get
            Set
                Me.SetPropertyValue("Zip", value)
            End Set
        End Property
    End Class
End Module

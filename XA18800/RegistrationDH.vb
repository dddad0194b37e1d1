Imports Solomon.Kernel

''' <summary>
''' Module members are shared by the whole program, so both instances below are created once and
''' every caller uses the same objects.
''' </summary>
Module RegistrationDH
    ''' <summary>
    ''' bRegistration and nRegistration are two distinct Registration objects made by separate New
    ''' calls. Both have the same 32-property layout, so code that fills one and then reads the
    ''' other is working with two separate records.
    ''' </summary>
    Public bRegistration As New Registration
    ''' <summary>
    ''' Neither field is ReadOnly, so any caller can assign a new Registration to it. Code that kept
    ''' a reference to the earlier object would then go on using an object the module no longer
    ''' points to.
    ''' </summary>
    Public nRegistration As New Registration

    ''' <summary>
    ''' Layout of the product registration record. Indices run from 0 to 31 in alphabetical order of
    ''' the property names. Each getter and setter passes the property name as a string, so the two
    ''' must be renamed together.
    ''' </summary>
    Public Class Registration
        Inherits Solomon.Kernel.SolomonDataObject
        
        ''' <summary>
        ''' Each address line holds up to 30 characters.
        ''' </summary>
        <DataBinding(propertyIndex:=0, StringSize:=30)> Public Property AddressLine1() As String
            Get
                ' The getter reads under the key "AddressLine1" and the setter writes under the
                ' same key, so a value set through this property comes back through it. Both
                ' strings must stay equal to each other and to the property name.
                Return GetPropertyValue("AddressLine1")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("AddressLine1", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=1, StringSize:=30)> Public Property AddressLine2() As String
            Get
                ' AddressLine2 follows AddressLine1 at index 1 with the same declared width of 30,
                ' so the two lines together allow 60 characters of street address.
                Return GetPropertyValue("AddressLine2")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("AddressLine2", value)
            End Set
        End Property
        
        ''' <summary>
        ''' A Short tops out at 32767, so AuthorizedUsers and NumberEmployees cannot hold larger
        ''' counts. Assigning a bigger Integer throws OverflowException.
        ''' </summary>
        <DataBinding(propertyIndex:=2)> Public Property AuthorizedUsers() As Short
            Get
                ' The getter is typed Short, so caller arithmetic on it stays in Short. For
                ' example, 32760 plus 10 computed on two Shorts overflows and throws, even though
                ' no single stored value was out of range.
                Return GetPropertyValue("AuthorizedUsers")
            End Get
            Set(ByVal value As Short)
                ' The setter has no range check of its own, so any Short is passed through to
                ' SetPropertyValue, including negative counts down to -32768.
                SetPropertyValue("AuthorizedUsers", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=3, StringSize:=30)> Public Property BusinessType() As String
            Get
                Return GetPropertyValue("BusinessType")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("BusinessType", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=4, StringSize:=30)> Public Property City() As String
            Get
                ' The customer's address is spread across AddressLine1 (0), AddressLine2 (1), City
                ' (4), State (27) and Zip (31), because the indices follow the alphabetical order
                ' of the names rather than the order the fields are read in.
                Return GetPropertyValue("City")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("City", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=5, StringSize:=30)> Public Property ConsultantCity() As String
            Get
                ' The consultant's city, contact, name, phone and state sit at indices 5, 6, 8, 9
                ' and 10, with ConsultantID at 7 between them, because "ConsultantI" sorts between
                ' "ConsultantC" and "ConsultantN".
                Return GetPropertyValue("ConsultantCity")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantCity", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=6, StringSize:=30)> Public Property ConsultantContact() As String
            Get
                Return GetPropertyValue("ConsultantContact")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantContact", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=7, StringSize:=10)> Public Property ConsultantID() As String
            Get
                ' ConsultantID, ResellerID and CustomerId are all declared 10 wide, but the key
                ' strings differ in case: "ID" in two of them and "Id" in CustomerId. Each key
                ' must match its own property's spelling exactly.
                Return GetPropertyValue("ConsultantID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantID", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=8, StringSize:=30)> Public Property ConsultantName() As String
            Get
                Return GetPropertyValue("ConsultantName")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantName", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=9, StringSize:=30)> Public Property ConsultantPhone() As String
            Get
                Return GetPropertyValue("ConsultantPhone")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantPhone", value)
            End Set
        End Property
        
        ''' <summary>
        ''' State and country codes are 3 wide in ConsultantState, Country, ResellerState and State.
        ''' </summary>
        <DataBinding(propertyIndex:=10, StringSize:=3)> Public Property ConsultantState() As String
            Get
                Return GetPropertyValue("ConsultantState")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ConsultantState", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=11, StringSize:=30)> Public Property ContactName() As String
            Get
                Return GetPropertyValue("ContactName")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ContactName", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=12, StringSize:=30)> Public Property ContactTitle() As String
            Get
                Return GetPropertyValue("ContactTitle")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ContactTitle", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=13, StringSize:=3)> Public Property Country() As String
            Get
                ' Country at index 13 comes after ContactTitle and before CustomerId, which keeps
                ' the alphabetical order, since "Cou" sorts before "Cus".
                Return GetPropertyValue("Country")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Country", value)
            End Set
        End Property
        
        ''' <summary>
        ''' CustomerId is 10 wide. That matches Header.CustId but not the 15-wide XNADetail.CustId.
        ''' </summary>
        <DataBinding(propertyIndex:=14, StringSize:=10)> Public Property CustomerId() As String
            Get
                Return GetPropertyValue("CustomerId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustomerId", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=15, StringSize:=30)> Public Property CustomerName() As String
            Get
                Return GetPropertyValue("CustomerName")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustomerName", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=16, StringSize:=30)> Public Property Fax() As String
            Get
                Return GetPropertyValue("Fax")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Fax", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=17)> Public Property NumberEmployees() As Short
            Get
                ' NumberEmployees and AuthorizedUsers are the only two Short properties, and
                ' neither attribute gives a StringSize; only the 30 string fields declare a width.
                Return GetPropertyValue("NumberEmployees")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("NumberEmployees", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=18, StringSize:=30)> Public Property ParentCompany() As String
            Get
                Return GetPropertyValue("ParentCompany")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ParentCompany", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=19, StringSize:=30)> Public Property Phone() As String
            Get
                Return GetPropertyValue("Phone")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Phone", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=20, StringSize:=3)> Public Property ProductCode() As String
            Get
                ' ProductCode is also declared 3 wide, the same as the state and country codes,
                ' though the comment above the state fields does not list it.
                Return GetPropertyValue("ProductCode")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ProductCode", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=21, StringSize:=30)> Public Property ResellerCity() As String
            Get
                ' The reseller fields (indices 21 to 26) mirror the consultant block: a city,
                ' contact name, 10-wide ID, name, phone and 3-wide state, with the same widths as
                ' the matching consultant fields.
                Return GetPropertyValue("ResellerCity")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerCity", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=22, StringSize:=30)> Public Property ResellerContactName() As String
            Get
                Return GetPropertyValue("ResellerContactName")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerContactName", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=23, StringSize:=10)> Public Property ResellerID() As String
            Get
                Return GetPropertyValue("ResellerID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerID", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=24, StringSize:=30)> Public Property ResellerName() As String
            Get
                Return GetPropertyValue("ResellerName")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerName", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=25, StringSize:=30)> Public Property ResellerPhone() As String
            Get
                Return GetPropertyValue("ResellerPhone")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerPhone", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=26, StringSize:=3)> Public Property ResellerState() As String
            Get
                Return GetPropertyValue("ResellerState")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ResellerState", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=27, StringSize:=3)> Public Property State() As String
            Get
                ' State at 27 follows ResellerState at 26 because R sorts before S. Its key string
                ' "State" is the only state key without a prefix, so it must not be confused with
                ' the consultant or reseller state keys.
                Return GetPropertyValue("State")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("State", value)
            End Set
        End Property
        
        ''' <summary>
        ''' UnlockKey (254), UnlockVersion (128) and ZFuture (255) are by far the widest fields in
        ''' this record.
        ''' </summary>
        <DataBinding(propertyIndex:=28, StringSize:=254)> Public Property UnlockKey() As String
            Get
                ' Index 28 starts the three wide fields. Get and set work here exactly as for the
                ' 30-wide fields; only the declared width in the attribute differs.
                Return GetPropertyValue("UnlockKey")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("UnlockKey", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=29, StringSize:=128)> Public Property UnlockVersion() As String
            Get
                ' UnlockVersion is typed String, not a number, so any version text up to the
                ' declared 128 characters is stored as given, and comparing two versions is a
                ' string comparison.
                Return GetPropertyValue("UnlockVersion")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("UnlockVersion", value)
            End Set
        End Property
        
        <DataBinding(propertyIndex:=30, StringSize:=255)> Public Property ZFuture() As String
            Get
                ' ZFuture at index 30 sorts ahead of Zip because "ZF" comes before "Zi" whether or
                ' not the comparison ignores case.
                Return GetPropertyValue("ZFuture")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ZFuture", value)
            End Set
        End Property
        
        ''' <summary>
        ''' A width of 10 fits a ZIP+4 code with its hyphen, such as 12345-6789.
        ''' </summary>
        <DataBinding(propertyIndex:=31, StringSize:=10)> Public Property Zip() As String
            Get
                ' Across the 30 string fields the declared widths add up to 1232 characters: 18
                ' fields of 30 (540), 4 of 10 (40), 5 of 3 (15), plus 254, 128 and 255 for the
                ' three wide fields (637).
                Return GetPropertyValue("Zip")
            End Get
            Set(ByVal value As String)
                ' Zip is the last property, at index 31, giving 32 properties in all: 30 strings
                ' and 2 Shorts. A field added later must take an index that keeps the alphabetical
                ' order stated above, which may mean renumbering the fields after it.
                SetPropertyValue("Zip", value)
            End Set
        End Property
    End Class
End Module

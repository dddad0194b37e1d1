' The host's setup and account records that the screen reads: only the fields it uses.
Module sdoHostRecords
    ''' <summary>
    ''' Module-level and shared by every caller in the project. Each variable holds its own
    ''' instance, and values stay until they are overwritten.
    ''' </summary>
    Public bARSetup As New ARSetup, nARSetup As New ARSetup
    ''' <summary>
    ''' One instance each of the other three records. Unlike ARSetup, no second buffer is declared
    ''' for them.
    ''' </summary>
    Public bCASetup As New CASetup, bCashAcct As New CashAcct, bAcctSub As New AcctSub

    ''' <summary>
    ''' Each property stores its value under a name string equal to the property name. Indices run
    ''' from 0 to 4 here, 0 for CASetup and 0 to 2 in CashAcct and AcctSub, with no gaps, so a new
    ''' field takes the next free index.
    ''' </summary>
    Public Class ARSetup
        Inherits SolomonDataObject
        ''' <summary>
        ''' AutoRef is the only numeric field in these records. It is a Short, so its range is
        ''' -32768 to 32767.
        ''' </summary>
        <DataBinding(PropertyIndex:=0)> Public Property AutoRef() As Short
            Get
                Return GetPropertyValue("AutoRef")
            End Get
            Set(ByVal value As Short)
                SetPropertyValue("AutoRef", value)
            End Set
        End Property
        ''' <summary>
        ''' Account fields are 10 wide and subaccount fields 24 wide in ARSetup, CashAcct and
        ''' AcctSub alike, so an account and subaccount pair copied between these records always
        ''' fits.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property ChkAcct() As String
            Get
                Return GetPropertyValue("ChkAcct")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ChkAcct", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2, StringSize:=24)> Public Property ChkSub() As String
            Get
                Return GetPropertyValue("ChkSub")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("ChkSub", value)
            End Set
        End Property
        ''' <summary>
        ''' CurrPerNbr is held as a 6-character string rather than a number.
        ''' </summary>
        <DataBinding(PropertyIndex:=3, StringSize:=6)> Public Property CurrPerNbr() As String
            Get
                Return GetPropertyValue("CurrPerNbr")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CurrPerNbr", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=4, StringSize:=1)> Public Property PASortDflt() As String
            Get
                Return GetPropertyValue("PASortDflt")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("PASortDflt", value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries only SetupId, at index 0 and 2 characters wide.
    ''' </summary>
    Public Class CASetup
        Inherits SolomonDataObject
        <DataBinding(PropertyIndex:=0, StringSize:=2)> Public Property SetupId() As String
            Get
                Return GetPropertyValue("SetupId")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SetupId", value)
            End Set
        End Property
    End Class

    Public Class CashAcct
        Inherits SolomonDataObject
        <DataBinding(PropertyIndex:=0, StringSize:=10)> Public Property BankAcct() As String
            Get
                Return GetPropertyValue("BankAcct")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("BankAcct", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=1, StringSize:=24)> Public Property BankSub() As String
            Get
                Return GetPropertyValue("BankSub")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("BankSub", value)
            End Set
        End Property
        ''' <summary>
        ''' CpnyID is 10 wide here and in AcctSub, the same as ARDoc.CpnyID, so a company ID read
        ''' from an AR document fits either record.
        ''' </summary>
        <DataBinding(PropertyIndex:=2, StringSize:=10)> Public Property CpnyID() As String
            Get
                Return GetPropertyValue("CpnyID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CpnyID", value)
            End Set
        End Property
    End Class

    Public Class AcctSub
        Inherits SolomonDataObject
        <DataBinding(PropertyIndex:=0, StringSize:=10)> Public Property Account() As String
            Get
                Return GetPropertyValue("Account")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Account", value)
            End Set
        End Property
        ''' <summary>
        ''' CpnyID sits at index 1, between Account and SubAccount. The indices must stay as given,
        ''' not be re-sorted by name or meaning.
        ''' </summary>
        <DataBinding(PropertyIndex:=1, StringSize:=10)> Public Property CpnyID() As String
            Get
                Return GetPropertyValue("CpnyID")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CpnyID", value)
            End Set
        End Property
        <DataBinding(PropertyIndex:=2, StringSize:=24)> Public Property SubAccount() As String
            Get
                Return GetPropertyValue("SubAccount")
            End Get
            Set(ByVal value As String)
                SetPropertyValue("SubAccount", value)
            End Set
        End Property
    End Class
End Module

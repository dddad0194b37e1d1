' Checks whether an add-on module is registered by comparing a key stored in the xssreg table with
' one computed from the Registration table, the module name and a line from a configuration file.
' It also supplies fixed module names and a notice for unregistered use. IsModuleRegistered
' fetches the xssreg row into the shared bXSSREG buffer; RegKeyValid then joins GetCust's result,
' the module name and GetSolVersion's line, passes them through encrypt and compares the result
' with bXSSREG.REGKEY. RegKeyValid therefore relies on IsModuleRegistered having filled bXSSREG
' first. XSSREG is the typed record for that table, using the same by-name property pattern.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Solomon.Kernel

Friend Class clsMelneNia
    ''' <summary>
    ''' Each of the three Get...Name functions returns a fixed string and touches no state.
    ''' </summary>
    Public Function GetNationalAcctName() As String
        Dim GetNA As String
        GetNA = "NATACCT"
        GetNationalAcctName = GetNA
    End Function
    Public Function GetAPInquiryName() As String
        Dim GetAPINq As String
        GetAPINq = "APINQ"
        GetAPInquiryName = GetAPINq
    End Function

    Public Function GetARPalName() As String
        Dim GetARPAl As String
        GetARPAl = "ARPAL"
        GetARPalName = GetARPAl
    End Function
    ''' <summary>
    ''' Any error raised here or in the procedures it calls jumps to Disp_err, which returns False
    ''' and shows the error text in a message box.
    ''' </summary>
    Public Function IsModuleRegistered(ByVal sModule As String) As Boolean
        On Error GoTo Disp_err
        Dim aCSR As Short
        Dim bRegCSR As Short
        Dim cSql As String
        Dim gstrCustomerID As String
        Dim gintAuthUsers As Short
        Dim gstrPlatform As String
        Dim bRegistered As Boolean = False
        Dim bHearTrial As Boolean

        'see if it is our demo company
        If (UCase(Trim(bpes.DBName)) = "SLDEMOAPP60" Or UCase(Trim(bpes.DBName)) = "DEMOSOLOMONAPP60") And UCase(Trim(bpes.CpnyID)) = "0060" Then
            bHearTrial = True
        Else
            bHearTrial = False
        End If

        SqlCursorEx(aCSR, 16655, "iMelneNiaCSR", "MELNENIA", "MELNENIA")
        SqlCursorEx(bRegCSR, -16369, "iRegCSR", "Registration", "Registration")
        'verify passwords
        cSql = "select * from xssreg where module = " & SParm(sModule)
        ' SqlFetch1 fills bXSSREG; the key is checked only on result 0, and 9 is treated as no
        ' row, as in GetCust.
        Select Case SqlFetch1(aCSR, cSql, bXSSREG)
            Case 0
                If RegKeyValid(sModule) = True Then bRegistered = True Else bRegistered = False
            Case 9
                bRegistered = False

        End Select
        If bRegistered = False Then
            If bHearTrial = True Then bRegistered = True
        End If
        ' Both cursors are freed before returning on the normal path.
        SqlFree(aCSR)
        SqlFree(bRegCSR)
        IsModuleRegistered = bRegistered
        Exit Function
Disp_err:
        IsModuleRegistered = False
        MsgBox(Err.Description, MsgBoxStyle.Information, "Registration Check")
    End Function

    ''' <summary>
    ''' Reads the Registration row and rebuilds the customer ID by walking its characters from last
    ''' to first, replacing each with the character at the same position in sCleartext as it holds
    ''' in sCipher. For a three-character ID, the output is built from characters 3, 2, 1. A
    ''' character absent from sCipher makes InStr return 0, and Mid with start 0 raises an error
    ''' that reaches IsModuleRegistered's handler. If the fetch returns 9, the ByRef outputs keep
    ''' their passed values.
    ''' </summary>
    Private Sub GetCust(ByRef strCustomerID As String, ByRef intAuthUsers As Short, ByRef strPlatform As String)
        Dim rcCursor As Short
        Dim sProd As String
        Dim sIndex As Integer
        Dim strChar As String
        Dim sCipher As String = "[\ObSaTWdXj3k|GD=F>HEJ@IBKL?-;A,/0C:]"
        Dim sCleartext As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim cSql As String
        Dim sCusID As String
        Dim iLen As Short

        SqlCursor(rcCursor, 16399)
        cSql = "Select * from Registration"
        serr1 = SqlFetch1(rcCursor, cSql, bRegistration)
        If serr1 <> 9 Then
            sCusID = Trim(bRegistration.CustomerId)
            strCustomerID = ""
            For iLen = Len(sCusID) To 1 Step -1
                strChar = Mid(sCusID, iLen, 1)
                sIndex = InStr(sCipher, strChar)
                strCustomerID = strCustomerID & Mid(sCleartext, sIndex, 1)
            Next
            strPlatform = bRegistration.ProductCode
            intAuthUsers = bRegistration.AuthorizedUsers
        End If
        SqlFree(rcCursor)
    End Sub

    ''' <summary>
    ''' Only shows an information box naming sModule; registration state is not changed.
    ''' </summary>
    Public Sub DisplayNagMsg(ByRef sModule As String)
        MsgBox("This unlicensed, demonstration version of " + sModule + " has not been registered. Functionality will be limited until it is registered." & vbCrLf & vbCrLf & "Please call Sample Business Systems LLC at 1 800 555 0100 for registration assistance. Thank You.", MsgBoxStyle.Information, "Trial Version")
    End Sub

    ''' <summary>
    ''' Emits the decimal character code of each character in order, using Asc on the first
    ''' character and then dropping it; codes above 99 keep only their last two digits, converted
    ''' back to a number, so 'A' adds "65", 'd' (100) adds "0" and 'e' (101) adds "1". Empty input
    ''' returns Nothing.
    ''' </summary>
    Private Function encrypt(ByVal str_Renamed As String) As String
        Dim str1 As String = Nothing
        Dim lenStr As Short
        Dim asc_Renamed As Short
        Dim newStr As String
        Dim iStrStart As Short
        iStrStart = 1
        For lenStr = iStrStart To Len(str_Renamed)
            asc_Renamed = Asc(str_Renamed)
            If asc_Renamed > 99 Then
                asc_Renamed = Microsoft.VisualBasic.Right(asc_Renamed, 2)
            End If

            str1 = str1 & asc_Renamed
            str_Renamed = Microsoft.VisualBasic.Right(str_Renamed, Len(str_Renamed) - 1)
        Next

        newStr = str1
        encrypt = newStr
    End Function

    ''' <summary>
    ''' Both sides are trimmed before comparing, so padding in the 50-character REGKEY field does
    ''' not affect the match.
    ''' </summary>
    Private Function RegKeyValid(ByVal sModule As String) As Boolean
        Dim intAuthUsers As Short
        Dim strPlatform As String = Nothing
        Dim sLine As String = Nothing
        Dim sTempKey As String = Nothing
        Dim sUniqueKey As String = Nothing
        Dim sSolVersion As String

        GetCust(sTempKey, intAuthUsers, strPlatform)
        sSolVersion = GetSolVersion()
        sUniqueKey = sTempKey & sModule & sSolVersion
        If Trim(encrypt(sUniqueKey)) = Trim(bXSSREG.REGKEY) Then
            RegKeyValid = True
        Else
            RegKeyValid = False
        End If
    End Function

    ''' <summary>
    ''' Returns the first line that falls between "40" and "65" as text, or the last line read if
    ''' none does. File number 1 is fixed, so it must not be open elsewhere when this runs.
    ''' </summary>
    Private Function GetSolVersion() As String
        Dim sLine As String = Nothing
        Dim sVersion As String = Nothing
        ' If the registry key is absent, OpenSubKey returns Nothing and the GetValue call raises
        ' an error that propagates to the caller.
        Dim sDirectory As String = Registry.LocalMachine.OpenSubKey("Software\Microsoft\DynamicsSL").GetValue("ParentDirectory")
        Dim iFn As Short

        If Microsoft.VisualBasic.Right(sDirectory, 1) <> "\" Then
            sDirectory = sDirectory & "\"
        End If
        FileOpen(1, sDirectory & "solinst.cfg", OpenMode.Input)
        Do Until EOF(1)
            sLine = LineInput(1)
            If sLine > "40" And sLine < "65" Then
                Exit Do
            End If
        Loop
        GetSolVersion = sLine
        FileClose(1)
    End Function
End Class

#Region "Typed DataSet Class MelneNiaTypes"

Module MelneNiaTypes

    ''' <summary>
    ''' The shared buffer that IsModuleRegistered fetches into and RegKeyValid reads REGKEY from.
    ''' </summary>
    Public bXSSREG As New XSSREG

    Public nXSSREG As New XSSREG

    #Region "XSSREG"
    Public Class XSSREG
        Inherits SolomonDataObject

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Both accessors use the name "MODULE_Renamed", so code that sets or reads this field by
        ''' name must use that exact string.
        ''' </summary>
        <DataBinding(PropertyIndex:=0, StringSize:=10)> _
        Public Property MODULE_Renamed() As String
            Get
                Dim _val As String = CType(GetPropertyValue("MODULE_Renamed"), String)
                Return _val
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("MODULE_Renamed", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=1, StringSize:=50)> _
        Public Property REGKEY() As String
            Get
                Dim _val As String = CType(GetPropertyValue("REGKEY"), String)
                Return _val
            End Get
            Set(ByVal Val As String)
                SetPropertyValue("REGKEY", Val)
            End Set
        End Property

        <DataBinding(PropertyIndex:=2)> _
        Public Property USRCNT() As Short
            Get
                Dim _val As Short = CType(GetPropertyValue("USRCNT"), Short)
                Return _val
            End Get
            Set(ByVal Val As Short)
                SetPropertyValue("USRCNT", Val)
            End Set
        End Property

    End Class
    #End Region

End Module

#End Region

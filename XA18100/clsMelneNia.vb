Option Explicit On
Imports Solomon.Kernel

Friend Class clsMelneNia

    ''' <summary>
    ''' Each of these three functions returns a fixed upper-case code and reads no state.
    ''' </summary>
    Function GetNationalAcctName() As String
        GetNationalAcctName = "NATACCT"
    End Function

    Function GetAPInquiryName() As String
        GetAPInquiryName = "APINQ"
    End Function

    Function GetARPalName() As String
        GetARPalName = "ARPAL"
    End Function


    ''' <summary>
    ''' The result is True when an XSSREG row exists for sModule and its REGKEY equals the value
    ''' RegKeyValid recomputes, or when the current company is the demo company; any runtime error,
    ''' including one raised inside RegKeyValid or GetSolVersion, goes to the handler, which shows
    ''' the error text and returns False.
    ''' </summary>
    Public Function IsModuleRegistered(ByVal sModule As String) As Boolean
        On Error GoTo Exception_Renamed
        Dim bDemoCompany As Boolean
        Dim isValid As Boolean = False
        ' The database name and company id are trimmed and upper-cased before comparison, so case
        ' and padding do not matter.
        If (UCase(Trim(bpes.DBName)) = "SLDEMOAPP60" Or UCase(Trim(bpes.DBName)) = "DEMOSOLOMONAPP60") And UCase(Trim(bpes.CpnyID)) = "0060" Then
            bDemoCompany = True
        Else
            bDemoCompany = False
        End If

        Dim MelneNiaCNM As Short, RegistrationCNM As Short
        SqlCursorEx(MelneNiaCNM, 16655, "iMelneNiaCSR", "MELNENIA", "MELNENIA")
        SqlCursorEx(RegistrationCNM, -16369, "iRegCSR", "Registration", "Registration")
        Dim sSelect As String = "select * from xssreg where module = " & SParm(sModule)
        ' A fetch result of 9 leaves isValid False; any other result goes on to RegKeyValid, which
        ' compares against the row this fetch left in bXSSREG.
        Select Case SqlFetch1(MelneNiaCNM, sSelect, bXSSREG)
            Case 9
                isValid = False
            Case Else
                If RegKeyValid(sModule) Then
                    isValid = True
                Else
                    isValid = False
                End If
        End Select

        ' The demo override applies only after the key check has failed, so in the demo company
        ' every module reports as registered.
        If isValid = False Then
            If bDemoCompany Then
                isValid = True
            End If
        End If

        SqlFree(MelneNiaCNM)
        SqlFree(RegistrationCNM)


        Return isValid
Exception_Renamed:
        IsModuleRegistered = False
        MsgBox(Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Registration Check")
    End Function

    ''' <summary>
    ''' Reads the first Registration row, walks its customer id from the last character to the
    ''' first, and swaps each character for the one at the same position in GoodChars that it holds
    ''' in BadChars, so the output is reversed as well as substituted.
    ''' </summary>
    Private Sub GetCust(ByRef strCustomerID As String, ByRef intAuthUsers As Short, ByRef strPlatform As String)
        Dim CustomerCNM As Short
        Dim RegistrationVC As String, RegistryID As String, BadChars As String, GoodChars As String
        Dim RegistryLen As Short, x As Short

        SqlCursor(CustomerCNM, 16399)
        BadChars = "[\ObSaTWdXj3k|GD=F>HEJ@IBKL?-;A,/0C:]"
        GoodChars = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        RegistrationVC = "Select * from Registration"
        serr1 = SqlFetch1(CustomerCNM, RegistrationVC, bRegistration)
        ' With a result of 9 the ByRef outputs keep what the caller passed; RegKeyValid passes
        ' Nothing, which concatenates as empty.
        If serr1 <> 9 Then
            RegistryID = Trim(bRegistration.CustomerId)
            strCustomerID = ""
            RegistryLen = Len(RegistryID)
            For x = RegistryLen To 1 Step -1
                Dim pChar As String
                pChar = Mid(RegistryID, x, 1)
                strCustomerID = strCustomerID & Mid(GoodChars, InStr(BadChars, pChar), 1)
            Next x
            strPlatform = bRegistration.ProductCode
            intAuthUsers = bRegistration.AuthorizedUsers
        End If

        SqlFree(CustomerCNM)

    End Sub


    Public Sub DisplayNagMsg(ByRef sModule As String)

        MsgBox("This unlicensed, demonstration version of " & sModule & " has not been registered. Functionality will be limited until it is registered." & vbCrLf & vbCrLf & "Please call Example Partners, Inc. at 1 800 555 0100 for registration assistance. Thank You." _
               , MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Trial Version")

    End Sub


    ''' <summary>
    ''' Takes the code of the first character on each pass, keeps only the last two digits above 99,
    ''' appends the decimal digits, then drops that character; for example "A1" gives 65 and 49, so
    ''' "6549", and "z" (122) gives "22".
    ''' </summary>
    Private Function encrypt(ByVal str_Renamed As String) As String
        encrypt = Nothing
        Dim i As Integer
        Dim asc1 As Short
        For i = 1 To Len(str_Renamed)
            asc1 = Asc(str_Renamed)
            If asc1 > 99 Then
                asc1 = Microsoft.VisualBasic.Right(CStr(asc1), 2)
            End If
            encrypt = encrypt & asc1
            str_Renamed = Microsoft.VisualBasic.Right(str_Renamed, Len(str_Renamed) - 1)
        Next i
    End Function


    Private Function RegKeyValid(ByVal sModule As String) As Boolean
        Dim nRetVal As Short
        Dim strCustomerID As String
        Dim strPlatform As String
        Dim strToCheck As String = Nothing
        Dim strEncrypted As String = Nothing

        strCustomerID = Nothing
        strPlatform = Nothing
        GetCust(strCustomerID, nRetVal, strPlatform)

        Dim sSolVer As String
        sSolVer = GetSolVersion()

        ' The key input is customer id, then module code, then version line, joined with no
        ' separator.
        strToCheck = strCustomerID & sModule & sSolVer

        strEncrypted = Trim(encrypt(strToCheck))


        If strEncrypted = Trim(bXSSREG.REGKEY) Then
            RegKeyValid = True
        Else
            RegKeyValid = False
        End If

    End Function

    ''' <summary>
    ''' Reads ParentDirectory from the platform's registry key, opens solinst.cfg there, and returns
    ''' the first line that falls between "40" and "65" in string comparison; a missing key makes
    ''' OpenSubKey return Nothing and the GetValue call raise an error.
    ''' </summary>
    Private Function GetSolVersion() As String

        Dim sLine As String = Nothing
        Dim sLastLine As String = Nothing
        Dim sParentDir As String = CStr(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\DynamicsSL").GetValue("ParentDirectory"))

        If Microsoft.VisualBasic.Right(sParentDir, 1) <> "\" Then
            sParentDir = sParentDir & "\"
        End If

        FileOpen(1, (sParentDir & "solinst.cfg"), OpenMode.Input)
        Do While Not EOF(1)
            sLine = LineInput(1)
            ' This is a string comparison, not a numeric one: "6.0" passes because '6' is above
            ' '4', and against "65" the '.' sorts below '5'.
            If sLine > "40" And sLine < "65" Then
                GoTo JumpOut
            Else
                Debug.Print(sLine)
            End If
        Loop

' If no line matched, sLine keeps the last line read, or Nothing when the file is empty.
JumpOut:
        GetSolVersion = sLine

        FileClose(1)

    End Function

End Class

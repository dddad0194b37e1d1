Imports Solomon.Kernel
Imports Interop.SAF
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Interop
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32
Partial Friend Class Form1

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()

		' m_IsInitializing is True only while InitializeComponent runs, so IsInitializing reports
		' True to any handler raised by the designer code during construction.
		m_IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		m_IsInitializing = False
	End Sub

	Protected m_IsInitializing As Boolean

	Protected ReadOnly Property IsInitializing() As Boolean
		Get
			Return m_IsInitializing
		End Get
	End Property

#Region "SOLOMON CODE"


    ''' <summary>
    ''' Opens a cursor on the Registration table, reads its one row and returns the decoded customer
    ''' ID, product code and authorized user count through the ByRef arguments. The cursor is freed
    ''' at Get_Out on both paths. When the fetch returns 9, nothing is decoded and all three outputs
    ''' keep the values the caller passed in.
    ''' </summary>
    Private Sub GetCust(ByRef strCustomerID As String, ByRef intAuthUsers As Short, ByRef strPlatform As String)

        Dim CSR_Registration As Short
        VBTools.SqlCursor(CSR_Registration, 16399)
        Dim rc As Short

        Dim i As Short
        Dim tchar As String
        Dim CustCode As String
        CustCode = "[\ObSaTWdXj3k|GD=F>HEJ@IBKL?-;A,/0C:]"
        Dim RealCust As String
        RealCust = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim SQLstring As String
        Dim strRegCust As String
        SQLstring = "Select * from Registration"
        rc = VBTools.SqlFetch1(CSR_Registration, SQLstring, RegistrationDH.bRegistration)
        VBTools.serr1 = rc
        If VBTools.serr1 = 9 Then GoTo Get_Out

        ' The stored ID is walked from its last character to its first. Each character's position
        ' in CustCode picks the character at that same position in RealCust, so the output is both
        ' reversed and remapped. A character missing from CustCode makes InStr return 0, and Mid
        ' with a start of 0 raises an error.
        strRegCust = Trim(RegistrationDH.bRegistration.CustomerId)
        strCustomerID = ""
        For i = Len(strRegCust) To 1 Step -1
            tchar = Mid(strRegCust, i, 1)
            strCustomerID = strCustomerID & Mid(RealCust, InStr(CustCode, tchar), 1)
        Next

        strPlatform = RegistrationDH.bRegistration.ProductCode
        intAuthUsers = RegistrationDH.bRegistration.AuthorizedUsers

Get_Out:
        VBTools.SqlFree(CSR_Registration)

    End Sub

    ''' <summary>
    ''' Finds the install directory in the DynamicsSL key under HKEY_LOCAL_MACHINE. It then returns
    ''' the first line of solinst.cfg that sorts, as text, between "40" and "62". For example,
    ''' "52.1" qualifies and "7.0" does not. If no line qualifies, the last line read is returned,
    ''' and an empty file gives "".
    ''' </summary>
    Private Function GetSolVersion() As String
        Dim strSolDir As String
        Dim iLine As String = ""
        Dim strSolVersion As String

        strSolDir = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\DynamicsSL").GetValue("ParentDirectory")
        ' The trailing backslash lets the file name be appended directly.
        If Microsoft.VisualBasic.Right(strSolDir, 1) <> "\" Then strSolDir = strSolDir & "\"
        strSolVersion = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\DynamicsSL").GetValue("Version")

        FileOpen(1, strSolDir & "solinst.cfg", OpenMode.Input)
        Do While Not EOF(1)
            iLine = LineInput(1)
            If iLine > "40" And iLine < "62" Then
                Exit Do
            Else
                Debug.Print(iLine)

            End If
        Loop
        FileClose(1)
        GetSolVersion = iLine
    End Function

    ''' <summary>
    ''' Turns each character into its character code written in decimal, keeping only the last two
    ''' digits of codes above 99, and joins the results. For example, "A1" gives 65 and 49, so
    ''' "6549", and "z" (122) gives "22". "i" (105) gives "5", because the leading zero of "05" is
    ''' lost in the round trip through Integer.
    ''' </summary>
    Private Function encrypt(ByVal str As String) As String
        Dim i As Integer, r As String = "", tk As Integer
        For i = 1 To Len(str)
            tk = Asc(str)
            If tk > 99 Then tk = Microsoft.VisualBasic.Right(tk, 2)
            r = r & tk
            str = Microsoft.VisualBasic.Right(str, Len(str) - 1)
        Next i
        encrypt = r
    End Function

    ''' <summary>
    ''' The key is encrypt of customer number, module and version joined in that order, so swapping
    ''' any two parts changes the key.
    ''' </summary>
    Private Function GenKey(ByRef sModule As String, ByRef sCustNum As String, ByRef sSolVersion As String) As String
        Dim sString As String

        sString = sCustNum & sModule & sSolVersion

        GenKey = Trim$(encrypt(sString))

    End Function

    ''' <summary>
    ''' The bXSSREG buffer is registered and its cursor opened before ScreenInit, and spread1 is
    ''' then bound to that cursor.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        VBTools.ApplInit()
        VBTools.SetAddr(0, "bxssreg", MelneNiaTypes.bXSSREG, MelneNiaTypes.nXSSREG)
        VBTools.SqlCursorEx(Globals_Renamed.CSR_XSSREG, 16384, "CSR_XSSREG", "XSSREG", "XSSREG")
        VBTools.ScreenInit()
        Globals_Renamed.MEMHANDLE_Spread1 = VBTools.DetailSetup(Globals_Renamed.CSR_XSSREG, spread1, VBTools.PNULL, MelneNiaTypes.bXSSREG, VBTools.PNULL, VBTools.PNULL, VBTools.PNULL)


    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VBTools.ScreenExit("", "")

    End Sub

    ''' <summary>
    ''' A blank module skips the check. Otherwise the expected key is rebuilt from the trimmed
    ''' module, decoded customer ID and version line, and compared with the entered key. A mismatch
    ''' sets RetVal to 32000, the same code XA18300 sets when it refuses an over-limit amount.
    ''' </summary>
    Private Sub spread1_LineChk(ByRef Action As Short, ByRef MaintFlg As Short, ByRef RetVal As Short) Handles spread1.LineChkEvent

        Dim intAuthUsers As Short
        Dim sCustID As String = ""
        Dim strPlatform As String = ""
        Dim strSolVersion As String

        If Trim(MelneNiaTypes.bXSSREG.MODULE_Renamed) = "" Then
            Exit Sub
        End If

        strSolVersion = GetSolVersion()
        ' When the Registration fetch finds no row, sCustID stays "", and the key is built from
        ' the module and version alone.
        GetCust(sCustID, intAuthUsers, strPlatform)
        MsgBox(Trim(MelneNiaTypes.bXSSREG.REGKEY))

        If Trim(MelneNiaTypes.bXSSREG.REGKEY) = GenKey(Trim(MelneNiaTypes.bXSSREG.MODULE_Renamed), Trim(sCustID), Trim(strSolVersion)) Then
            VBTools.MessBox("Module was successfully registered!", 48, "System Message")
        Else
            VBTools.MessBox("Registration key is not valid, contact GARROBEX at 1 800 555 0100 for assistance.", 48, "System Message")
            RetVal = 32000
        End If

    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' 37396 is the value XA18200 names WM_SHOWSCRNDONE (&H9214).
        If VBTools.IS_AppServer() Then
            'Begin SWIM block
            VBTools.SendMessage_to_SWim(Me.Handle.ToInt32, 37396, 0, 0)
            'End SWIM block
        End If
    End Sub

    Public Event QuickPrint(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

#End Region
End Class

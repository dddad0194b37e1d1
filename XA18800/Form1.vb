''' <summary>
''' Drives an inquiry screen that looks up batch header and detail records by one of three criteria
''' and shows the joined rows in a grid. Form1_Load registers the header, search and detail buffers,
''' defines the inquiry cursor, binds it to the grid and reads the registration state into
''' bRegistered. cmdRefresh_Click then reuses memHandle and bRegistered. optSearchType_Chk enables
''' only the fields of the chosen search mode, and cmdRefresh_Click validates those same fields,
''' builds the matching SQL and reloads the grid, cutting it to three rows when the module is not
''' registered. Closing the form releases the registration object and exits the screen.
''' </summary>
Friend Class Form1

    ''' <summary>
    ''' Set only while InitializeComponent runs, so event handlers can test IsInitializing and
    ''' ignore events raised while the designer sets up controls.
    ''' </summary>
    Protected m_IsInitializing As Boolean
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        m_IsInitializing = True
        InitializeComponent()
        m_IsInitializing = False
    End Sub

    Protected ReadOnly Property IsInitializing() As Boolean
        Get
            Return m_IsInitializing
        End Get
    End Property

    ''' <summary>
    ''' Created in Form1_Load and released on close; it is used only to read the registration state
    ''' and to show the nag message.
    ''' </summary>
    Private RegObj As clsMelneNia
    ''' <summary>
    ''' When the customer field changes, the check number in the search buffer is blanked and the
    ''' check field is redisplayed, so the check number entered for the previous customer does not
    ''' stay on screen.
    ''' </summary>
    Private Sub cCustomer_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles cCustomer.ChkEvent

        bxheader.CheckNbr = ""

        VBTools.DispFields(Me, cCheckNbr, cCheckNbr)

    End Sub

    ''' <summary>
    ''' bRegistered is set once in Form1_Load, and memHandle is the grid handle that DetailSetup
    ''' returns there, so a refresh depends on the form having loaded first.
    ''' </summary>
    Dim bRegistered As Boolean
    Dim memHandle As Short
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        Dim baderr As Boolean
        Dim srow As Short
        Dim cSQL As String

        ' The grid is cleared and redrawn first, so a search that fails validation leaves the grid
        ' empty instead of showing the previous results.
        VBTools.MClear(memHandle)
        VBTools.MDisplay(memHandle)

        ' Each search type reads its own pair of buffer fields, the same ones optSearchType_Chk
        ' enables, and blank fields set baderr so no query runs. "I" matches detail refnbr, "C"
        ' matches header custid and refnbr, and "S" matches detail custid and arrefnbr, all joined
        ' on nabatnbr.
        Select Case bxheader.SearchType
            Case "I"
                'Invoice number

                If Microsoft.VisualBasic.Trim(bxheader.InvoiceNbr) = "" Then
                    baderr = True
                    VBTools.MessBox("Invoice Number field must be filled in.", MsgBoxStyle.Exclamation, "System Message")
                Else
                    cSQL = "select * " & _
                            "from xnaheader, xnadetail " & _
                            "where xnadetail.refnbr = " & VBTools.SParm(bxheader.InvoiceNbr) & _
                            " and xnaheader.nabatnbr = xnadetail.nabatnbr"
                End If

            Case "C"
                'Customer ID/Check Nbr -- Nat'l Accts

                If Microsoft.VisualBasic.Trim(bxheader.CheckNbr) = "" Or Microsoft.VisualBasic.Trim(bxheader.CustId) = "" Then
                    baderr = True
                    VBTools.MessBox("Customer ID and Check Number fields must be filled in.", MsgBoxStyle.Exclamation, "System Message")
                Else
                    cSQL = "select * " & _
                            "from xnaheader, xnadetail " & _
                            "where xnaheader.custid = " & VBTools.SParm(bxheader.CustId) & _
                            " and xnaheader.refnbr = " & VBTools.SParm(bxheader.CheckNbr) & _
                            " and xnaheader.nabatnbr = xnadetail.nabatnbr"
                End If
            Case "S"
                'Customer ID/Check Nbr -- Sol AR

                If Microsoft.VisualBasic.Trim(bxheader.CheckNbr2) = "" Or Microsoft.VisualBasic.Trim(bxheader.CustId2) = "" Then
                    baderr = True
                    VBTools.MessBox("Customer ID and Check Number fields must be filled in.", MsgBoxStyle.Exclamation, "System Message")
                Else

                    cSQL = "select * " & _
                            "from xnaheader, xnadetail " & _
                            "where xnadetail.custid = " & VBTools.SParm(bxheader.CustId2) & _
                            " and xnadetail.arrefnbr = " & VBTools.SParm(bxheader.CheckNbr2) & _
                            " and xnaheader.nabatnbr = xnadetail.nabatnbr"
                End If

            ' An unknown search type returns at once, so neither the query nor the trial-version
            ' trimming runs.
            Case Else
                VBTools.MessBox("Invalid selection criteria specified.", MsgBoxStyle.Exclamation, "System Message")
                Exit Sub

        End Select

        If Not baderr Then
            'See if any occurrences exist...
            VBTools.sql(CSR_XNAINQUIRY, cSQL)

            'Must load a ,before, NOT AFTER Display, otherwise it gets funky
            VBTools.MLoad(memHandle, CSR_XNAINQUIRY)
            VBTools.MDisplay(memHandle)

        End If

        ' This block runs on every refresh while the module is unregistered, even after a
        ' validation error, so the trial notice appears each time.
        If Not bRegistered Then
            If VBTools.MArrayCnt(memHandle) > 3 Then
                VBTools.serr1 = VBTools.MFirst(memHandle, srow)

                ' Walks the loaded rows, deleting any row numbered above three and stepping past
                ' the rest, until the cursor call returns 9. With five rows, MNext passes rows 1
                ' to 3 and rows 4 and 5 are removed, which leaves three.
                While VBTools.serr1 <> 9
                    If VBTools.MGetRowNum(memHandle) > 3 Then
                        VBTools.serr1 = VBTools.MDelete(memHandle, srow)
                    Else
                        VBTools.serr1 = VBTools.MNext(memHandle, srow)
                    End If
                End While

                ' The grid is moved back to its first row and redrawn, so the user sees the
                ' trimmed set.
                VBTools.serr1 = VBTools.MFirst(memHandle, srow)
                VBTools.MDisplay(memHandle)
            End If
            MsgBox("A maximum of three lines will be displayed until module is registered." & _
            vbCrLf & vbCrLf & "Please contact Northwind Partners LLC at 1 800 555 0100 for assistance.", MsgBoxStyle.Information, "Trial Version")
        End If

    End Sub


    Private Sub cmdVoucher_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVoucher.Click
        Dim BaseWndName As Object
        Dim sScrnNbr As String
        Dim sWndValue As String

        sScrnNbr = "0325000"

        ' AdjdRefNbr and VendId are trimmed and joined with PRMSEP into the single parameter
        ' string that CallApplicWait receives along with the screen number.
        sWndValue = Trim(BaseWndName.AdjdRefNbr) & VBTools.PRMSEP & Trim(BaseWndName.VendId)

        VBTools.CallApplicWait(sScrnNbr, sWndValue)

    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        RegObj = New clsMelneNia()

        ' ApplInit comes first, then the buffer addresses, the cursor definition and ScreenInit.
        ' DetailSetup runs after all of these and takes the cursor and both table buffers
        ' registered here.
        VBTools.ApplInit()

        '***********************************************************************
        '*                Call SetAddr Definitions
        '***********************************************************************

        VBTools.SetAddr(1, "bXNAHEADER", bXNAHeader, nXNAHeader)

        ' The search buffer is registered at level 0 and the header at level 1, while the detail
        ' buffer takes NOLEVEL.
        VBTools.SetAddr(0, "bxheader", bxheader, nxheader)

        VBTools.SetAddr(VBTools.NOLEVEL, "bxnadetail", bXNADetail, nXNADetail)

        '--------------------------------------------------------------------

        VBTools.SqlCursorEx(CSR_XNAINQUIRY, -32767, "CSR_XNAINQUIRY", "XNAHEADER,XNADETAIL", "XNAHEADER,XNADETAIL")

        VBTools.ScreenInit()


        ' The result is kept in bRegistered and decides whether cmdRefresh_Click cuts the results
        ' to three rows.
        bRegistered = RegObj.IsModuleRegistered(RegObj.GetNationalAcctName())

        If Not bRegistered Then
            RegObj.DisplayNagMsg("National Accounts")
        End If

        ' Binds the inquiry cursor to spread1 with the header and detail buffers; every M* call in
        ' cmdRefresh_Click uses the handle returned here.
        memHandle = VBTools.DetailSetup(CSR_XNAINQUIRY, spread1, VBTools.PNULL, bXNAHeader, bXNADetail, VBTools.PNULL, VBTools.PNULL)

        VBTools.SetButton(15, -1, 0)
    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        RegObj = Nothing
        VBTools.ScreenExit("", "")
    End Sub

    ''' <summary>
    ''' Enables the invoice field and label for "I", the first customer and check pair for "C", and
    ''' the second pair for "S", and disables all the others; any other value leaves the controls as
    ''' they are.
    ''' </summary>
    Private Sub optSearchType_Chk(ByRef ChkStrg As String, ByRef RetVal As Short) Handles _optSearchType_0.ChkEvent

        Select Case ChkStrg
            Case "I"

                VBTools.SetProps(Me, cInvcNbr, cInvcNbr, "enabled", True)
                VBTools.SetProps(Me, cCustomer, cCustomer, "enabled", False)
                VBTools.SetProps(Me, cCheckNbr, cCheckNbr, "enabled", False)
                VBTools.SetProps(Me, lCustomer, lCustomer, "enabled", False)
                VBTools.SetProps(Me, lCheck, lCheck, "enabled", False)
                VBTools.SetProps(Me, cCheckNbr2, cCheckNbr2, "enabled", False)
                VBTools.SetProps(Me, cCustomer2, cCustomer2, "enabled", False)
                VBTools.SetProps(Me, lCustomer2, lCustomer2, "enabled", False)
                VBTools.SetProps(Me, lCheck2, lCheck2, "enabled", False)
                VBTools.SetProps(Me, lInvoiceNbr, lInvoiceNbr, "enabled", True)

            Case "C"
                VBTools.SetProps(Me, cInvcNbr, cInvcNbr, "enabled", False)
                VBTools.SetProps(Me, cCheckNbr, cCheckNbr, "enabled", True)
                VBTools.SetProps(Me, cCustomer, cCustomer, "enabled", True)
                VBTools.SetProps(Me, lCustomer, lCustomer, "enabled", True)
                VBTools.SetProps(Me, lCheck, lCheck, "enabled", True)
                VBTools.SetProps(Me, cCheckNbr2, cCheckNbr2, "enabled", False)
                VBTools.SetProps(Me, cCustomer2, cCustomer2, "enabled", False)
                VBTools.SetProps(Me, lCustomer2, lCustomer2, "enabled", False)
                VBTools.SetProps(Me, lCheck2, lCheck2, "enabled", False)
                VBTools.SetProps(Me, lInvoiceNbr, lInvoiceNbr, "enabled", False)
            Case "S"
                VBTools.SetProps(Me, cInvcNbr, cInvcNbr, "enabled", False)
                VBTools.SetProps(Me, cCheckNbr, cCheckNbr, "enabled", False)
                VBTools.SetProps(Me, cCustomer, cCustomer, "enabled", False)
                VBTools.SetProps(Me, lCustomer, lCustomer, "enabled", False)
                VBTools.SetProps(Me, lCheck, lCheck, "enabled", False)
                VBTools.SetProps(Me, cCheckNbr2, cCheckNbr2, "enabled", True)
                VBTools.SetProps(Me, cCustomer2, cCustomer2, "enabled", True)
                VBTools.SetProps(Me, lCustomer2, lCustomer2, "enabled", True)
                VBTools.SetProps(Me, lCheck2, lCheck2, "enabled", True)
                VBTools.SetProps(Me, lInvoiceNbr, lInvoiceNbr, "enabled", False)

        End Select
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If VBTools.IS_AppServer() <> 0 Then
            VBTools.SendMessage_to_SWim(Me.Handle.ToInt32, 37396, 0, 0)
        End If

        ' Runs once the form is displayed: the template dialog takes its levels from Update1
        ' before it is localized.
        DynamicsSLTemplateDialog.Application_Levels = Update1.Levels
        DynamicsSLTemplateDialog.Localize()

    End Sub

    ''' <summary>
    ''' Created with the form, so it exists before Form1_Shown sets its levels and localizes it.
    ''' </summary>
    Public DynamicsSLTemplateDialog As New My.DynamicsSLTemplateForm

#Region "DynamicsSLToolsTemplate"
    Public Event QuickPrint(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

#End Region

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "This Wizard generated code sets up the form for ConstructNET use"
#Region "Dispose overload"
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
#End Region

    Private components As System.ComponentModel.IContainer

    'Re-enter code in Wizard generated methods tagged with ":WIZ:" comments.

    ':WIZ:This method is required by the ConstructNET Wizard.
    'It creates Controls created by the wizard at run-time.  Do not modify.
    Public WithEvents cmdVoucher As System.Windows.Forms.Button
    Public WithEvents cCustomer As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents _optSearchType_0 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cNABatType As Microsoft.Dynamics.SL.Controls.DSLCombo
    Public WithEvents cNABatch As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cSolCheckNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCpnyID As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cBatStatus As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cApplAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cApplyCustID As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cApplyBatch As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cApplInvoice As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cDocDate As Microsoft.Dynamics.SL.Controls.DSLDate
    Public WithEvents cChkAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cCustID As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents spread1 As Microsoft.Dynamics.SL.Controls.DSLGrid
    Public WithEvents cNACheckNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents lNABatType As System.Windows.Forms.Label
    Public WithEvents lNABAtch As System.Windows.Forms.Label
    Public WithEvents lCheck1 As System.Windows.Forms.Label
    Public WithEvents lNAStatus As System.Windows.Forms.Label
    Public WithEvents lApplDate As System.Windows.Forms.Label
    Public WithEvents lCheckAmt As System.Windows.Forms.Label
    Public WithEvents lApplCustID As System.Windows.Forms.Label
    Public WithEvents lSolCheckNbr As System.Windows.Forms.Label
    Public WithEvents lSolApplBatch As System.Windows.Forms.Label
    Public WithEvents lApplInvc As System.Windows.Forms.Label
    Public WithEvents lCPnyID As System.Windows.Forms.Label
    Public WithEvents lApplAmt As System.Windows.Forms.Label
    Public WithEvents lCheckCustID As System.Windows.Forms.Label
    Public WithEvents frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Public WithEvents cCheckNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cInvcNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Update1 As Microsoft.Dynamics.SL.Controls.DSLUpdate
    Public WithEvents _optSearchType_2 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents _optSearchType_1 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cCustomer2 As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCheckNbr2 As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lCheck2 As System.Windows.Forms.Label
    Public WithEvents lCustomer2 As System.Windows.Forms.Label
    Public WithEvents lCustomer As System.Windows.Forms.Label
    Public WithEvents lInvoiceNbr As System.Windows.Forms.Label
    Public WithEvents lCheck As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdVoucher = New System.Windows.Forms.Button
        Me.cCustomer = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me._optSearchType_0 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.frame1 = New System.Windows.Forms.GroupBox
        Me.cNABatType = New Microsoft.Dynamics.SL.Controls.DSLCombo
        Me.cNABatch = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cSolCheckNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCpnyID = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cBatStatus = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cApplAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cApplyCustID = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cApplyBatch = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cApplInvoice = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cDocDate = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cChkAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cCustID = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.spread1 = New Microsoft.Dynamics.SL.Controls.DSLGrid
        Me.cNACheckNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.lNABatType = New System.Windows.Forms.Label
        Me.lNABAtch = New System.Windows.Forms.Label
        Me.lCheck1 = New System.Windows.Forms.Label
        Me.lNAStatus = New System.Windows.Forms.Label
        Me.lApplDate = New System.Windows.Forms.Label
        Me.lCheckAmt = New System.Windows.Forms.Label
        Me.lApplCustID = New System.Windows.Forms.Label
        Me.lSolCheckNbr = New System.Windows.Forms.Label
        Me.lSolApplBatch = New System.Windows.Forms.Label
        Me.lApplInvc = New System.Windows.Forms.Label
        Me.lCPnyID = New System.Windows.Forms.Label
        Me.lApplAmt = New System.Windows.Forms.Label
        Me.lCheckCustID = New System.Windows.Forms.Label
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.cCheckNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cInvcNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.Update1 = New Microsoft.Dynamics.SL.Controls.DSLUpdate
        Me._optSearchType_2 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me._optSearchType_1 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cCustomer2 = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCheckNbr2 = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.Label1 = New System.Windows.Forms.Label
        Me.lCheck2 = New System.Windows.Forms.Label
        Me.lCustomer2 = New System.Windows.Forms.Label
        Me.lCustomer = New System.Windows.Forms.Label
        Me.lInvoiceNbr = New System.Windows.Forms.Label
        Me.lCheck = New System.Windows.Forms.Label
        Me.SAFHelpProvider = New System.Windows.Forms.HelpProvider
        Me.frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.spread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text = "National Accounts Payment Inquiry (XA.188.00)"
        Me.ClientSize = New System.Drawing.Size(803, 533)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "Form1"
        '
        'cmdVoucher
        '
        Me.cmdVoucher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdVoucher.Text = "Voucher Details..."
        Me.cmdVoucher.Enabled = False
        Me.cmdVoucher.Size = New System.Drawing.Size(113, 25)
        Me.cmdVoucher.Location = New System.Drawing.Point(678, 117)
        Me.cmdVoucher.TabIndex = 24
        Me.cmdVoucher.Visible = False
        Me.cmdVoucher.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVoucher.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVoucher.CausesValidation = True
        Me.cmdVoucher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVoucher.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVoucher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVoucher.TabStop = True
        Me.cmdVoucher.Name = "cmdVoucher"
        '
        'cCustomer
        '
        Me.cCustomer.Default = ""
        Me.cCustomer.Enabled = False
        Me.cCustomer.FieldName = """bxheader.custid""; 30; 0; 10"
        Me.cCustomer.Level = ""
        Me.cCustomer.Mask = "XXXXXXXXXX"
        Me.cCustomer.PV = """customer_all"","
        Me.cCustomer.Size = New System.Drawing.Size(89, 19)
        Me.cCustomer.Location = New System.Drawing.Point(280, 9)
        Me.cCustomer.TabIndex = 6
        Me.cCustomer.Name = "cCustomer"
        '
        '_optSearchType_0
        '
        Me._optSearchType_0.Default = "0; ""C""; 0; 127; 0"
        Me._optSearchType_0.FieldName = """bxheader.searchtype""; 70; 0; 1"
        Me._optSearchType_0.Text = "NA Customer Application History"
        Me._optSearchType_0.TrueText = "C"
        Me._optSearchType_0.Size = New System.Drawing.Size(180, 19)
        Me._optSearchType_0.Location = New System.Drawing.Point(24, 8)
        Me._optSearchType_0.TabIndex = 1
        Me._optSearchType_0.Name = "_optSearchType_0"
        '
        'frame1
        '
        Me.frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame1.Text = "Detail (F4 - for grid/form view)"
        Me.frame1.Size = New System.Drawing.Size(788, 333)
        Me.frame1.Location = New System.Drawing.Point(3, 146)
        Me.frame1.TabIndex = 11
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Enabled = True
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Visible = True
        Me.frame1.Name = "frame1"
        '
        'cNABatType
        '
        Me.cNABatType.Default = ""
        Me.cNABatType.Enabled = False
        Me.cNABatType.FieldName = """bxnaheader.garrobex1""; 0; 0; 0"
        Me.cNABatType.Heading = "NA Bat Type"
        Me.cNABatType.Level = ""
        Me.cNABatType.List = "NP;New Payment,CM;Credit Memo,PA;Payment,PP;Prepayment"
        Me.cNABatType.Size = New System.Drawing.Size(57, 21)
        Me.cNABatType.Location = New System.Drawing.Point(440, 120)
        Me.cNABatType.TabIndex = 46
        Me.cNABatType.Name = "cNABatType"
        '
        'cNABatch
        '
        Me.cNABatch.Default = ""
        Me.cNABatch.Enabled = False
        Me.cNABatch.FieldName = """bxnaheader.nabatnbr""; 0; 0; 0"
        Me.cNABatch.Heading = "NA Batch #"
        Me.cNABatch.Level = "1"
        Me.cNABatch.Mask = "XXXXXXXXXX"
        Me.cNABatch.Size = New System.Drawing.Size(105, 19)
        Me.cNABatch.Location = New System.Drawing.Point(440, 88)
        Me.cNABatch.TabIndex = 43
        Me.cNABatch.Name = "cNABatch"
        '
        'cSolCheckNbr
        '
        Me.cSolCheckNbr.Default = ""
        Me.cSolCheckNbr.Enabled = False
        Me.cSolCheckNbr.FieldName = """bxnadetail.arrefnbr""; 0; 0; 0"
        Me.cSolCheckNbr.Heading = "Sol Check#"
        Me.cSolCheckNbr.Level = "1"
        Me.cSolCheckNbr.Mask = "XXXXXXXXXX"
        Me.cSolCheckNbr.Size = New System.Drawing.Size(105, 20)
        Me.cSolCheckNbr.Location = New System.Drawing.Point(134, 194)
        Me.cSolCheckNbr.TabIndex = 19
        Me.cSolCheckNbr.Name = "cSolCheckNbr"
        '
        'cCpnyID
        '
        Me.cCpnyID.Default = ""
        Me.cCpnyID.Enabled = False
        Me.cCpnyID.FieldName = """bxnadetail.cpnyid""; 0; 0; 0"
        Me.cCpnyID.Heading = "CpnyID"
        Me.cCpnyID.Level = "1"
        Me.cCpnyID.Mask = "XXXXXXXXXX"
        Me.cCpnyID.Size = New System.Drawing.Size(64, 20)
        Me.cCpnyID.Location = New System.Drawing.Point(134, 108)
        Me.cCpnyID.TabIndex = 16
        Me.cCpnyID.Name = "cCpnyID"
        '
        'cBatStatus
        '
        Me.cBatStatus.Default = ""
        Me.cBatStatus.Enabled = False
        Me.cBatStatus.FieldName = """bxnaheader.status""; 0; 0; 0"
        Me.cBatStatus.Heading = "NA Status"
        Me.cBatStatus.Level = "1"
        Me.cBatStatus.Mask = "X"
        Me.cBatStatus.Size = New System.Drawing.Size(30, 19)
        Me.cBatStatus.Location = New System.Drawing.Point(440, 57)
        Me.cBatStatus.TabIndex = 25
        Me.cBatStatus.Name = "cBatStatus"
        '
        'cApplAmt
        '
        Me.cApplAmt.Default = ""
        Me.cApplAmt.Enabled = False
        Me.cApplAmt.FieldName = """bxnadetail.curyapplamt""; 0; 0; 0"
        Me.cApplAmt.Heading = "Appl Amt"
        Me.cApplAmt.Level = "1"
        Me.cApplAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cApplAmt.Size = New System.Drawing.Size(73, 19)
        Me.cApplAmt.Location = New System.Drawing.Point(134, 79)
        Me.cApplAmt.TabIndex = 15
        Me.cApplAmt.Name = "cApplAmt"
        '
        'cApplyCustID
        '
        Me.cApplyCustID.Default = ""
        Me.cApplyCustID.Enabled = False
        Me.cApplyCustID.FieldName = """bxnadetail.custid""; 0; 0; 0"
        Me.cApplyCustID.Heading = "Appl CustID"
        Me.cApplyCustID.Level = "1"
        Me.cApplyCustID.Mask = "XXXXXXXXXX"
        Me.cApplyCustID.Size = New System.Drawing.Size(97, 19)
        Me.cApplyCustID.Location = New System.Drawing.Point(134, 224)
        Me.cApplyCustID.TabIndex = 20
        Me.cApplyCustID.Name = "cApplyCustID"
        '
        'cApplyBatch
        '
        Me.cApplyBatch.Default = ""
        Me.cApplyBatch.Enabled = False
        Me.cApplyBatch.FieldName = """bxnaheader.arbatnbr""; 0; 0; 0"
        Me.cApplyBatch.Heading = "Appl Batch"
        Me.cApplyBatch.Level = "1"
        Me.cApplyBatch.Mask = "XXXXXXXXXX"
        Me.cApplyBatch.Size = New System.Drawing.Size(97, 19)
        Me.cApplyBatch.Location = New System.Drawing.Point(134, 166)
        Me.cApplyBatch.TabIndex = 18
        Me.cApplyBatch.Name = "cApplyBatch"
        '
        'cApplInvoice
        '
        Me.cApplInvoice.Default = ""
        Me.cApplInvoice.Enabled = False
        Me.cApplInvoice.FieldName = """bxnadetail.refnbr""; 0; 0; 0"
        Me.cApplInvoice.Heading = "Appl Invc"
        Me.cApplInvoice.Level = "1"
        Me.cApplInvoice.Mask = "XXXXXXXXXX"
        Me.cApplInvoice.Size = New System.Drawing.Size(105, 19)
        Me.cApplInvoice.Location = New System.Drawing.Point(134, 137)
        Me.cApplInvoice.TabIndex = 17
        Me.cApplInvoice.Name = "cApplInvoice"
        '
        'cDocDate
        '
        Me.cDocDate.Enabled = False
        Me.cDocDate.FieldName = """bxnaheader.docdate""; 0; 0; 0"
        Me.cDocDate.Heading = "Appl Date"
        Me.cDocDate.Level = "1"
        Me.cDocDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cDocDate.Size = New System.Drawing.Size(81, 19)
        Me.cDocDate.Location = New System.Drawing.Point(440, 24)
        Me.cDocDate.TabIndex = 21
        Me.cDocDate.Name = "cDocDate"
        '
        'cChkAmt
        '
        Me.cChkAmt.Default = ""
        Me.cChkAmt.Enabled = False
        Me.cChkAmt.FieldName = """bxnaheader.origdocamt""; 0; 0; 0"
        Me.cChkAmt.Heading = "Doc Amt"
        Me.cChkAmt.Level = "1"
        Me.cChkAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cChkAmt.Size = New System.Drawing.Size(73, 19)
        Me.cChkAmt.Location = New System.Drawing.Point(134, 252)
        Me.cChkAmt.TabIndex = 14
        Me.cChkAmt.Name = "cChkAmt"
        '
        'cCustID
        '
        Me.cCustID.Default = ""
        Me.cCustID.Enabled = False
        Me.cCustID.FieldClass = CType(3, Microsoft.Dynamics.SL.Controls.TextFieldClassConstants)
        Me.cCustID.FieldName = """bxnaheader.custid""; 0; 0; 0"
        Me.cCustID.Heading = "Doc CustID"
        Me.cCustID.Level = "1"
        Me.cCustID.Mask = "XXXXXXXXXXXXXXX"
        Me.cCustID.Size = New System.Drawing.Size(97, 19)
        Me.cCustID.Location = New System.Drawing.Point(134, 51)
        Me.cCustID.TabIndex = 13
        Me.cCustID.Name = "cCustID"
        '
        'spread1
        '
        Me.spread1.Size = New System.Drawing.Size(73, 49)
        Me.spread1.Location = New System.Drawing.Point(629, 252)
        Me.spread1.TabIndex = 12
        Me.spread1.Name = "spread1"
        '
        'cNACheckNbr
        '
        Me.cNACheckNbr.Default = ""
        Me.cNACheckNbr.Enabled = False
        Me.cNACheckNbr.FieldName = """bxnaheader.refnbr""; 0; 0; 0"
        Me.cNACheckNbr.Heading = "NA Check #"
        Me.cNACheckNbr.Level = "1"
        Me.cNACheckNbr.Mask = "XXXXXXXXXX"
        Me.cNACheckNbr.Size = New System.Drawing.Size(97, 19)
        Me.cNACheckNbr.Location = New System.Drawing.Point(134, 22)
        Me.cNACheckNbr.TabIndex = 36
        Me.cNACheckNbr.Name = "cNACheckNbr"
        '
        'lNABatType
        '
        Me.lNABatType.Text = "NA Batch Type:"
        Me.lNABatType.Size = New System.Drawing.Size(89, 17)
        Me.lNABatType.Location = New System.Drawing.Point(320, 120)
        Me.lNABatType.TabIndex = 45
        Me.lNABatType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNABatType.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lNABatType.BackColor = System.Drawing.SystemColors.Control
        Me.lNABatType.Enabled = True
        Me.lNABatType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNABatType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNABatType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNABatType.UseMnemonic = True
        Me.lNABatType.Visible = True
        Me.lNABatType.AutoSize = False
        Me.lNABatType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lNABatType.Name = "lNABatType"
        '
        'lNABAtch
        '
        Me.lNABAtch.Text = "NA Batch #:"
        Me.lNABAtch.Size = New System.Drawing.Size(89, 17)
        Me.lNABAtch.Location = New System.Drawing.Point(320, 88)
        Me.lNABAtch.TabIndex = 44
        Me.lNABAtch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNABAtch.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lNABAtch.BackColor = System.Drawing.SystemColors.Control
        Me.lNABAtch.Enabled = True
        Me.lNABAtch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNABAtch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNABAtch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNABAtch.UseMnemonic = True
        Me.lNABAtch.Visible = True
        Me.lNABAtch.AutoSize = False
        Me.lNABAtch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lNABAtch.Name = "lNABAtch"
        '
        'lCheck1
        '
        Me.lCheck1.Text = "NA Check #:"
        Me.lCheck1.Size = New System.Drawing.Size(70, 18)
        Me.lCheck1.Location = New System.Drawing.Point(17, 22)
        Me.lCheck1.TabIndex = 37
        Me.lCheck1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCheck1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCheck1.BackColor = System.Drawing.SystemColors.Control
        Me.lCheck1.Enabled = True
        Me.lCheck1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCheck1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCheck1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCheck1.UseMnemonic = True
        Me.lCheck1.Visible = True
        Me.lCheck1.AutoSize = False
        Me.lCheck1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCheck1.Name = "lCheck1"
        '
        'lNAStatus
        '
        Me.lNAStatus.Text = "NA Status:"
        Me.lNAStatus.Size = New System.Drawing.Size(91, 17)
        Me.lNAStatus.Location = New System.Drawing.Point(320, 56)
        Me.lNAStatus.TabIndex = 35
        Me.lNAStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNAStatus.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lNAStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lNAStatus.Enabled = True
        Me.lNAStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNAStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNAStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNAStatus.UseMnemonic = True
        Me.lNAStatus.Visible = True
        Me.lNAStatus.AutoSize = False
        Me.lNAStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lNAStatus.Name = "lNAStatus"
        '
        'lApplDate
        '
        Me.lApplDate.Text = "Application Date:"
        Me.lApplDate.Size = New System.Drawing.Size(93, 17)
        Me.lApplDate.Location = New System.Drawing.Point(320, 25)
        Me.lApplDate.TabIndex = 34
        Me.lApplDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lApplDate.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lApplDate.BackColor = System.Drawing.SystemColors.Control
        Me.lApplDate.Enabled = True
        Me.lApplDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lApplDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lApplDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lApplDate.UseMnemonic = True
        Me.lApplDate.Visible = True
        Me.lApplDate.AutoSize = False
        Me.lApplDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lApplDate.Name = "lApplDate"
        '
        'lCheckAmt
        '
        Me.lCheckAmt.Text = "Doc Amount:"
        Me.lCheckAmt.Size = New System.Drawing.Size(93, 17)
        Me.lCheckAmt.Location = New System.Drawing.Point(17, 252)
        Me.lCheckAmt.TabIndex = 33
        Me.lCheckAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCheckAmt.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCheckAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lCheckAmt.Enabled = True
        Me.lCheckAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCheckAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCheckAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCheckAmt.UseMnemonic = True
        Me.lCheckAmt.Visible = True
        Me.lCheckAmt.AutoSize = False
        Me.lCheckAmt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCheckAmt.Name = "lCheckAmt"
        '
        'lApplCustID
        '
        Me.lApplCustID.Text = "CustID Applied To:"
        Me.lApplCustID.Size = New System.Drawing.Size(103, 16)
        Me.lApplCustID.Location = New System.Drawing.Point(17, 224)
        Me.lApplCustID.TabIndex = 32
        Me.lApplCustID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lApplCustID.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lApplCustID.BackColor = System.Drawing.SystemColors.Control
        Me.lApplCustID.Enabled = True
        Me.lApplCustID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lApplCustID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lApplCustID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lApplCustID.UseMnemonic = True
        Me.lApplCustID.Visible = True
        Me.lApplCustID.AutoSize = False
        Me.lApplCustID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lApplCustID.Name = "lApplCustID"
        '
        'lSolCheckNbr
        '
        Me.lSolCheckNbr.Text = "Sol Check #"
        Me.lSolCheckNbr.Size = New System.Drawing.Size(89, 23)
        Me.lSolCheckNbr.Location = New System.Drawing.Point(17, 194)
        Me.lSolCheckNbr.TabIndex = 31
        Me.lSolCheckNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lSolCheckNbr.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lSolCheckNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lSolCheckNbr.Enabled = True
        Me.lSolCheckNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSolCheckNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lSolCheckNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lSolCheckNbr.UseMnemonic = True
        Me.lSolCheckNbr.Visible = True
        Me.lSolCheckNbr.AutoSize = False
        Me.lSolCheckNbr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lSolCheckNbr.Name = "lSolCheckNbr"
        '
        'lSolApplBatch
        '
        Me.lSolApplBatch.Text = "Sol Appl Batch:"
        Me.lSolApplBatch.Size = New System.Drawing.Size(100, 20)
        Me.lSolApplBatch.Location = New System.Drawing.Point(17, 166)
        Me.lSolApplBatch.TabIndex = 30
        Me.lSolApplBatch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lSolApplBatch.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lSolApplBatch.BackColor = System.Drawing.SystemColors.Control
        Me.lSolApplBatch.Enabled = True
        Me.lSolApplBatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSolApplBatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lSolApplBatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lSolApplBatch.UseMnemonic = True
        Me.lSolApplBatch.Visible = True
        Me.lSolApplBatch.AutoSize = False
        Me.lSolApplBatch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lSolApplBatch.Name = "lSolApplBatch"
        '
        'lApplInvc
        '
        Me.lApplInvc.Text = "Invoice Applied To:"
        Me.lApplInvc.Size = New System.Drawing.Size(102, 18)
        Me.lApplInvc.Location = New System.Drawing.Point(17, 137)
        Me.lApplInvc.TabIndex = 29
        Me.lApplInvc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lApplInvc.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lApplInvc.BackColor = System.Drawing.SystemColors.Control
        Me.lApplInvc.Enabled = True
        Me.lApplInvc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lApplInvc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lApplInvc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lApplInvc.UseMnemonic = True
        Me.lApplInvc.Visible = True
        Me.lApplInvc.AutoSize = False
        Me.lApplInvc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lApplInvc.Name = "lApplInvc"
        '
        'lCPnyID
        '
        Me.lCPnyID.Text = "Cpny ID:"
        Me.lCPnyID.Size = New System.Drawing.Size(87, 19)
        Me.lCPnyID.Location = New System.Drawing.Point(17, 108)
        Me.lCPnyID.TabIndex = 28
        Me.lCPnyID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCPnyID.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCPnyID.BackColor = System.Drawing.SystemColors.Control
        Me.lCPnyID.Enabled = True
        Me.lCPnyID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCPnyID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCPnyID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCPnyID.UseMnemonic = True
        Me.lCPnyID.Visible = True
        Me.lCPnyID.AutoSize = False
        Me.lCPnyID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCPnyID.Name = "lCPnyID"
        '
        'lApplAmt
        '
        Me.lApplAmt.Text = "Applied Amt:"
        Me.lApplAmt.Size = New System.Drawing.Size(87, 17)
        Me.lApplAmt.Location = New System.Drawing.Point(17, 79)
        Me.lApplAmt.TabIndex = 27
        Me.lApplAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lApplAmt.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lApplAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lApplAmt.Enabled = True
        Me.lApplAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lApplAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lApplAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lApplAmt.UseMnemonic = True
        Me.lApplAmt.Visible = True
        Me.lApplAmt.AutoSize = False
        Me.lApplAmt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lApplAmt.Name = "lApplAmt"
        '
        'lCheckCustID
        '
        Me.lCheckCustID.Text = "Doc CustID:"
        Me.lCheckCustID.Size = New System.Drawing.Size(85, 18)
        Me.lCheckCustID.Location = New System.Drawing.Point(17, 51)
        Me.lCheckCustID.TabIndex = 26
        Me.lCheckCustID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCheckCustID.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCheckCustID.BackColor = System.Drawing.SystemColors.Control
        Me.lCheckCustID.Enabled = True
        Me.lCheckCustID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCheckCustID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCheckCustID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCheckCustID.UseMnemonic = True
        Me.lCheckCustID.Visible = True
        Me.lCheckCustID.AutoSize = False
        Me.lCheckCustID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCheckCustID.Name = "lCheckCustID"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRefresh.Text = "&Refresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(89, 25)
        Me.cmdRefresh.Location = New System.Drawing.Point(8, 109)
        Me.cmdRefresh.TabIndex = 10
        Me.cmdRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.CausesValidation = True
        Me.cmdRefresh.Enabled = True
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.TabStop = True
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'cCheckNbr
        '
        Me.cCheckNbr.Default = ""
        Me.cCheckNbr.FieldName = """bxheader.checknbr""; 50; 0; 10"
        Me.cCheckNbr.Mask = "XXXXXXXXXX"
        Me.cCheckNbr.PV = """xnachknbr_all"", ""bxheader.custid""; 30; 0; 10; 0,"
        Me.cCheckNbr.Size = New System.Drawing.Size(89, 19)
        Me.cCheckNbr.Location = New System.Drawing.Point(480, 9)
        Me.cCheckNbr.TabIndex = 8
        Me.cCheckNbr.Name = "cCheckNbr"
        '
        'cInvcNbr
        '
        Me.cInvcNbr.Default = ""
        Me.cInvcNbr.Enabled = False
        Me.cInvcNbr.FieldName = """bxheader.invoicenbr""; 0; 0; 15"
        Me.cInvcNbr.Mask = "XXXXXXXXXXXXXXX"
        Me.cInvcNbr.PV = """XNAREFNBR_ALL"","
        Me.cInvcNbr.Size = New System.Drawing.Size(88, 19)
        Me.cInvcNbr.Location = New System.Drawing.Point(281, 43)
        Me.cInvcNbr.TabIndex = 9
        Me.cInvcNbr.Name = "cInvcNbr"
        '
        'Update1
        '
        Me.Update1.Customizable = True
        Me.Update1.Levels = "Select;N,Docs;DA"
        Me.Update1.Location = New System.Drawing.Point(397, 117)
        Me.Update1.Name = "Update1"
        '
        '_optSearchType_2
        '
        Me._optSearchType_2.Default = ""
        Me._optSearchType_2.FieldName = ""
        Me._optSearchType_2.Text = "Invoice Payment History"
        Me._optSearchType_2.TrueText = "I"
        Me._optSearchType_2.Size = New System.Drawing.Size(153, 19)
        Me._optSearchType_2.Location = New System.Drawing.Point(24, 40)
        Me._optSearchType_2.TabIndex = 2
        Me._optSearchType_2.Name = "_optSearchType_2"
        '
        '_optSearchType_1
        '
        Me._optSearchType_1.Default = ""
        Me._optSearchType_1.FieldName = ""
        Me._optSearchType_1.Text = "Solomon AR Check History"
        Me._optSearchType_1.TrueText = "S"
        Me._optSearchType_1.Size = New System.Drawing.Size(153, 19)
        Me._optSearchType_1.Location = New System.Drawing.Point(24, 71)
        Me._optSearchType_1.TabIndex = 38
        Me._optSearchType_1.Name = "_optSearchType_1"
        '
        'cCustomer2
        '
        Me.cCustomer2.Default = ""
        Me.cCustomer2.Enabled = False
        Me.cCustomer2.FieldName = """bxheader.custid2""; 72; 0; 10"
        Me.cCustomer2.Level = ""
        Me.cCustomer2.Mask = "XXXXXXXXXX"
        Me.cCustomer2.PV = """customer_all"","
        Me.cCustomer2.Size = New System.Drawing.Size(89, 19)
        Me.cCustomer2.Location = New System.Drawing.Point(279, 74)
        Me.cCustomer2.TabIndex = 39
        Me.cCustomer2.Name = "cCustomer2"
        '
        'cCheckNbr2
        '
        Me.cCheckNbr2.Default = ""
        Me.cCheckNbr2.FieldName = """bxheader.checknbr2""; 92; 0; 10"
        Me.cCheckNbr2.Mask = "XXXXXXXXXX"
        Me.cCheckNbr2.PV = """xnasolchknbr_all"", ""bxheader.custid2""; 72; 0; 10; 0,"
        Me.cCheckNbr2.Size = New System.Drawing.Size(89, 19)
        Me.cCheckNbr2.Location = New System.Drawing.Point(480, 74)
        Me.cCheckNbr2.TabIndex = 40
        Me.cCheckNbr2.Name = "cCheckNbr2"
        '
        'Label1
        '
        Me.Label1.Text = "** The results of your query reflect activity that has been processed using Nati" & _
            "onal Accounts Payment Application. If you have manually applied documents using" & _
            " the standard Payment Application screen they will not display on this screen. "
        Me.Label1.Size = New System.Drawing.Size(761, 33)
        Me.Label1.Location = New System.Drawing.Point(32, 488)
        Me.Label1.TabIndex = 47
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        '
        'lCheck2
        '
        Me.lCheck2.Text = "Check Nbr:"
        Me.lCheck2.Size = New System.Drawing.Size(63, 17)
        Me.lCheck2.Location = New System.Drawing.Point(390, 75)
        Me.lCheck2.TabIndex = 42
        Me.lCheck2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCheck2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCheck2.BackColor = System.Drawing.SystemColors.Control
        Me.lCheck2.Enabled = True
        Me.lCheck2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCheck2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCheck2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCheck2.UseMnemonic = True
        Me.lCheck2.Visible = True
        Me.lCheck2.AutoSize = False
        Me.lCheck2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCheck2.Name = "lCheck2"
        '
        'lCustomer2
        '
        Me.lCustomer2.Text = "Customer:"
        Me.lCustomer2.Size = New System.Drawing.Size(65, 17)
        Me.lCustomer2.Location = New System.Drawing.Point(208, 72)
        Me.lCustomer2.TabIndex = 41
        Me.lCustomer2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustomer2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCustomer2.BackColor = System.Drawing.SystemColors.Control
        Me.lCustomer2.Enabled = True
        Me.lCustomer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCustomer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCustomer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCustomer2.UseMnemonic = True
        Me.lCustomer2.Visible = True
        Me.lCustomer2.AutoSize = False
        Me.lCustomer2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCustomer2.Name = "lCustomer2"
        '
        'lCustomer
        '
        Me.lCustomer.Text = "Customer:"
        Me.lCustomer.Size = New System.Drawing.Size(65, 17)
        Me.lCustomer.Location = New System.Drawing.Point(208, 10)
        Me.lCustomer.TabIndex = 23
        Me.lCustomer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustomer.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCustomer.BackColor = System.Drawing.SystemColors.Control
        Me.lCustomer.Enabled = True
        Me.lCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCustomer.UseMnemonic = True
        Me.lCustomer.Visible = True
        Me.lCustomer.AutoSize = False
        Me.lCustomer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCustomer.Name = "lCustomer"
        '
        'lInvoiceNbr
        '
        Me.lInvoiceNbr.Text = "Invoice Nbr:"
        Me.lInvoiceNbr.Size = New System.Drawing.Size(65, 17)
        Me.lInvoiceNbr.Location = New System.Drawing.Point(208, 40)
        Me.lInvoiceNbr.TabIndex = 22
        Me.lInvoiceNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lInvoiceNbr.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lInvoiceNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lInvoiceNbr.Enabled = True
        Me.lInvoiceNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lInvoiceNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lInvoiceNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lInvoiceNbr.UseMnemonic = True
        Me.lInvoiceNbr.Visible = True
        Me.lInvoiceNbr.AutoSize = False
        Me.lInvoiceNbr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lInvoiceNbr.Name = "lInvoiceNbr"
        '
        'lCheck
        '
        Me.lCheck.Text = "Check/Doc Nbr:"
        Me.lCheck.Size = New System.Drawing.Size(87, 17)
        Me.lCheck.Location = New System.Drawing.Point(391, 10)
        Me.lCheck.TabIndex = 7
        Me.lCheck.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCheck.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lCheck.BackColor = System.Drawing.SystemColors.Control
        Me.lCheck.Enabled = True
        Me.lCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCheck.UseMnemonic = True
        Me.lCheck.Visible = True
        Me.lCheck.AutoSize = False
        Me.lCheck.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lCheck.Name = "lCheck"
        '
        'Form1
        '
        Me.Controls.Add(cmdVoucher)
        Me.Controls.Add(cCustomer)
        Me.Controls.Add(_optSearchType_0)
        Me.Controls.Add(frame1)
        Me.Controls.Add(cmdRefresh)
        Me.Controls.Add(cCheckNbr)
        Me.Controls.Add(cInvcNbr)
        Me.Controls.Add(Update1)
        Me.Controls.Add(_optSearchType_2)
        Me.Controls.Add(_optSearchType_1)
        Me.Controls.Add(cCustomer2)
        Me.Controls.Add(cCheckNbr2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(lCheck2)
        Me.Controls.Add(lCustomer2)
        Me.Controls.Add(lCustomer)
        Me.Controls.Add(lInvoiceNbr)
        Me.Controls.Add(lCheck)
        Me.frame1.Controls.Add(cNABatType)
        Me.frame1.Controls.Add(cNABatch)
        Me.frame1.Controls.Add(cSolCheckNbr)
        Me.frame1.Controls.Add(cCpnyID)
        Me.frame1.Controls.Add(cBatStatus)
        Me.frame1.Controls.Add(cApplAmt)
        Me.frame1.Controls.Add(cApplyCustID)
        Me.frame1.Controls.Add(cApplyBatch)
        Me.frame1.Controls.Add(cApplInvoice)
        Me.frame1.Controls.Add(cDocDate)
        Me.frame1.Controls.Add(cChkAmt)
        Me.frame1.Controls.Add(cCustID)
        Me.frame1.Controls.Add(spread1)
        Me.frame1.Controls.Add(cNACheckNbr)
        Me.frame1.Controls.Add(lNABatType)
        Me.frame1.Controls.Add(lNABAtch)
        Me.frame1.Controls.Add(lCheck1)
        Me.frame1.Controls.Add(lNAStatus)
        Me.frame1.Controls.Add(lApplDate)
        Me.frame1.Controls.Add(lCheckAmt)
        Me.frame1.Controls.Add(lApplCustID)
        Me.frame1.Controls.Add(lSolCheckNbr)
        Me.frame1.Controls.Add(lSolApplBatch)
        Me.frame1.Controls.Add(lApplInvc)
        Me.frame1.Controls.Add(lCPnyID)
        Me.frame1.Controls.Add(lApplAmt)
        Me.frame1.Controls.Add(lCheckCustID)
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spread1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SAFHelpProvider As System.Windows.Forms.HelpProvider
#End Region

End Class

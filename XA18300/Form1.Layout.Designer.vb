Partial Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbImport = New System.Windows.Forms.Button
        Me.frmNADetail = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cDocDesc = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cbAutoApply = New System.Windows.Forms.Button
        Me.cDocDateD = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cDocType = New Microsoft.Dynamics.SL.Controls.DSLCombo
        Me.cCuryDocBal = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cCuryApplAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cRefNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cNABatNbrD = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.Spread1 = New Microsoft.Dynamics.SL.Controls.DSLGrid
        Me.cCustid1 = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCpnyId1 = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cDueDate = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cCuryDiscBal = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cDiscAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cDiscDate = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cTotApply = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cNewDocBal = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.lNewDocBal = New System.Windows.Forms.Label
        Me.lTotApply = New System.Windows.Forms.Label
        Me.lDiscDate = New System.Windows.Forms.Label
        Me.lDiscAmt = New System.Windows.Forms.Label
        Me.lCuryDiscBal = New System.Windows.Forms.Label
        Me.lDueDate = New System.Windows.Forms.Label
        Me.lCpnyId1 = New System.Windows.Forms.Label
        Me.lDocDateD = New System.Windows.Forms.Label
        Me.lDocType = New System.Windows.Forms.Label
        Me.lCustId1 = New System.Windows.Forms.Label
        Me.lRefNbr = New System.Windows.Forms.Label
        Me.lCuryApplAmt = New System.Windows.Forms.Label
        Me.lCuryDocBal = New System.Windows.Forms.Label
        Me.frmNAHeader = New System.Windows.Forms.GroupBox
        Me.cCashSub = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCashAcct = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.lCashFields = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.SafOption1 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder3 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder2 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder4 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder5 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cSortOrder6 = New Microsoft.Dynamics.SL.Controls.DSLOption
        Me.cPerPost = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cDocDate = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cOrigDocAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cStatus = New Microsoft.Dynamics.SL.Controls.DSLCombo
        Me.cCpnyId = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCustId = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cNABatNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cNARefNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.CApplyTotal = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cUnappliedAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cBatchHandling = New Microsoft.Dynamics.SL.Controls.DSLCombo
        Me.cType_Renamed = New Microsoft.Dynamics.SL.Controls.DSLCombo
        Me.cCMRefNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cDiscTotal = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.lDiscTotal = New System.Windows.Forms.Label
        Me.lFromCust = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lType = New System.Windows.Forms.Label
        Me.lBatchHandling = New System.Windows.Forms.Label
        Me.lUnAppliedAmt = New System.Windows.Forms.Label
        Me.lApplTotal = New System.Windows.Forms.Label
        Me.lNARefNbr = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lDocDate = New System.Windows.Forms.Label
        Me.lOrigDocAmt = New System.Windows.Forms.Label
        Me.lPhone = New System.Windows.Forms.Label
        Me.lName = New System.Windows.Forms.Label
        Me.lNoteMessage = New System.Windows.Forms.Label
        Me.lCustId = New System.Windows.Forms.Label
        Me.lCpnyId = New System.Windows.Forms.Label
        Me.lNABatnbr_2 = New System.Windows.Forms.Label
        Me.lsName = New System.Windows.Forms.Label
        Me.lStatus = New System.Windows.Forms.Label
        Me.lsPhone = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.cbMstrApply = New System.Windows.Forms.Button
        Me.Update1 = New Microsoft.Dynamics.SL.Controls.DSLUpdate
        Me.lNABatnbr = New System.Windows.Forms.Label
        Me.SAFHelpProvider = New System.Windows.Forms.HelpProvider
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cDueDateFilter = New Microsoft.Dynamics.SL.Controls.DSLDate
        Me.cApplyAmtFilter = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.cDocDescFilter = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.frmNADetail.SuspendLayout()
        CType(Me.Spread1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNAHeader.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbImport
        '
        Me.cbImport.Image = My.Resources.Resources.Magnifying_Glass_icon2
        Me.cbImport.Location = New System.Drawing.Point(405, 69)
        Me.cbImport.Name = "cbImport"
        Me.cbImport.Size = New System.Drawing.Size(26, 23)
        Me.cbImport.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.cbImport, "Launch search screen that will  display checks that are available for import.")
        Me.cbImport.UseVisualStyleBackColor = True
        '
        'frmNADetail
        '
        Me.frmNADetail.BackColor = System.Drawing.SystemColors.Control
        Me.frmNADetail.Controls.Add(Me.Label3)
        Me.frmNADetail.Controls.Add(Me.cDocDesc)
        Me.frmNADetail.Controls.Add(Me.cbAutoApply)
        Me.frmNADetail.Controls.Add(Me.cDocDateD)
        Me.frmNADetail.Controls.Add(Me.cDocType)
        Me.frmNADetail.Controls.Add(Me.cCuryDocBal)
        Me.frmNADetail.Controls.Add(Me.cCuryApplAmt)
        Me.frmNADetail.Controls.Add(Me.cRefNbr)
        Me.frmNADetail.Controls.Add(Me.cNABatNbrD)
        Me.frmNADetail.Controls.Add(Me.Spread1)
        Me.frmNADetail.Controls.Add(Me.cCustid1)
        Me.frmNADetail.Controls.Add(Me.cCpnyId1)
        Me.frmNADetail.Controls.Add(Me.cDueDate)
        Me.frmNADetail.Controls.Add(Me.cCuryDiscBal)
        Me.frmNADetail.Controls.Add(Me.cDiscAmt)
        Me.frmNADetail.Controls.Add(Me.cDiscDate)
        Me.frmNADetail.Controls.Add(Me.cTotApply)
        Me.frmNADetail.Controls.Add(Me.cNewDocBal)
        Me.frmNADetail.Controls.Add(Me.lNewDocBal)
        Me.frmNADetail.Controls.Add(Me.lTotApply)
        Me.frmNADetail.Controls.Add(Me.lDiscDate)
        Me.frmNADetail.Controls.Add(Me.lDiscAmt)
        Me.frmNADetail.Controls.Add(Me.lCuryDiscBal)
        Me.frmNADetail.Controls.Add(Me.lDueDate)
        Me.frmNADetail.Controls.Add(Me.lCpnyId1)
        Me.frmNADetail.Controls.Add(Me.lDocDateD)
        Me.frmNADetail.Controls.Add(Me.lDocType)
        Me.frmNADetail.Controls.Add(Me.lCustId1)
        Me.frmNADetail.Controls.Add(Me.lRefNbr)
        Me.frmNADetail.Controls.Add(Me.lCuryApplAmt)
        Me.frmNADetail.Controls.Add(Me.lCuryDocBal)
        Me.frmNADetail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNADetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNADetail.Location = New System.Drawing.Point(0, 372)
        Me.frmNADetail.Name = "frmNADetail"
        Me.frmNADetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNADetail.Size = New System.Drawing.Size(809, 235)
        Me.frmNADetail.TabIndex = 28
        Me.frmNADetail.TabStop = False
        Me.frmNADetail.Text = "All Open Documents for Parent and its Child Customers"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(451, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 17)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Doc Desc:"
        '
        'cDocDesc
        '
        Me.cDocDesc.Default = ""
        Me.cDocDesc.Enabled = False
        Me.cDocDesc.FieldName = """bxdetail.docdesc""; 276; 0; 30"
        Me.cDocDesc.Heading = "Doc Desc"
        Me.cDocDesc.Level = "1"
        Me.cDocDesc.Location = New System.Drawing.Point(519, 104)
        Me.cDocDesc.Mask = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cDocDesc.Name = "cDocDesc"
        Me.cDocDesc.Size = New System.Drawing.Size(217, 21)
        Me.cDocDesc.TabIndex = 77
        Me.cDocDesc.TextLength = 30
        '
        'cbAutoApply
        '
        Me.cbAutoApply.BackColor = System.Drawing.SystemColors.Control
        Me.cbAutoApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAutoApply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAutoApply.Location = New System.Drawing.Point(224, 56)
        Me.cbAutoApply.Name = "cbAutoApply"
        Me.cbAutoApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAutoApply.Size = New System.Drawing.Size(81, 25)
        Me.cbAutoApply.TabIndex = 16
        Me.cbAutoApply.Text = "Pay Document"
        Me.cbAutoApply.UseVisualStyleBackColor = False
        '
        'cDocDateD
        '
        Me.cDocDateD.Enabled = False
        Me.cDocDateD.FieldName = """bxdetail.docdate""; 136; 3; 4"
        Me.cDocDateD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.cDocDateD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cDocDateD.Heading = "Doc Date"
        Me.cDocDateD.Level = "1"
        Me.cDocDateD.Location = New System.Drawing.Point(344, 128)
        Me.cDocDateD.Name = "cDocDateD"
        Me.cDocDateD.Size = New System.Drawing.Size(81, 18)
        Me.cDocDateD.TabIndex = 46
        '
        'cDocType
        '
        Me.cDocType.Default = ""
        Me.cDocType.Enabled = False
        Me.cDocType.FieldName = """bXDetail.DocType""; 140; 0; 2"
        Me.cDocType.Heading = "Doc Type"
        Me.cDocType.Level = "1"
        Me.cDocType.List = "IN;Invoice,DM;Debit Memo,FI;Finance Charge"
        Me.cDocType.Location = New System.Drawing.Point(344, 104)
        Me.cDocType.Name = "cDocType"
        Me.cDocType.Size = New System.Drawing.Size(81, 21)
        Me.cDocType.TabIndex = 44
        '
        'cCuryDocBal
        '
        Me.cCuryDocBal.Default = ""
        Me.cCuryDocBal.Enabled = False
        Me.cCuryDocBal.FieldName = """bxdetail.curydocbal""; 88; 2; 8"
        Me.cCuryDocBal.Heading = "Current Balance"
        Me.cCuryDocBal.Level = "1"
        Me.cCuryDocBal.Location = New System.Drawing.Point(136, 152)
        Me.cCuryDocBal.Max = 999999999999.99
        Me.cCuryDocBal.Min = -999999999999.99
        Me.cCuryDocBal.Name = "cCuryDocBal"
        Me.cCuryDocBal.Size = New System.Drawing.Size(83, 21)
        Me.cCuryDocBal.TabIndex = 21
        Me.cCuryDocBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cCuryApplAmt
        '
        Me.cCuryApplAmt.Default = ""
        Me.cCuryApplAmt.FieldName = """bxdetail.curyapplamt""; 80; 2; 8"
        Me.cCuryApplAmt.Heading = "Apply Amount"
        Me.cCuryApplAmt.Level = "1"
        Me.cCuryApplAmt.Location = New System.Drawing.Point(136, 57)
        Me.cCuryApplAmt.Max = 999999999999.99
        Me.cCuryApplAmt.Min = 0
        Me.cCuryApplAmt.Name = "cCuryApplAmt"
        Me.cCuryApplAmt.Size = New System.Drawing.Size(83, 21)
        Me.cCuryApplAmt.TabIndex = 17
        Me.cCuryApplAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cRefNbr
        '
        Me.cRefNbr.Blankerr = True
        Me.cRefNbr.Default = ""
        Me.cRefNbr.Enabled = False
        Me.cRefNbr.FieldName = """bxdetail.refnbr""; 216; 0; 10"
        Me.cRefNbr.Heading = "Ref Nbr"
        Me.cRefNbr.Level = "1,k"
        Me.cRefNbr.Location = New System.Drawing.Point(136, 32)
        Me.cRefNbr.Mask = "XXXXXXXXXX"
        Me.cRefNbr.Name = "cRefNbr"
        Me.cRefNbr.PV = """"","
        Me.cRefNbr.Size = New System.Drawing.Size(83, 21)
        Me.cRefNbr.TabIndex = 15
        Me.cRefNbr.TextLength = 10
        '
        'cNABatNbrD
        '
        Me.cNABatNbrD.Default = ""
        Me.cNABatNbrD.FieldName = """bxDetail.NABatNbr""; 188; 0; 10"
        Me.cNABatNbrD.Level = "1"
        Me.cNABatNbrD.Location = New System.Drawing.Point(353, 56)
        Me.cNABatNbrD.Mask = "XXXXXXXXXX"
        Me.cNABatNbrD.Name = "cNABatNbrD"
        Me.cNABatNbrD.Size = New System.Drawing.Size(113, 20)
        Me.cNABatNbrD.TabIndex = 24
        Me.cNABatNbrD.TextLength = 10
        Me.cNABatNbrD.Visible = False
        '
        'Spread1
        '
        Me.Spread1.Location = New System.Drawing.Point(328, 8)
        Me.Spread1.Name = "Spread1"
        Me.Spread1.OcxState = CType(resources.GetObject("Spread1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Spread1.Size = New System.Drawing.Size(33, 25)
        Me.Spread1.SetSLDBNav(Me.Spread1, """"",")
        Me.Spread1.TabIndex = 35
        '
        'cCustid1
        '
        Me.cCustid1.Blankerr = True
        Me.cCustid1.Default = ""
        Me.cCustid1.Enabled = False
        Me.cCustid1.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Customer_Id
        Me.cCustid1.FieldName = """bXdetail.custid""; 104; 0; 15"
        Me.cCustid1.Heading = "Customer ID"
        Me.cCustid1.Level = "1"
        Me.cCustid1.Location = New System.Drawing.Point(136, 200)
        Me.cCustid1.Mask = "XXXXXXXXXXXXXXX"
        Me.cCustid1.Name = "cCustid1"
        Me.cCustid1.PV = """Customer_Active"","
        Me.cCustid1.Size = New System.Drawing.Size(83, 21)
        Me.cCustid1.TabIndex = 42
        Me.cCustid1.TextLength = 15
        '
        'cCpnyId1
        '
        Me.cCpnyId1.Blankerr = True
        Me.cCpnyId1.Default = ""
        Me.cCpnyId1.Enabled = False
        Me.cCpnyId1.FieldName = """bXdetail.cpnyid""; 20; 0; 10"
        Me.cCpnyId1.Heading = "Company Id"
        Me.cCpnyId1.Level = "1"
        Me.cCpnyId1.Location = New System.Drawing.Point(344, 200)
        Me.cCpnyId1.Mask = "XXXXXXXXXX"
        Me.cCpnyId1.Name = "cCpnyId1"
        Me.cCpnyId1.PV = """"","
        Me.cCpnyId1.Size = New System.Drawing.Size(83, 21)
        Me.cCpnyId1.TabIndex = 49
        Me.cCpnyId1.TextLength = 10
        '
        'cDueDate
        '
        Me.cDueDate.Enabled = False
        Me.cDueDate.FieldName = """bxdetail.duedate""; 144; 3; 4"
        Me.cDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.cDueDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cDueDate.Heading = "Due Date"
        Me.cDueDate.Level = "1"
        Me.cDueDate.Location = New System.Drawing.Point(344, 176)
        Me.cDueDate.Name = "cDueDate"
        Me.cDueDate.Size = New System.Drawing.Size(81, 18)
        Me.cDueDate.TabIndex = 47
        '
        'cCuryDiscBal
        '
        Me.cCuryDiscBal.Default = ""
        Me.cCuryDiscBal.Enabled = False
        Me.cCuryDiscBal.FieldName = """bxdetail.curydiscbal""; 240; 2; 8"
        Me.cCuryDiscBal.Heading = "Discount Balance"
        Me.cCuryDiscBal.Level = "1"
        Me.cCuryDiscBal.Location = New System.Drawing.Point(136, 176)
        Me.cCuryDiscBal.Max = 999999999999.99
        Me.cCuryDiscBal.Min = -999999999999.99
        Me.cCuryDiscBal.Name = "cCuryDiscBal"
        Me.cCuryDiscBal.Size = New System.Drawing.Size(83, 21)
        Me.cCuryDiscBal.TabIndex = 22
        Me.cCuryDiscBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cDiscAmt
        '
        Me.cDiscAmt.Default = ""
        Me.cDiscAmt.FieldName = """bxdetail.DiscAmt""; 248; 2; 8"
        Me.cDiscAmt.Heading = "Cash Disc"
        Me.cDiscAmt.Level = "1"
        Me.cDiscAmt.Location = New System.Drawing.Point(136, 81)
        Me.cDiscAmt.Max = 999999999999.99
        Me.cDiscAmt.Min = 0
        Me.cDiscAmt.Name = "cDiscAmt"
        Me.cDiscAmt.Size = New System.Drawing.Size(83, 21)
        Me.cDiscAmt.TabIndex = 18
        Me.cDiscAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cDiscDate
        '
        Me.cDiscDate.Enabled = False
        Me.cDiscDate.FieldName = """bxdetail.discdate""; 256; 3; 4"
        Me.cDiscDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.cDiscDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cDiscDate.Heading = "Disc Date"
        Me.cDiscDate.Level = "1"
        Me.cDiscDate.Location = New System.Drawing.Point(344, 152)
        Me.cDiscDate.Name = "cDiscDate"
        Me.cDiscDate.Size = New System.Drawing.Size(81, 18)
        Me.cDiscDate.TabIndex = 71
        '
        'cTotApply
        '
        Me.cTotApply.Default = ""
        Me.cTotApply.Enabled = False
        Me.cTotApply.FieldName = """bxdetail.TotApply""; 260; 2; 8"
        Me.cTotApply.Heading = "Apply Total"
        Me.cTotApply.Level = "1"
        Me.cTotApply.Location = New System.Drawing.Point(136, 104)
        Me.cTotApply.Max = 999999999999.99
        Me.cTotApply.Min = -999999999999.99
        Me.cTotApply.Name = "cTotApply"
        Me.cTotApply.Size = New System.Drawing.Size(83, 21)
        Me.cTotApply.TabIndex = 19
        Me.cTotApply.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cNewDocBal
        '
        Me.cNewDocBal.Default = ""
        Me.cNewDocBal.Enabled = False
        Me.cNewDocBal.FieldName = """bxdetail.NewDocBal""; 268; 2; 8"
        Me.cNewDocBal.Heading = "Balance"
        Me.cNewDocBal.Level = "1"
        Me.cNewDocBal.Location = New System.Drawing.Point(136, 128)
        Me.cNewDocBal.Max = 999999999999.99
        Me.cNewDocBal.Min = -999999999999.99
        Me.cNewDocBal.Name = "cNewDocBal"
        Me.cNewDocBal.Size = New System.Drawing.Size(83, 21)
        Me.cNewDocBal.TabIndex = 20
        Me.cNewDocBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lNewDocBal
        '
        Me.lNewDocBal.AutoSize = True
        Me.lNewDocBal.BackColor = System.Drawing.SystemColors.Control
        Me.lNewDocBal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNewDocBal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNewDocBal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNewDocBal.Location = New System.Drawing.Point(16, 128)
        Me.lNewDocBal.Name = "lNewDocBal"
        Me.lNewDocBal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNewDocBal.Size = New System.Drawing.Size(54, 13)
        Me.lNewDocBal.TabIndex = 76
        Me.lNewDocBal.Tag = "bXREQD.QtyIssued"
        Me.lNewDocBal.Text = "Balance:"
        '
        'lTotApply
        '
        Me.lTotApply.AutoSize = True
        Me.lTotApply.BackColor = System.Drawing.SystemColors.Control
        Me.lTotApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.lTotApply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTotApply.Location = New System.Drawing.Point(16, 104)
        Me.lTotApply.Name = "lTotApply"
        Me.lTotApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lTotApply.Size = New System.Drawing.Size(74, 13)
        Me.lTotApply.TabIndex = 73
        Me.lTotApply.Tag = "bXREQD.QtyIssued"
        Me.lTotApply.Text = "Apply Total:"
        '
        'lDiscDate
        '
        Me.lDiscDate.AutoSize = True
        Me.lDiscDate.BackColor = System.Drawing.SystemColors.Control
        Me.lDiscDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDiscDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDiscDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDiscDate.Location = New System.Drawing.Point(232, 152)
        Me.lDiscDate.Name = "lDiscDate"
        Me.lDiscDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDiscDate.Size = New System.Drawing.Size(89, 13)
        Me.lDiscDate.TabIndex = 72
        Me.lDiscDate.Tag = "bXREQH.ProjectID"
        Me.lDiscDate.Text = "Discount Date:"
        '
        'lDiscAmt
        '
        Me.lDiscAmt.AutoSize = True
        Me.lDiscAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lDiscAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDiscAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDiscAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDiscAmt.Location = New System.Drawing.Point(16, 80)
        Me.lDiscAmt.Name = "lDiscAmt"
        Me.lDiscAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDiscAmt.Size = New System.Drawing.Size(63, 13)
        Me.lDiscAmt.TabIndex = 70
        Me.lDiscAmt.Tag = "bXREQD.QtyOrd"
        Me.lDiscAmt.Text = "Cash Disc:"
        '
        'lCuryDiscBal
        '
        Me.lCuryDiscBal.AutoSize = True
        Me.lCuryDiscBal.BackColor = System.Drawing.SystemColors.Control
        Me.lCuryDiscBal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCuryDiscBal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCuryDiscBal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCuryDiscBal.Location = New System.Drawing.Point(16, 176)
        Me.lCuryDiscBal.Name = "lCuryDiscBal"
        Me.lCuryDiscBal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCuryDiscBal.Size = New System.Drawing.Size(106, 13)
        Me.lCuryDiscBal.TabIndex = 69
        Me.lCuryDiscBal.Tag = "bXREQD.QtyIssued"
        Me.lCuryDiscBal.Text = "Discount Balance:"
        '
        'lDueDate
        '
        Me.lDueDate.AutoSize = True
        Me.lDueDate.BackColor = System.Drawing.SystemColors.Control
        Me.lDueDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDueDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDueDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDueDate.Location = New System.Drawing.Point(232, 176)
        Me.lDueDate.Name = "lDueDate"
        Me.lDueDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDueDate.Size = New System.Drawing.Size(62, 13)
        Me.lDueDate.TabIndex = 64
        Me.lDueDate.Tag = "bXREQH.ProjectID"
        Me.lDueDate.Text = "Due Date:"
        '
        'lCpnyId1
        '
        Me.lCpnyId1.AutoSize = True
        Me.lCpnyId1.BackColor = System.Drawing.SystemColors.Control
        Me.lCpnyId1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCpnyId1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCpnyId1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCpnyId1.Location = New System.Drawing.Point(234, 200)
        Me.lCpnyId1.Name = "lCpnyId1"
        Me.lCpnyId1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCpnyId1.Size = New System.Drawing.Size(79, 13)
        Me.lCpnyId1.TabIndex = 50
        Me.lCpnyId1.Tag = "bXREQH.ProjectID"
        Me.lCpnyId1.Text = "Company ID:"
        '
        'lDocDateD
        '
        Me.lDocDateD.AutoSize = True
        Me.lDocDateD.BackColor = System.Drawing.SystemColors.Control
        Me.lDocDateD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDocDateD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDocDateD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDocDateD.Location = New System.Drawing.Point(232, 128)
        Me.lDocDateD.Name = "lDocDateD"
        Me.lDocDateD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDocDateD.Size = New System.Drawing.Size(98, 13)
        Me.lDocDateD.TabIndex = 48
        Me.lDocDateD.Tag = "bXREQH.ProjectID"
        Me.lDocDateD.Text = "Document Date:"
        '
        'lDocType
        '
        Me.lDocType.AutoSize = True
        Me.lDocType.BackColor = System.Drawing.SystemColors.Control
        Me.lDocType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDocType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDocType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDocType.Location = New System.Drawing.Point(232, 104)
        Me.lDocType.Name = "lDocType"
        Me.lDocType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDocType.Size = New System.Drawing.Size(99, 13)
        Me.lDocType.TabIndex = 45
        Me.lDocType.Tag = "bXREQH.ProjectID"
        Me.lDocType.Text = "Document Type:"
        '
        'lCustId1
        '
        Me.lCustId1.AutoSize = True
        Me.lCustId1.BackColor = System.Drawing.SystemColors.Control
        Me.lCustId1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCustId1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustId1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCustId1.Location = New System.Drawing.Point(16, 200)
        Me.lCustId1.Name = "lCustId1"
        Me.lCustId1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCustId1.Size = New System.Drawing.Size(81, 13)
        Me.lCustId1.TabIndex = 43
        Me.lCustId1.Tag = "bXREQH.ProjectID"
        Me.lCustId1.Text = "Customer ID:"
        '
        'lRefNbr
        '
        Me.lRefNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lRefNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lRefNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lRefNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lRefNbr.Location = New System.Drawing.Point(16, 32)
        Me.lRefNbr.Name = "lRefNbr"
        Me.lRefNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lRefNbr.Size = New System.Drawing.Size(73, 17)
        Me.lRefNbr.TabIndex = 33
        Me.lRefNbr.Text = "Ref Nbr:"
        '
        'lCuryApplAmt
        '
        Me.lCuryApplAmt.AutoSize = True
        Me.lCuryApplAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lCuryApplAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCuryApplAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCuryApplAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCuryApplAmt.Location = New System.Drawing.Point(16, 56)
        Me.lCuryApplAmt.Name = "lCuryApplAmt"
        Me.lCuryApplAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCuryApplAmt.Size = New System.Drawing.Size(90, 13)
        Me.lCuryApplAmt.TabIndex = 31
        Me.lCuryApplAmt.Tag = "bXREQD.QtyOrd"
        Me.lCuryApplAmt.Text = "Apply Amount:"
        '
        'lCuryDocBal
        '
        Me.lCuryDocBal.AutoSize = True
        Me.lCuryDocBal.BackColor = System.Drawing.SystemColors.Control
        Me.lCuryDocBal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCuryDocBal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCuryDocBal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCuryDocBal.Location = New System.Drawing.Point(16, 152)
        Me.lCuryDocBal.Name = "lCuryDocBal"
        Me.lCuryDocBal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCuryDocBal.Size = New System.Drawing.Size(115, 13)
        Me.lCuryDocBal.TabIndex = 32
        Me.lCuryDocBal.Tag = "bXREQD.QtyIssued"
        Me.lCuryDocBal.Text = "Document Balance:"
        '
        'frmNAHeader
        '
        Me.frmNAHeader.BackColor = System.Drawing.SystemColors.Control
        Me.frmNAHeader.Controls.Add(Me.cbImport)
        Me.frmNAHeader.Controls.Add(Me.cCashSub)
        Me.frmNAHeader.Controls.Add(Me.cCashAcct)
        Me.frmNAHeader.Controls.Add(Me.lCashFields)
        Me.frmNAHeader.Controls.Add(Me.Frame1)
        Me.frmNAHeader.Controls.Add(Me.cPerPost)
        Me.frmNAHeader.Controls.Add(Me.cDocDate)
        Me.frmNAHeader.Controls.Add(Me.cOrigDocAmt)
        Me.frmNAHeader.Controls.Add(Me.cStatus)
        Me.frmNAHeader.Controls.Add(Me.cCpnyId)
        Me.frmNAHeader.Controls.Add(Me.cCustId)
        Me.frmNAHeader.Controls.Add(Me.cNABatNbr)
        Me.frmNAHeader.Controls.Add(Me.cNARefNbr)
        Me.frmNAHeader.Controls.Add(Me.CApplyTotal)
        Me.frmNAHeader.Controls.Add(Me.cUnappliedAmt)
        Me.frmNAHeader.Controls.Add(Me.cBatchHandling)
        Me.frmNAHeader.Controls.Add(Me.cType_Renamed)
        Me.frmNAHeader.Controls.Add(Me.cCMRefNbr)
        Me.frmNAHeader.Controls.Add(Me.cDiscTotal)
        Me.frmNAHeader.Controls.Add(Me.lDiscTotal)
        Me.frmNAHeader.Controls.Add(Me.lFromCust)
        Me.frmNAHeader.Controls.Add(Me.Label2)
        Me.frmNAHeader.Controls.Add(Me.lType)
        Me.frmNAHeader.Controls.Add(Me.lBatchHandling)
        Me.frmNAHeader.Controls.Add(Me.lUnAppliedAmt)
        Me.frmNAHeader.Controls.Add(Me.lApplTotal)
        Me.frmNAHeader.Controls.Add(Me.lNARefNbr)
        Me.frmNAHeader.Controls.Add(Me.Label1)
        Me.frmNAHeader.Controls.Add(Me.lDocDate)
        Me.frmNAHeader.Controls.Add(Me.lOrigDocAmt)
        Me.frmNAHeader.Controls.Add(Me.lPhone)
        Me.frmNAHeader.Controls.Add(Me.lName)
        Me.frmNAHeader.Controls.Add(Me.lNoteMessage)
        Me.frmNAHeader.Controls.Add(Me.lCustId)
        Me.frmNAHeader.Controls.Add(Me.lCpnyId)
        Me.frmNAHeader.Controls.Add(Me.lNABatnbr_2)
        Me.frmNAHeader.Controls.Add(Me.lsName)
        Me.frmNAHeader.Controls.Add(Me.lStatus)
        Me.frmNAHeader.Controls.Add(Me.lsPhone)
        Me.frmNAHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNAHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNAHeader.Location = New System.Drawing.Point(0, 8)
        Me.frmNAHeader.Name = "frmNAHeader"
        Me.frmNAHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNAHeader.Size = New System.Drawing.Size(809, 248)
        Me.frmNAHeader.TabIndex = 23
        Me.frmNAHeader.TabStop = False
        Me.frmNAHeader.Text = "Batch"
        '
        'cCashSub
        '
        Me.cCashSub.Blankerr = True
        Me.cCashSub.Default = "0; ""barsetup.chksub""; 0; 0; 0"
        Me.cCashSub.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Subacct
        Me.cCashSub.FieldName = """bxnaheader.cashsub""; 0; 0; 0"
        Me.cCashSub.Location = New System.Drawing.Point(518, 215)
        Me.cCashSub.Mask = "999999999999999999999999"
        Me.cCashSub.Name = "cCashSub"
        Me.cCashSub.PV = """subacct_sub_active"","
        Me.cCashSub.Size = New System.Drawing.Size(135, 21)
        Me.cCashSub.TabIndex = 16
        Me.cCashSub.TextLength = 24
        '
        'cCashAcct
        '
        Me.cCashAcct.Blankerr = True
        Me.cCashAcct.Default = "0; ""barsetup.chkacct""; 0; 0; 0"
        Me.cCashAcct.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Account_Id
        Me.cCashAcct.FieldName = """bxnaheader.cashacct""; 0; 0; 0"
        Me.cCashAcct.Location = New System.Drawing.Point(432, 215)
        Me.cCashAcct.Mask = "9999999999"
        Me.cCashAcct.Name = "cCashAcct"
        Me.cCashAcct.PV = """Account_Active"","
        Me.cCashAcct.Size = New System.Drawing.Size(83, 21)
        Me.cCashAcct.TabIndex = 15
        Me.cCashAcct.TextLength = 10
        '
        'lCashFields
        '
        Me.lCashFields.AutoSize = True
        Me.lCashFields.BackColor = System.Drawing.SystemColors.Control
        Me.lCashFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCashFields.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCashFields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCashFields.Location = New System.Drawing.Point(313, 216)
        Me.lCashFields.Name = "lCashFields"
        Me.lCashFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCashFields.Size = New System.Drawing.Size(92, 13)
        Me.lCashFields.TabIndex = 77
        Me.lCashFields.Tag = "bXREQH.Phone"
        Me.lCashFields.Text = "Cash Acct/Sub:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.SafOption1)
        Me.Frame1.Controls.Add(Me.cSortOrder3)
        Me.Frame1.Controls.Add(Me.cSortOrder2)
        Me.Frame1.Controls.Add(Me.cSortOrder)
        Me.Frame1.Controls.Add(Me.cSortOrder4)
        Me.Frame1.Controls.Add(Me.cSortOrder5)
        Me.Frame1.Controls.Add(Me.cSortOrder6)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(560, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(241, 137)
        Me.Frame1.TabIndex = 58
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Customer Sort Order"
        '
        'SafOption1
        '
        Me.SafOption1.Default = ""
        Me.SafOption1.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.SafOption1.Location = New System.Drawing.Point(8, 93)
        Me.SafOption1.Name = "SafOption1"
        Me.SafOption1.Size = New System.Drawing.Size(97, 25)
        Me.SafOption1.TabIndex = 76
        Me.SafOption1.Text = "By Doc Desc"
        Me.SafOption1.TrueText = "Z"
        '
        'cSortOrder3
        '
        Me.cSortOrder3.Default = ""
        Me.cSortOrder3.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder3.Location = New System.Drawing.Point(8, 68)
        Me.cSortOrder3.Name = "cSortOrder3"
        Me.cSortOrder3.Size = New System.Drawing.Size(129, 25)
        Me.cSortOrder3.TabIndex = 61
        Me.cSortOrder3.Text = "By Cust/Doc Type"
        Me.cSortOrder3.TrueText = "T"
        '
        'cSortOrder2
        '
        Me.cSortOrder2.Default = ""
        Me.cSortOrder2.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder2.Location = New System.Drawing.Point(8, 46)
        Me.cSortOrder2.Name = "cSortOrder2"
        Me.cSortOrder2.Size = New System.Drawing.Size(121, 25)
        Me.cSortOrder2.TabIndex = 60
        Me.cSortOrder2.Text = "By Cust/RefNbr"
        Me.cSortOrder2.TrueText = "R"
        '
        'cSortOrder
        '
        Me.cSortOrder.Default = "0; ""barsetup.pasortdflt""; 0; 0; 0"
        Me.cSortOrder.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder.Location = New System.Drawing.Point(8, 24)
        Me.cSortOrder.Name = "cSortOrder"
        Me.cSortOrder.Size = New System.Drawing.Size(129, 19)
        Me.cSortOrder.TabIndex = 59
        Me.cSortOrder.Text = "By Cust/Due Date"
        Me.cSortOrder.TrueText = "D"
        '
        'cSortOrder4
        '
        Me.cSortOrder4.Default = ""
        Me.cSortOrder4.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder4.Location = New System.Drawing.Point(138, 24)
        Me.cSortOrder4.Name = "cSortOrder4"
        Me.cSortOrder4.Size = New System.Drawing.Size(97, 25)
        Me.cSortOrder4.TabIndex = 62
        Me.cSortOrder4.Text = "By Due Date"
        Me.cSortOrder4.TrueText = "A"
        '
        'cSortOrder5
        '
        Me.cSortOrder5.Default = ""
        Me.cSortOrder5.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder5.Location = New System.Drawing.Point(138, 46)
        Me.cSortOrder5.Name = "cSortOrder5"
        Me.cSortOrder5.Size = New System.Drawing.Size(89, 25)
        Me.cSortOrder5.TabIndex = 63
        Me.cSortOrder5.Text = "By RefNbr"
        Me.cSortOrder5.TrueText = "F"
        '
        'cSortOrder6
        '
        Me.cSortOrder6.Default = ""
        Me.cSortOrder6.FieldName = """bxheader.sortorder""; 20; 0; 1"
        Me.cSortOrder6.Location = New System.Drawing.Point(138, 69)
        Me.cSortOrder6.Name = "cSortOrder6"
        Me.cSortOrder6.Size = New System.Drawing.Size(97, 25)
        Me.cSortOrder6.TabIndex = 75
        Me.cSortOrder6.Text = "By Doc Type"
        Me.cSortOrder6.TrueText = "C"
        '
        'cPerPost
        '
        Me.cPerPost.Blankerr = True
        Me.cPerPost.Default = "0; ""barsetup.currpernbr""; 0; 0; 0"
        Me.cPerPost.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Period_Id
        Me.cPerPost.FieldName = """bxnaheader.perpost""; 0; 0; 0"
        Me.cPerPost.Location = New System.Drawing.Point(640, 166)
        Me.cPerPost.Name = "cPerPost"
        Me.cPerPost.Size = New System.Drawing.Size(83, 21)
        Me.cPerPost.TabIndex = 13
        Me.cPerPost.TextLength = 0
        '
        'cDocDate
        '
        Me.cDocDate.Default = "0; ""bpes.today""; 0; 0; 0"
        Me.cDocDate.FieldName = """bxnaheader.docdate""; 0; 0; 0"
        Me.cDocDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.cDocDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cDocDate.Location = New System.Drawing.Point(432, 189)
        Me.cDocDate.Name = "cDocDate"
        Me.cDocDate.Size = New System.Drawing.Size(111, 18)
        Me.cDocDate.TabIndex = 12
        '
        'cOrigDocAmt
        '
        Me.cOrigDocAmt.Default = ""
        Me.cOrigDocAmt.FieldName = """bxnaheader.origdocamt""; 0; 0; 0"
        Me.cOrigDocAmt.Heading = "Payment Amount"
        Me.cOrigDocAmt.Location = New System.Drawing.Point(432, 93)
        Me.cOrigDocAmt.Min = 0
        Me.cOrigDocAmt.Name = "cOrigDocAmt"
        Me.cOrigDocAmt.Size = New System.Drawing.Size(111, 21)
        Me.cOrigDocAmt.TabIndex = 11
        Me.cOrigDocAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cStatus
        '
        Me.cStatus.Default = "0; ""O""; 0; 127; 0"
        Me.cStatus.Enabled = False
        Me.cStatus.FieldName = """bxnaheader.status""; 0; 0; 0"
        Me.cStatus.List = "O;Open,P;Partially Released,C;Closed"
        Me.cStatus.Location = New System.Drawing.Point(432, 43)
        Me.cStatus.Name = "cStatus"
        Me.cStatus.Size = New System.Drawing.Size(110, 21)
        Me.cStatus.TabIndex = 9
        '
        'cCpnyId
        '
        Me.cCpnyId.Blankerr = True
        Me.cCpnyId.Default = "0; ""bpes.cpnyid""; 0; 0; 0"
        Me.cCpnyId.Enabled = False
        Me.cCpnyId.FieldName = """bxnaheader.CpnyId""; 0; 0; 0"
        Me.cCpnyId.Heading = "Company Id"
        Me.cCpnyId.Location = New System.Drawing.Point(641, 189)
        Me.cCpnyId.Mask = "XXXXXXXXXX"
        Me.cCpnyId.Name = "cCpnyId"
        Me.cCpnyId.Size = New System.Drawing.Size(83, 21)
        Me.cCpnyId.TabIndex = 14
        Me.cCpnyId.TextLength = 10
        '
        'cCustId
        '
        Me.cCustId.Blankerr = True
        Me.cCustId.Default = ""
        Me.cCustId.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Customer_Id
        Me.cCustId.FieldName = """bXNAHeader.custid""; 0; 0; 0"
        Me.cCustId.Heading = "Customer Id"
        Me.cCustId.Location = New System.Drawing.Point(137, 69)
        Me.cCustId.Mask = "XXXXXXXXXXXXXXX"
        Me.cCustId.Name = "cCustId"
        Me.cCustId.PV = """XNACustomerList"","
        Me.cCustId.Size = New System.Drawing.Size(131, 21)
        Me.cCustId.TabIndex = 7
        Me.cCustId.TextLength = 15
        '
        'cNABatNbr
        '
        Me.cNABatNbr.DBNav = """xNAHeader_all"", ""bpes.cpnyid""; 0; 0; 0; 0,"
        Me.cNABatNbr.Default = ""
        Me.cNABatNbr.FieldName = """bXnaheader.NABatNBr""; 0; 0; 0"
        Me.cNABatNbr.Heading = "Batch Number"
        Me.cNABatNbr.Level = "0,k"
        Me.cNABatNbr.Location = New System.Drawing.Point(136, 16)
        Me.cNABatNbr.Mask = "9999999999"
        Me.cNABatNbr.Name = "cNABatNbr"
        Me.cNABatNbr.PV = """xNAHeader_all"", ""bpes.cpnyid""; 0; 0; 0; 0,"
        Me.cNABatNbr.Size = New System.Drawing.Size(131, 21)
        Me.cNABatNbr.TabIndex = 5
        Me.cNABatNbr.TextLength = 10
        '
        'cNARefNbr
        '
        Me.cNARefNbr.Blankerr = True
        Me.cNARefNbr.Default = ""
        Me.cNARefNbr.FieldName = """bxnaheader.refnbr""; 0; 0; 0"
        Me.cNARefNbr.Heading = "Ref Nbr"
        Me.cNARefNbr.Location = New System.Drawing.Point(432, 69)
        Me.cNARefNbr.Mask = "UUUUUUUUUU"
        Me.cNARefNbr.Name = "cNARefNbr"
        Me.cNARefNbr.PV = """"","
        Me.cNARefNbr.Size = New System.Drawing.Size(111, 21)
        Me.cNARefNbr.TabIndex = 10
        Me.cNARefNbr.TextLength = 10
        '
        'CApplyTotal
        '
        Me.CApplyTotal.Default = ""
        Me.CApplyTotal.Enabled = False
        Me.CApplyTotal.FieldName = """bxheader.ApplyTotal""; 0; 2; 8"
        Me.CApplyTotal.Level = ""
        Me.CApplyTotal.Location = New System.Drawing.Point(432, 117)
        Me.CApplyTotal.Name = "CApplyTotal"
        Me.CApplyTotal.Size = New System.Drawing.Size(111, 21)
        Me.CApplyTotal.TabIndex = 51
        Me.CApplyTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CApplyTotal.Trigger = "bXdetail.CuryApplAmt;c;i"
        '
        'cUnappliedAmt
        '
        Me.cUnappliedAmt.Default = ""
        Me.cUnappliedAmt.Enabled = False
        Me.cUnappliedAmt.FieldName = """bxheader.UnAppliedAmt""; 12; 2; 8"
        Me.cUnappliedAmt.Level = ""
        Me.cUnappliedAmt.Location = New System.Drawing.Point(432, 141)
        Me.cUnappliedAmt.Name = "cUnappliedAmt"
        Me.cUnappliedAmt.Size = New System.Drawing.Size(111, 21)
        Me.cUnappliedAmt.TabIndex = 54
        Me.cUnappliedAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cBatchHandling
        '
        Me.cBatchHandling.Default = "0; ""H""; 0; 127; 0"
        Me.cBatchHandling.FieldName = """bxheader.batchhandling""; 8; 0; 1"
        Me.cBatchHandling.List = "H;Hold,R;Release Now,N;No Action"
        Me.cBatchHandling.Location = New System.Drawing.Point(432, 16)
        Me.cBatchHandling.Name = "cBatchHandling"
        Me.cBatchHandling.Size = New System.Drawing.Size(110, 21)
        Me.cBatchHandling.TabIndex = 56
        '
        'cType_Renamed
        '
        Me.cType_Renamed.Default = "0; ""NP""; 0; 127; 0"
        Me.cType_Renamed.FieldName = """bxnaheader.trantype""; 0; 0; 0"
        Me.cType_Renamed.List = "NP;New Payment,CM;Credit Memo,PA;Payment,PP;Prepayment"
        Me.cType_Renamed.Location = New System.Drawing.Point(136, 43)
        Me.cType_Renamed.Name = "cType_Renamed"
        Me.cType_Renamed.Size = New System.Drawing.Size(134, 21)
        Me.cType_Renamed.TabIndex = 6
        '
        'cCMRefNbr
        '
        Me.cCMRefNbr.Default = ""
        Me.cCMRefNbr.FieldName = """bxnaheader.refnbrtoapply""; 0; 0; 0"
        Me.cCMRefNbr.Heading = "Ref Nbr"
        Me.cCMRefNbr.Location = New System.Drawing.Point(136, 152)
        Me.cCMRefNbr.Mask = "XXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cCMRefNbr.Name = "cCMRefNbr"
        Me.cCMRefNbr.PV = """"","
        Me.cCMRefNbr.Size = New System.Drawing.Size(135, 21)
        Me.cCMRefNbr.TabIndex = 8
        Me.cCMRefNbr.TextLength = 28
        '
        'cDiscTotal
        '
        Me.cDiscTotal.Default = ""
        Me.cDiscTotal.Enabled = False
        Me.cDiscTotal.FieldName = """bxheader.DiscTotal""; 24; 2; 8"
        Me.cDiscTotal.Level = ""
        Me.cDiscTotal.Location = New System.Drawing.Point(432, 166)
        Me.cDiscTotal.Name = "cDiscTotal"
        Me.cDiscTotal.Size = New System.Drawing.Size(111, 21)
        Me.cDiscTotal.TabIndex = 52
        Me.cDiscTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cDiscTotal.Trigger = "bXdetail.DiscAmt;c;i"
        '
        'lDiscTotal
        '
        Me.lDiscTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lDiscTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDiscTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDiscTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDiscTotal.Location = New System.Drawing.Point(313, 168)
        Me.lDiscTotal.Name = "lDiscTotal"
        Me.lDiscTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDiscTotal.Size = New System.Drawing.Size(103, 20)
        Me.lDiscTotal.TabIndex = 74
        Me.lDiscTotal.Text = "Total Discount:"
        '
        'lFromCust
        '
        Me.lFromCust.BackColor = System.Drawing.SystemColors.Control
        Me.lFromCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.lFromCust.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFromCust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lFromCust.Location = New System.Drawing.Point(137, 185)
        Me.lFromCust.Name = "lFromCust"
        Me.lFromCust.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lFromCust.Size = New System.Drawing.Size(137, 11)
        Me.lFromCust.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Ref Nbr to Apply:"
        '
        'lType
        '
        Me.lType.AutoSize = True
        Me.lType.BackColor = System.Drawing.SystemColors.Control
        Me.lType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lType.Location = New System.Drawing.Point(16, 43)
        Me.lType.Name = "lType"
        Me.lType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lType.Size = New System.Drawing.Size(38, 13)
        Me.lType.TabIndex = 65
        Me.lType.Text = "Type:"
        '
        'lBatchHandling
        '
        Me.lBatchHandling.AutoSize = True
        Me.lBatchHandling.BackColor = System.Drawing.SystemColors.Control
        Me.lBatchHandling.Cursor = System.Windows.Forms.Cursors.Default
        Me.lBatchHandling.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBatchHandling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lBatchHandling.Location = New System.Drawing.Point(313, 20)
        Me.lBatchHandling.Name = "lBatchHandling"
        Me.lBatchHandling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lBatchHandling.Size = New System.Drawing.Size(94, 13)
        Me.lBatchHandling.TabIndex = 57
        Me.lBatchHandling.Tag = "bXREQH.Status"
        Me.lBatchHandling.Text = "Batch Handling:"
        '
        'lUnAppliedAmt
        '
        Me.lUnAppliedAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lUnAppliedAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lUnAppliedAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lUnAppliedAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lUnAppliedAmt.Location = New System.Drawing.Point(313, 143)
        Me.lUnAppliedAmt.Name = "lUnAppliedAmt"
        Me.lUnAppliedAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lUnAppliedAmt.Size = New System.Drawing.Size(103, 20)
        Me.lUnAppliedAmt.TabIndex = 55
        Me.lUnAppliedAmt.Text = "Unapplied Amt:"
        '
        'lApplTotal
        '
        Me.lApplTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lApplTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lApplTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lApplTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lApplTotal.Location = New System.Drawing.Point(313, 120)
        Me.lApplTotal.Name = "lApplTotal"
        Me.lApplTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lApplTotal.Size = New System.Drawing.Size(103, 20)
        Me.lApplTotal.TabIndex = 53
        Me.lApplTotal.Text = "Total Applied:"
        '
        'lNARefNbr
        '
        Me.lNARefNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lNARefNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNARefNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNARefNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNARefNbr.Location = New System.Drawing.Point(313, 70)
        Me.lNARefNbr.Name = "lNARefNbr"
        Me.lNARefNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNARefNbr.Size = New System.Drawing.Size(94, 17)
        Me.lNARefNbr.TabIndex = 41
        Me.lNARefNbr.Text = "Check/Ref Nbr:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(560, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Period Post:"
        '
        'lDocDate
        '
        Me.lDocDate.BackColor = System.Drawing.SystemColors.Control
        Me.lDocDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lDocDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDocDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDocDate.Location = New System.Drawing.Point(313, 190)
        Me.lDocDate.Name = "lDocDate"
        Me.lDocDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lDocDate.Size = New System.Drawing.Size(81, 21)
        Me.lDocDate.TabIndex = 39
        Me.lDocDate.Text = "Doc Date:"
        '
        'lOrigDocAmt
        '
        Me.lOrigDocAmt.BackColor = System.Drawing.SystemColors.Control
        Me.lOrigDocAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lOrigDocAmt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lOrigDocAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lOrigDocAmt.Location = New System.Drawing.Point(313, 95)
        Me.lOrigDocAmt.Name = "lOrigDocAmt"
        Me.lOrigDocAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lOrigDocAmt.Size = New System.Drawing.Size(137, 17)
        Me.lOrigDocAmt.TabIndex = 38
        Me.lOrigDocAmt.Text = "Payment Amt:"
        '
        'lPhone
        '
        Me.lPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lPhone.Location = New System.Drawing.Point(134, 123)
        Me.lPhone.Name = "lPhone"
        Me.lPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPhone.Size = New System.Drawing.Size(171, 17)
        Me.lPhone.TabIndex = 37
        '
        'lName
        '
        Me.lName.BackColor = System.Drawing.SystemColors.Control
        Me.lName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lName.Location = New System.Drawing.Point(134, 99)
        Me.lName.Name = "lName"
        Me.lName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lName.Size = New System.Drawing.Size(171, 17)
        Me.lName.TabIndex = 36
        '
        'lNoteMessage
        '
        Me.lNoteMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lNoteMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNoteMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNoteMessage.ForeColor = System.Drawing.Color.Blue
        Me.lNoteMessage.Location = New System.Drawing.Point(600, 376)
        Me.lNoteMessage.Name = "lNoteMessage"
        Me.lNoteMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNoteMessage.Size = New System.Drawing.Size(73, 17)
        Me.lNoteMessage.TabIndex = 30
        '
        'lCustId
        '
        Me.lCustId.AutoSize = True
        Me.lCustId.BackColor = System.Drawing.SystemColors.Control
        Me.lCustId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCustId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCustId.Location = New System.Drawing.Point(16, 69)
        Me.lCustId.Name = "lCustId"
        Me.lCustId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCustId.Size = New System.Drawing.Size(81, 13)
        Me.lCustId.TabIndex = 2
        Me.lCustId.Tag = "bXREQH.ProjectID"
        Me.lCustId.Text = "Customer ID:"
        '
        'lCpnyId
        '
        Me.lCpnyId.AutoSize = True
        Me.lCpnyId.BackColor = System.Drawing.SystemColors.Control
        Me.lCpnyId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCpnyId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCpnyId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCpnyId.Location = New System.Drawing.Point(560, 192)
        Me.lCpnyId.Name = "lCpnyId"
        Me.lCpnyId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCpnyId.Size = New System.Drawing.Size(79, 13)
        Me.lCpnyId.TabIndex = 29
        Me.lCpnyId.Tag = "bXREQH.CpnyId"
        Me.lCpnyId.Text = "Company ID:"
        '
        'lNABatnbr_2
        '
        Me.lNABatnbr_2.AutoSize = True
        Me.lNABatnbr_2.BackColor = System.Drawing.SystemColors.Control
        Me.lNABatnbr_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lNABatnbr_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNABatnbr_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNABatnbr_2.Location = New System.Drawing.Point(16, 16)
        Me.lNABatnbr_2.Name = "lNABatnbr_2"
        Me.lNABatnbr_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lNABatnbr_2.Size = New System.Drawing.Size(107, 13)
        Me.lNABatnbr_2.TabIndex = 1
        Me.lNABatnbr_2.Tag = "bXREQH.OrdNbr"
        Me.lNABatnbr_2.Text = "NA Batch Number:"
        '
        'lsName
        '
        Me.lsName.AutoSize = True
        Me.lsName.BackColor = System.Drawing.SystemColors.Control
        Me.lsName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lsName.Location = New System.Drawing.Point(16, 99)
        Me.lsName.Name = "lsName"
        Me.lsName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsName.Size = New System.Drawing.Size(42, 13)
        Me.lsName.TabIndex = 3
        Me.lsName.Tag = "bXREQH.CompanyName"
        Me.lsName.Text = "Name:"
        '
        'lStatus
        '
        Me.lStatus.AutoSize = True
        Me.lStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lStatus.Location = New System.Drawing.Point(313, 45)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lStatus.Size = New System.Drawing.Size(47, 13)
        Me.lStatus.TabIndex = 34
        Me.lStatus.Tag = "bXREQH.Status"
        Me.lStatus.Text = "Status:"
        '
        'lsPhone
        '
        Me.lsPhone.AutoSize = True
        Me.lsPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lsPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lsPhone.Location = New System.Drawing.Point(16, 123)
        Me.lsPhone.Name = "lsPhone"
        Me.lsPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsPhone.Size = New System.Drawing.Size(45, 13)
        Me.lsPhone.TabIndex = 68
        Me.lsPhone.Tag = "bXREQH.Phone"
        Me.lsPhone.Text = "Phone:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(689, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 27)
        Me.Button2.TabIndex = 76
        Me.Button2.Text = "Clear Apply Amts"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cbMstrApply
        '
        Me.cbMstrApply.Location = New System.Drawing.Point(575, 77)
        Me.cbMstrApply.Name = "cbMstrApply"
        Me.cbMstrApply.Size = New System.Drawing.Size(108, 26)
        Me.cbMstrApply.TabIndex = 75
        Me.cbMstrApply.Text = "Auto-Apply"
        Me.cbMstrApply.UseVisualStyleBackColor = True
        '
        'Update1
        '
        Me.Update1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Update1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update1.Image = CType(resources.GetObject("Update1.Image"), System.Drawing.Image)
        Me.Update1.Levels = "Header;N,Detail;DA,Lookup;DA"
        Me.Update1.Location = New System.Drawing.Point(0, 0)
        Me.Update1.Name = "Update1"
        Me.Update1.Size = New System.Drawing.Size(25, 25)
        Me.Update1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Update1.TabIndex = 29
        Me.Update1.TabStop = False
        Me.Update1.Visible = False
        '
        'lNABatnbr
        '
        Me.lNABatnbr.Location = New System.Drawing.Point(0, 0)
        Me.lNABatnbr.Name = "lNABatnbr"
        Me.lNABatnbr.Size = New System.Drawing.Size(100, 23)
        Me.lNABatnbr.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cDueDateFilter)
        Me.GroupBox2.Controls.Add(Me.cApplyAmtFilter)
        Me.GroupBox2.Controls.Add(Me.cDocDescFilter)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.cbMstrApply)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(809, 110)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "AutoApply"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(578, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(113, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Apply Amt Filter:"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(318, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "Due Date: "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(18, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "Doc Descr Filter:"
        '
        'cDueDateFilter
        '
        Me.cDueDateFilter.FieldName = """bxunbound.docdate""; 8; 3; 4"
        Me.cDueDateFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.cDueDateFilter.Location = New System.Drawing.Point(432, 31)
        Me.cDueDateFilter.Name = "cDueDateFilter"
        Me.cDueDateFilter.Size = New System.Drawing.Size(118, 18)
        Me.cDueDateFilter.TabIndex = 79
        '
        'cApplyAmtFilter
        '
        Me.cApplyAmtFilter.Default = ""
        Me.cApplyAmtFilter.FieldName = """bxunbound.origdocamt""; 0; 2; 8"
        Me.cApplyAmtFilter.Location = New System.Drawing.Point(697, 31)
        Me.cApplyAmtFilter.Name = "cApplyAmtFilter"
        Me.cApplyAmtFilter.Size = New System.Drawing.Size(98, 20)
        Me.cApplyAmtFilter.TabIndex = 78
        Me.cApplyAmtFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cApplyAmtFilter.Visible = False
        '
        'cDocDescFilter
        '
        Me.cDocDescFilter.Default = ""
        Me.cDocDescFilter.FieldName = """bxunbound.docdesc""; 12; 0; 30"
        Me.cDocDescFilter.Location = New System.Drawing.Point(137, 31)
        Me.cDocDescFilter.Mask = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cDocDescFilter.Name = "cDocDescFilter"
        Me.cDocDescFilter.Size = New System.Drawing.Size(161, 19)
        Me.cDocDescFilter.TabIndex = 77
        Me.cDocDescFilter.TextLength = 30
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(809, 616)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.frmNADetail)
        Me.Controls.Add(Me.frmNAHeader)
        Me.Controls.Add(Me.Update1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(267, 234)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "National Account Payment Application (XA.183.00)"
        Me.frmNADetail.ResumeLayout(False)
        Me.frmNADetail.PerformLayout()
        CType(Me.Spread1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNAHeader.ResumeLayout(False)
        Me.frmNAHeader.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class

Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		m_IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		m_IsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cApplyToDoc As Microsoft.Dynamics.SL.Controls.DSLMaskedText
	Public WithEvents Spread1 As Microsoft.Dynamics.SL.Controls.DSLGrid
	Public WithEvents lApplyToDoc As System.Windows.Forms.Label
    Public WithEvents frmNASecondary As System.Windows.Forms.GroupBox
    Public WithEvents cPrimaryCustId As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents lCustID As System.Windows.Forms.Label
    Public WithEvents lNoteMessage As System.Windows.Forms.Label
    Public WithEvents frmNAPrimary As System.Windows.Forms.GroupBox
    Public WithEvents Update1 As Microsoft.Dynamics.SL.Controls.DSLUpdate
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.frmNASecondary = New System.Windows.Forms.GroupBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.cApplyToDocDesc = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
		Me.Label5 = New System.Windows.Forms.Label
		Me.cDiscAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
		Me.Label4 = New System.Windows.Forms.Label
		Me.cApplyAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
		Me.Label1 = New System.Windows.Forms.Label
		Me.cApplyToCustID = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
		Me.cApplyToDoc = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
		Me.Spread1 = New Microsoft.Dynamics.SL.Controls.DSLGrid
		Me.lApplyToDoc = New System.Windows.Forms.Label
		Me.frmNAPrimary = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.cCheckAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
		Me.Label2 = New System.Windows.Forms.Label
		Me.cCheckNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
		Me.cPrimaryCustId = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
		Me.lCustID = New System.Windows.Forms.Label
		Me.lNoteMessage = New System.Windows.Forms.Label
		Me.Update1 = New Microsoft.Dynamics.SL.Controls.DSLUpdate
		Me.SAFHelpProvider = New System.Windows.Forms.HelpProvider
		Me.frmNASecondary.SuspendLayout()
		CType(Me.Spread1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmNAPrimary.SuspendLayout()
		CType(Me.Update1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'frmNASecondary
		'
		Me.frmNASecondary.BackColor = System.Drawing.SystemColors.Control
		Me.frmNASecondary.Controls.Add(Me.Label6)
		Me.frmNASecondary.Controls.Add(Me.cApplyToDocDesc)
		Me.frmNASecondary.Controls.Add(Me.Label5)
		Me.frmNASecondary.Controls.Add(Me.cDiscAmt)
		Me.frmNASecondary.Controls.Add(Me.Label4)
		Me.frmNASecondary.Controls.Add(Me.cApplyAmt)
		Me.frmNASecondary.Controls.Add(Me.Label1)
		Me.frmNASecondary.Controls.Add(Me.cApplyToCustID)
		Me.frmNASecondary.Controls.Add(Me.cApplyToDoc)
		Me.frmNASecondary.Controls.Add(Me.Spread1)
		Me.frmNASecondary.Controls.Add(Me.lApplyToDoc)
		Me.frmNASecondary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmNASecondary.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmNASecondary.Location = New System.Drawing.Point(0, 80)
		Me.frmNASecondary.Name = "frmNASecondary"
		Me.frmNASecondary.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmNASecondary.Size = New System.Drawing.Size(625, 297)
		Me.frmNASecondary.TabIndex = 12
		Me.frmNASecondary.TabStop = False
		Me.frmNASecondary.Text = "Check Applications"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 132)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(137, 17)
		Me.Label6.TabIndex = 25
		Me.Label6.Text = "Apply To Doc Desc:"
		'
		'cApplyToDocDesc
		'
		Me.cApplyToDocDesc.Default = ""
		Me.cApplyToDocDesc.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Table
		Me.cApplyToDocDesc.FieldName = """bxnaimport.applytodocdesc""; 0; 0; 0"
		Me.cApplyToDocDesc.Heading = "Apply To Doc Desc"
		Me.cApplyToDocDesc.Level = "1"
		Me.cApplyToDocDesc.Location = New System.Drawing.Point(160, 128)
		Me.cApplyToDocDesc.Mask = "UUUUUUUUUUUUUUUUUUUUUUUUUUUUUU"
		Me.cApplyToDocDesc.Name = "cApplyToDocDesc"
		Me.cApplyToDocDesc.Size = New System.Drawing.Size(177, 21)
		Me.cApplyToDocDesc.TabIndex = 24
		Me.cApplyToDocDesc.TextLength = 30
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 103)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(137, 17)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Disc Amt:"
		'
		'cDiscAmt
		'
		Me.cDiscAmt.Default = ""
		Me.cDiscAmt.FieldName = """bxnaimport.discamt""; 0; 0; 0"
		Me.cDiscAmt.Heading = "Disc Amt"
		Me.cDiscAmt.Level = "1"
		Me.cDiscAmt.Location = New System.Drawing.Point(160, 103)
		Me.cDiscAmt.Name = "cDiscAmt"
		Me.cDiscAmt.Size = New System.Drawing.Size(99, 19)
		Me.cDiscAmt.TabIndex = 22
		Me.cDiscAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(137, 17)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "Apply Amt:"
		'
		'cApplyAmt
		'
		Me.cApplyAmt.Default = ""
		Me.cApplyAmt.FieldName = """bxnaimport.applyamt""; 0; 0; 0"
		Me.cApplyAmt.Heading = "ApplyAmt"
		Me.cApplyAmt.Level = "1"
		Me.cApplyAmt.Location = New System.Drawing.Point(160, 78)
		Me.cApplyAmt.Name = "cApplyAmt"
		Me.cApplyAmt.Size = New System.Drawing.Size(99, 19)
		Me.cApplyAmt.TabIndex = 20
		Me.cApplyAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 51)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(137, 17)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "Apply To CustID:"
		'
		'cApplyToCustID
		'
		Me.cApplyToCustID.Blankerr = True
		Me.cApplyToCustID.Default = ""
		Me.cApplyToCustID.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Table
		Me.cApplyToCustID.FieldName = """bxnaimport.applytodoccustid""; 0; 0; 0"
		Me.cApplyToCustID.Heading = "Apply To Cust ID"
		Me.cApplyToCustID.Level = "1"
		Me.cApplyToCustID.Location = New System.Drawing.Point(160, 51)
		Me.cApplyToCustID.Mask = "UUUUUUUUUUUUUUU"
		Me.cApplyToCustID.Name = "cApplyToCustID"
		Me.cApplyToCustID.PV = """Customer_all"","
		Me.cApplyToCustID.Size = New System.Drawing.Size(105, 21)
		Me.cApplyToCustID.TabIndex = 18
		Me.cApplyToCustID.TextLength = 15
		'
		'cApplyToDoc
		'
		Me.cApplyToDoc.Blankerr = True
		Me.cApplyToDoc.Default = ""
		Me.cApplyToDoc.FieldName = """bxnaimport.applytodoc""; 0; 0; 0"
		Me.cApplyToDoc.Heading = "Apply To Doc"
		Me.cApplyToDoc.Level = "1"
		Me.cApplyToDoc.Location = New System.Drawing.Point(160, 24)
		Me.cApplyToDoc.Mask = "9999999999"
		Me.cApplyToDoc.Name = "cApplyToDoc"
		Me.cApplyToDoc.Size = New System.Drawing.Size(105, 21)
		Me.cApplyToDoc.TabIndex = 7
		Me.cApplyToDoc.TextLength = 10
		'
		'Spread1
		'
		Me.Spread1.Location = New System.Drawing.Point(328, 8)
		Me.Spread1.Name = "Spread1"
		Me.Spread1.OcxState = CType(resources.GetObject("Spread1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Spread1.Size = New System.Drawing.Size(33, 25)
		Me.Spread1.SetSLDBNav(Me.Spread1, resources.GetString("Spread1.SLDBNav"))
		Me.Spread1.TabIndex = 14
		'
		'lApplyToDoc
		'
		Me.lApplyToDoc.BackColor = System.Drawing.SystemColors.Control
		Me.lApplyToDoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lApplyToDoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lApplyToDoc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lApplyToDoc.Location = New System.Drawing.Point(16, 24)
		Me.lApplyToDoc.Name = "lApplyToDoc"
		Me.lApplyToDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lApplyToDoc.Size = New System.Drawing.Size(137, 17)
		Me.lApplyToDoc.TabIndex = 17
		Me.lApplyToDoc.Text = "Apply To Doc:"
		'
		'frmNAPrimary
		'
		Me.frmNAPrimary.BackColor = System.Drawing.SystemColors.Control
		Me.frmNAPrimary.Controls.Add(Me.Label3)
		Me.frmNAPrimary.Controls.Add(Me.cCheckAmt)
		Me.frmNAPrimary.Controls.Add(Me.Label2)
		Me.frmNAPrimary.Controls.Add(Me.cCheckNbr)
		Me.frmNAPrimary.Controls.Add(Me.cPrimaryCustId)
		Me.frmNAPrimary.Controls.Add(Me.lCustID)
		Me.frmNAPrimary.Controls.Add(Me.lNoteMessage)
		Me.frmNAPrimary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmNAPrimary.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmNAPrimary.Location = New System.Drawing.Point(0, 8)
		Me.frmNAPrimary.Name = "frmNAPrimary"
		Me.frmNAPrimary.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmNAPrimary.Size = New System.Drawing.Size(625, 66)
		Me.frmNAPrimary.TabIndex = 8
		Me.frmNAPrimary.TabStop = False
		Me.frmNAPrimary.Text = "Check Header"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(431, 28)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(77, 17)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "Check Amt:"
		'
		'cCheckAmt
		'
		Me.cCheckAmt.Default = ""
		Me.cCheckAmt.FieldName = """bxnaimporthdr.checkamt""; 0; 0; 0"
		Me.cCheckAmt.Location = New System.Drawing.Point(514, 24)
		Me.cCheckAmt.Name = "cCheckAmt"
		Me.cCheckAmt.Size = New System.Drawing.Size(68, 19)
		Me.cCheckAmt.TabIndex = 3
		Me.cCheckAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(229, 28)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(77, 17)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "Check Nbr:"
		'
		'cCheckNbr
		'
		Me.cCheckNbr.Blankerr = True
		Me.cCheckNbr.Default = ""
		Me.cCheckNbr.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Table
		Me.cCheckNbr.FieldName = """bXNAIMPORTHDR.CheckNbr""; 0; 0; 0"
		Me.cCheckNbr.Heading = "Parent Customer ID"
		Me.cCheckNbr.Level = "0,k"
		Me.cCheckNbr.Location = New System.Drawing.Point(312, 24)
		Me.cCheckNbr.Mask = "UUUUUUUUUU"
		Me.cCheckNbr.Name = "cCheckNbr"
		Me.cCheckNbr.Size = New System.Drawing.Size(77, 21)
		Me.cCheckNbr.TabIndex = 2
		Me.cCheckNbr.TextLength = 10
		'
		'cPrimaryCustId
		'
		Me.cPrimaryCustId.Blankerr = True
		Me.cPrimaryCustId.DBNav = """XNACustP_DBNav"","
		Me.cPrimaryCustId.Default = ""
		Me.cPrimaryCustId.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.Table
		Me.cPrimaryCustId.FieldName = """bXNAIMPORTHDR.NACustId""; 0; 0; 0"
		Me.cPrimaryCustId.Heading = "Parent Customer ID"
		Me.cPrimaryCustId.Level = "0,k"
		Me.cPrimaryCustId.Location = New System.Drawing.Point(128, 24)
		Me.cPrimaryCustId.Mask = "UUUUUUUUUU"
		Me.cPrimaryCustId.Name = "cPrimaryCustId"
		Me.cPrimaryCustId.PV = """Customer_All"","
		Me.cPrimaryCustId.Size = New System.Drawing.Size(77, 21)
		Me.cPrimaryCustId.TabIndex = 1
		Me.cPrimaryCustId.TextLength = 10
		'
		'lCustID
		'
		Me.lCustID.BackColor = System.Drawing.SystemColors.Control
		Me.lCustID.Cursor = System.Windows.Forms.Cursors.Default
		Me.lCustID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lCustID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lCustID.Location = New System.Drawing.Point(24, 24)
		Me.lCustID.Name = "lCustID"
		Me.lCustID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lCustID.Size = New System.Drawing.Size(113, 17)
		Me.lCustID.TabIndex = 15
		Me.lCustID.Text = "Customer ID:"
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
		Me.lNoteMessage.TabIndex = 13
		'
		'Update1
		'
		Me.Update1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Update1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Update1.Image = CType(resources.GetObject("Update1.Image"), System.Drawing.Image)
		Me.Update1.Levels = "Primary;N,Secondary;D"
		Me.Update1.Location = New System.Drawing.Point(424, 0)
		Me.Update1.Name = "Update1"
		Me.Update1.Size = New System.Drawing.Size(25, 25)
		Me.Update1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Update1.TabIndex = 13
		Me.Update1.TabStop = False
		Me.Update1.Visible = False
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(632, 382)
		Me.Controls.Add(Me.frmNASecondary)
		Me.Controls.Add(Me.frmNAPrimary)
		Me.Controls.Add(Me.Update1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(267, 234)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Check Import Maintenance Screen  (XA.189.00)"
		Me.frmNASecondary.ResumeLayout(False)
		CType(Me.Spread1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frmNAPrimary.ResumeLayout(False)
		CType(Me.Update1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents SAFHelpProvider As System.Windows.Forms.HelpProvider
    Public WithEvents cApplyToCustID As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cCheckNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cCheckAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Friend WithEvents cApplyAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cDiscAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cApplyToDocDesc As Microsoft.Dynamics.SL.Controls.DSLMaskedText
#End Region 
End Class

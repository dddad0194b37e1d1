<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents cSecondaryCustId As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents Spread1 As Microsoft.Dynamics.SL.Controls.DSLGrid
    Public WithEvents cName As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCity As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cState As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cPhone As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents lPhone As System.Windows.Forms.Label
    Public WithEvents lState As System.Windows.Forms.Label
    Public WithEvents lCity As System.Windows.Forms.Label
    Public WithEvents lName As System.Windows.Forms.Label
    Public WithEvents lSecondaryCustId As System.Windows.Forms.Label
    Public WithEvents frmNASecondary As System.Windows.Forms.GroupBox
    Public WithEvents cCashReceipts As Microsoft.Dynamics.SL.Controls.DSLCheck
    Public WithEvents cStatement As Microsoft.Dynamics.SL.Controls.DSLCheck
    Public WithEvents cCreditChk As Microsoft.Dynamics.SL.Controls.DSLCheck
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cPrimaryCustId As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents lPrimaryCustId As System.Windows.Forms.Label
    Public WithEvents lNoteMessage As System.Windows.Forms.Label
    Public WithEvents frmNAPrimary As System.Windows.Forms.GroupBox
    Public WithEvents Update1 As Microsoft.Dynamics.SL.Controls.DSLUpdate
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frmNASecondary = New System.Windows.Forms.GroupBox
        Me.cSecondaryCustId = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.Spread1 = New Microsoft.Dynamics.SL.Controls.DSLGrid
        Me.cName = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cCity = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cState = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.cPhone = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.lPhone = New System.Windows.Forms.Label
        Me.lState = New System.Windows.Forms.Label
        Me.lCity = New System.Windows.Forms.Label
        Me.lName = New System.Windows.Forms.Label
        Me.lSecondaryCustId = New System.Windows.Forms.Label
        Me.frmNAPrimary = New System.Windows.Forms.GroupBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cCashReceipts = New Microsoft.Dynamics.SL.Controls.DSLCheck
        Me.cStatement = New Microsoft.Dynamics.SL.Controls.DSLCheck
        Me.cCreditChk = New Microsoft.Dynamics.SL.Controls.DSLCheck
        Me.cPrimaryCustId = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.lPrimaryCustId = New System.Windows.Forms.Label
        Me.lNoteMessage = New System.Windows.Forms.Label
        Me.Update1 = New Microsoft.Dynamics.SL.Controls.DSLUpdate
        Me.SAFHelpProvider = New System.Windows.Forms.HelpProvider
        Me.frmNASecondary.SuspendLayout()
        CType(Me.Spread1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNAPrimary.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmNASecondary
        '
        Me.frmNASecondary.BackColor = System.Drawing.SystemColors.Control
        Me.frmNASecondary.Controls.Add(Me.cSecondaryCustId)
        Me.frmNASecondary.Controls.Add(Me.Spread1)
        Me.frmNASecondary.Controls.Add(Me.cName)
        Me.frmNASecondary.Controls.Add(Me.cCity)
        Me.frmNASecondary.Controls.Add(Me.cState)
        Me.frmNASecondary.Controls.Add(Me.cPhone)
        Me.frmNASecondary.Controls.Add(Me.lPhone)
        Me.frmNASecondary.Controls.Add(Me.lState)
        Me.frmNASecondary.Controls.Add(Me.lCity)
        Me.frmNASecondary.Controls.Add(Me.lName)
        Me.frmNASecondary.Controls.Add(Me.lSecondaryCustId)
        Me.frmNASecondary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNASecondary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNASecondary.Location = New System.Drawing.Point(0, 147)
        Me.frmNASecondary.Name = "frmNASecondary"
        Me.frmNASecondary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNASecondary.Size = New System.Drawing.Size(625, 230)
        Me.frmNASecondary.TabIndex = 12
        Me.frmNASecondary.TabStop = False
        Me.frmNASecondary.Text = "Child National Account"
        '
        'cSecondaryCustId
        '
        Me.cSecondaryCustId.Blankerr = True
        Me.cSecondaryCustId.DBNav = """"","
        Me.cSecondaryCustId.Default = "0; """"; 0; 0; 0"
        Me.cSecondaryCustId.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.fcCHARLIT
        Me.cSecondaryCustId.FieldName = """bXNACustS.SecondaryCustid""; 0; 0; 0"
        Me.cSecondaryCustId.Heading = "Child Customer ID"
        Me.cSecondaryCustId.Level = "1,k"
        Me.cSecondaryCustId.Location = New System.Drawing.Point(160, 24)
        Me.cSecondaryCustId.Mask = "UUUUUUUUUUUUUUU"
        Me.cSecondaryCustId.Name = "cSecondaryCustId"
        Me.cSecondaryCustId.PV = """Customer_all"","
        Me.cSecondaryCustId.Size = New System.Drawing.Size(105, 21)
        Me.cSecondaryCustId.TabIndex = 7
        Me.cSecondaryCustId.TextLength = 15
        '
        'Spread1
        '
        Me.Spread1.Location = New System.Drawing.Point(365, 72)
        Me.Spread1.Name = "Spread1"
        Me.Spread1.OcxState = CType(resources.GetObject("Spread1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Spread1.Size = New System.Drawing.Size(244, 97)
        Me.Spread1.SetSLDBNav(Me.Spread1, """XNACustS_DBNav"", ""bxnacustp.primaryCustid""; 0; 0; 0; 0, ""bxnacusts.secondarycustid""; 0; 0; 0" & _
                "; 1,")
        Me.Spread1.TabIndex = 14
        '
        'cName
        '
        Me.cName.Default = ""
        Me.cName.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.fcNAME
        Me.cName.FieldName = """bcustomer.name""; 0; 0; 0"
        Me.cName.Heading = "Child Customer Name"
        Me.cName.Level = "1"
        Me.cName.Location = New System.Drawing.Point(160, 56)
        Me.cName.Mask = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cName.Name = "cName"
        Me.cName.PV = """"","
        Me.cName.Size = New System.Drawing.Size(177, 21)
        Me.cName.TabIndex = 18
        Me.cName.TextLength = 60
        '
        'cCity
        '
        Me.cCity.Default = ""
        Me.cCity.Enabled = False
        Me.cCity.FieldName = """bcustomer.city""; 0; 0; 0"
        Me.cCity.Heading = "City"
        Me.cCity.Level = "1"
        Me.cCity.Location = New System.Drawing.Point(160, 88)
        Me.cCity.Mask = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cCity.Name = "cCity"
        Me.cCity.PV = """"","
        Me.cCity.Size = New System.Drawing.Size(177, 21)
        Me.cCity.TabIndex = 20
        Me.cCity.TextLength = 30
        '
        'cState
        '
        Me.cState.Default = ""
        Me.cState.Enabled = False
        Me.cState.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.fcSTATE
        Me.cState.FieldName = """bcustomer.state""; 0; 0; 0"
        Me.cState.Heading = "State"
        Me.cState.Level = "1"
        Me.cState.Location = New System.Drawing.Point(160, 120)
        Me.cState.Mask = "XXX"
        Me.cState.Name = "cState"
        Me.cState.PV = """"","
        Me.cState.Size = New System.Drawing.Size(41, 21)
        Me.cState.TabIndex = 22
        Me.cState.TextLength = 3
        '
        'cPhone
        '
        Me.cPhone.Default = ""
        Me.cPhone.Enabled = False
        Me.cPhone.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.fcPHONE
        Me.cPhone.FieldName = """bcustomer.phone""; 0; 0; 0"
        Me.cPhone.Heading = "Phone"
        Me.cPhone.Level = "1"
        Me.cPhone.Location = New System.Drawing.Point(160, 152)
        Me.cPhone.Mask = "(999)999-9999 99999"
        Me.cPhone.Name = "cPhone"
        Me.cPhone.PV = """"","
        Me.cPhone.Size = New System.Drawing.Size(105, 21)
        Me.cPhone.TabIndex = 24
        Me.cPhone.TextLength = 19
        '
        'lPhone
        '
        Me.lPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lPhone.Location = New System.Drawing.Point(16, 152)
        Me.lPhone.Name = "lPhone"
        Me.lPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPhone.Size = New System.Drawing.Size(89, 17)
        Me.lPhone.TabIndex = 25
        Me.lPhone.Text = "Phone:"
        '
        'lState
        '
        Me.lState.BackColor = System.Drawing.SystemColors.Control
        Me.lState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lState.Location = New System.Drawing.Point(16, 120)
        Me.lState.Name = "lState"
        Me.lState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lState.Size = New System.Drawing.Size(89, 17)
        Me.lState.TabIndex = 23
        Me.lState.Text = "State:"
        '
        'lCity
        '
        Me.lCity.BackColor = System.Drawing.SystemColors.Control
        Me.lCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCity.Location = New System.Drawing.Point(16, 88)
        Me.lCity.Name = "lCity"
        Me.lCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lCity.Size = New System.Drawing.Size(89, 17)
        Me.lCity.TabIndex = 21
        Me.lCity.Text = "City:"
        '
        'lName
        '
        Me.lName.BackColor = System.Drawing.SystemColors.Control
        Me.lName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lName.Location = New System.Drawing.Point(16, 56)
        Me.lName.Name = "lName"
        Me.lName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lName.Size = New System.Drawing.Size(137, 17)
        Me.lName.TabIndex = 19
        Me.lName.Text = "Child Customer Name:"
        '
        'lSecondaryCustId
        '
        Me.lSecondaryCustId.BackColor = System.Drawing.SystemColors.Control
        Me.lSecondaryCustId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lSecondaryCustId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lSecondaryCustId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSecondaryCustId.Location = New System.Drawing.Point(16, 24)
        Me.lSecondaryCustId.Name = "lSecondaryCustId"
        Me.lSecondaryCustId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lSecondaryCustId.Size = New System.Drawing.Size(137, 17)
        Me.lSecondaryCustId.TabIndex = 17
        Me.lSecondaryCustId.Text = "Child Customer ID:"
        '
        'frmNAPrimary
        '
        Me.frmNAPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.frmNAPrimary.Controls.Add(Me.Frame1)
        Me.frmNAPrimary.Controls.Add(Me.cPrimaryCustId)
        Me.frmNAPrimary.Controls.Add(Me.lPrimaryCustId)
        Me.frmNAPrimary.Controls.Add(Me.lNoteMessage)
        Me.frmNAPrimary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNAPrimary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNAPrimary.Location = New System.Drawing.Point(0, 8)
        Me.frmNAPrimary.Name = "frmNAPrimary"
        Me.frmNAPrimary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNAPrimary.Size = New System.Drawing.Size(625, 133)
        Me.frmNAPrimary.TabIndex = 8
        Me.frmNAPrimary.TabStop = False
        Me.frmNAPrimary.Text = "Parent National Account"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cCashReceipts)
        Me.Frame1.Controls.Add(Me.cStatement)
        Me.Frame1.Controls.Add(Me.cCreditChk)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(232, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(377, 107)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Options"
        '
        'cCashReceipts
        '
        Me.cCashReceipts.Default = "0; ""1""; 0; 127; 0"
        Me.cCashReceipts.FieldName = """bxnacustP.cashreceipts""; 0; 0; 0"
        Me.cCashReceipts.Location = New System.Drawing.Point(24, 24)
        Me.cCashReceipts.Name = "cCashReceipts"
        Me.cCashReceipts.Size = New System.Drawing.Size(305, 21)
        Me.cCashReceipts.TabIndex = 2
        Me.cCashReceipts.Text = "Allow Cash Receipts for Child Customers"
        '
        'cStatement
        '
        Me.cStatement.Default = "0; """"; 0; 0; 0"
        Me.cStatement.FieldName = """bxnacustp.statement""; 0; 0; 0"
        Me.cStatement.Location = New System.Drawing.Point(24, 51)
        Me.cStatement.Name = "cStatement"
        Me.cStatement.Size = New System.Drawing.Size(305, 21)
        Me.cStatement.TabIndex = 26
        Me.cStatement.Text = "Consolidate Statements Across National Accounts"
        '
        'cCreditChk
        '
        Me.cCreditChk.Default = "0; """"; 0; 0; 0"
        Me.cCreditChk.FieldName = """bxnacustp.CreditChk""; 0; 0; 0"
        Me.cCreditChk.Location = New System.Drawing.Point(24, 75)
        Me.cCreditChk.Name = "cCreditChk"
        Me.cCreditChk.Size = New System.Drawing.Size(305, 21)
        Me.cCreditChk.TabIndex = 5
        Me.cCreditChk.Text = "Perform Credit Checking Across National Accounts"
        '
        'cPrimaryCustId
        '
        Me.cPrimaryCustId.Blankerr = True
        Me.cPrimaryCustId.DBNav = """XNACustP_DBNav"","
        Me.cPrimaryCustId.Default = ""
        Me.cPrimaryCustId.FieldClass = Microsoft.Dynamics.SL.Controls.TextFieldClassConstants.fcCHARLIT
        Me.cPrimaryCustId.FieldName = """bXNACustP.PrimaryCustId""; 0; 0; 0"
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
        'lPrimaryCustId
        '
        Me.lPrimaryCustId.BackColor = System.Drawing.SystemColors.Control
        Me.lPrimaryCustId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPrimaryCustId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPrimaryCustId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lPrimaryCustId.Location = New System.Drawing.Point(24, 24)
        Me.lPrimaryCustId.Name = "lPrimaryCustId"
        Me.lPrimaryCustId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPrimaryCustId.Size = New System.Drawing.Size(113, 17)
        Me.lPrimaryCustId.TabIndex = 15
        Me.lPrimaryCustId.Text = "Parent Customer ID:"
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
        Me.Text = "National Account Customer Setup Screen (XA.181.00)"
        Me.frmNASecondary.ResumeLayout(False)
        CType(Me.Spread1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNAPrimary.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SAFHelpProvider As System.Windows.Forms.HelpProvider
End Class

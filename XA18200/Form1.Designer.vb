Imports Microsoft.Dynamics.SL.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		m_IsInitializing = False
	End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cWashSub As DSLMaskedText
    Public WithEvents cWashAcct As DSLMaskedText
    Public WithEvents Update1 As Microsoft.Dynamics.SL.Controls.DSLUpdate
    Public WithEvents cLastNABatNbr As DSLMaskedText
    Public WithEvents cLastNARefNbr As DSLMaskedText
    Public WithEvents lLastNARefNbr As System.Windows.Forms.Label
    Public WithEvents lWarning As System.Windows.Forms.Label
    Public WithEvents lSub As System.Windows.Forms.Label
    Public WithEvents lAcct As System.Windows.Forms.Label
    Public WithEvents lLastNABatNbr As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cWashSub = New DSLMaskedText()
        Me.cWashAcct = New DSLMaskedText()
        Me.Update1 = New Microsoft.Dynamics.SL.Controls.DSLUpdate()
        Me.cLastNABatNbr = New DSLMaskedText()
        Me.cLastNARefNbr = New DSLMaskedText()
        Me.lLastNARefNbr = New System.Windows.Forms.Label()
        Me.lWarning = New System.Windows.Forms.Label()
        Me.lSub = New System.Windows.Forms.Label()
        Me.lAcct = New System.Windows.Forms.Label()
        Me.lLastNABatNbr = New System.Windows.Forms.Label()
        Me.SAFHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'Update1
        '
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Form1
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text = "National Account Setup Screen (XA.182.00)"
        Me.ClientSize = New System.Drawing.Size(389, 228)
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
        'cWashSub
        '
        Me.cWashSub.Blankerr = True
        Me.cWashSub.Default = ""
        Me.cWashSub.FieldName = """bxnasetup.ssyh2""; 0; 0; 0"
        Me.cWashSub.FieldClass = CType(1, Microsoft.Dynamics.SL.Controls.TextFieldClassConstants)
        Me.cWashSub.PV = """subacct_sub_active"","
        Me.cWashSub.Mask = "XXXXXXXXXXXXXXXXXXXXXXXX"
        Me.cWashSub.Size = New System.Drawing.Size(143, 21)
        Me.cWashSub.Location = New System.Drawing.Point(232, 120)
        Me.cWashSub.TabIndex = 8
        Me.cWashSub.Name = "cWashSub"
        '
        'cWashAcct
        '
        Me.cWashAcct.Blankerr = True
        Me.cWashAcct.Default = ""
        Me.cWashAcct.FieldName = """bxnasetup.ssyh1""; 0; 0; 0"
        Me.cWashAcct.FieldClass = CType(101, Microsoft.Dynamics.SL.Controls.TextFieldClassConstants)
        Me.cWashAcct.PV = """account_all"","
        Me.cWashAcct.Mask = "XXXXXXXXXX"
        Me.cWashAcct.Size = New System.Drawing.Size(89, 19)
        Me.cWashAcct.Location = New System.Drawing.Point(232, 96)
        Me.cWashAcct.TabIndex = 7
        Me.cWashAcct.Name = "cWashAcct"
        '
        'Update1
        '
        Me.Update1.Customizable = True
        Me.Update1.Levels = "NASetup;C"
        Me.Update1.Location = New System.Drawing.Point(0, 8)
        Me.Update1.Name = "Update1"
        '
        'cLastNABatNbr
        '
        Me.cLastNABatNbr.Default = ""
        Me.cLastNABatNbr.FieldName = """bXNASETUP.LastNABatNbr""; 0; 0; 0"
        Me.cLastNABatNbr.Heading = "Last NA Batch Number"
        Me.cLastNABatNbr.Mask = "XXXXXXXXXX"
        Me.cLastNABatNbr.Size = New System.Drawing.Size(89, 21)
        Me.cLastNABatNbr.Location = New System.Drawing.Point(232, 48)
        Me.cLastNABatNbr.TabIndex = 5
        Me.cLastNABatNbr.Name = "cLastNABatNbr"
        '
        'cLastNARefNbr
        '
        Me.cLastNARefNbr.Default = ""
        Me.cLastNARefNbr.FieldName = """bXNASETUP.LastNARefNbr""; 0; 0; 0"
        Me.cLastNARefNbr.Heading = "Last NA Ref Number"
        Me.cLastNARefNbr.Mask = "XXXXXXXX"
        Me.cLastNARefNbr.Size = New System.Drawing.Size(89, 21)
        Me.cLastNARefNbr.Location = New System.Drawing.Point(232, 72)
        Me.cLastNARefNbr.TabIndex = 6
        Me.cLastNARefNbr.Name = "cLastNARefNbr"
        '
        'lLastNARefNbr
        '
        Me.lLastNARefNbr.Text = "Last NA Reference Number:"
        Me.lLastNARefNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLastNARefNbr.Size = New System.Drawing.Size(160, 13)
        Me.lLastNARefNbr.Location = New System.Drawing.Point(24, 72)
        Me.lLastNARefNbr.TabIndex = 13
        Me.lLastNARefNbr.Tag = "bXWASETUP.LastOrdNbr"
        Me.lLastNARefNbr.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lLastNARefNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lLastNARefNbr.Enabled = True
        Me.lLastNARefNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lLastNARefNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lLastNARefNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lLastNARefNbr.UseMnemonic = True
        Me.lLastNARefNbr.Visible = True
        Me.lLastNARefNbr.AutoSize = True
        Me.lLastNARefNbr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lLastNARefNbr.Name = "lLastNARefNbr"
        '
        'lWarning
        '
        Me.lWarning.Text = "The Wash Account and SubAccount must be setup in Cash Manager as a Bank Account" & _
    " if you are using the Cash Manager Module. "
        Me.lWarning.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWarning.Size = New System.Drawing.Size(346, 44)
        Me.lWarning.Location = New System.Drawing.Point(23, 168)
        Me.lWarning.TabIndex = 11
        Me.lWarning.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lWarning.Enabled = True
        Me.lWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lWarning.UseMnemonic = True
        Me.lWarning.Visible = True
        Me.lWarning.AutoSize = False
        Me.lWarning.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lWarning.Name = "lWarning"
        '
        'lSub
        '
        Me.lSub.Text = "Wash Sub:"
        Me.lSub.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lSub.Size = New System.Drawing.Size(132, 17)
        Me.lSub.Location = New System.Drawing.Point(26, 124)
        Me.lSub.TabIndex = 10
        Me.lSub.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lSub.BackColor = System.Drawing.SystemColors.Control
        Me.lSub.Enabled = True
        Me.lSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.lSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lSub.UseMnemonic = True
        Me.lSub.Visible = True
        Me.lSub.AutoSize = False
        Me.lSub.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lSub.Name = "lSub"
        '
        'lAcct
        '
        Me.lAcct.Text = "Wash Account:"
        Me.lAcct.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAcct.Size = New System.Drawing.Size(132, 17)
        Me.lAcct.Location = New System.Drawing.Point(26, 98)
        Me.lAcct.TabIndex = 9
        Me.lAcct.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lAcct.BackColor = System.Drawing.SystemColors.Control
        Me.lAcct.Enabled = True
        Me.lAcct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lAcct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lAcct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lAcct.UseMnemonic = True
        Me.lAcct.Visible = True
        Me.lAcct.AutoSize = False
        Me.lAcct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lAcct.Name = "lAcct"
        '
        'lLastNABatNbr
        '
        Me.lLastNABatNbr.Text = "Last NA Batch Number:"
        Me.lLastNABatNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLastNABatNbr.Size = New System.Drawing.Size(134, 13)
        Me.lLastNABatNbr.Location = New System.Drawing.Point(24, 48)
        Me.lLastNABatNbr.TabIndex = 12
        Me.lLastNABatNbr.Tag = "bXWASETUP.LastOrdNbr"
        Me.lLastNABatNbr.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lLastNABatNbr.BackColor = System.Drawing.SystemColors.Control
        Me.lLastNABatNbr.Enabled = True
        Me.lLastNABatNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lLastNABatNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lLastNABatNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lLastNABatNbr.UseMnemonic = True
        Me.lLastNABatNbr.Visible = True
        Me.lLastNABatNbr.AutoSize = True
        Me.lLastNABatNbr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lLastNABatNbr.Name = "lLastNABatNbr"
        '
        'Form1
        '
        Me.Controls.Add(Me.cWashSub)
        Me.Controls.Add(Me.cWashAcct)
        Me.Controls.Add(Me.Update1)
        Me.Controls.Add(Me.cLastNABatNbr)
        Me.Controls.Add(Me.cLastNARefNbr)
        Me.Controls.Add(Me.lLastNARefNbr)
        Me.Controls.Add(Me.lWarning)
        Me.Controls.Add(Me.lSub)
        Me.Controls.Add(Me.lAcct)
        Me.Controls.Add(Me.lLastNABatNbr)
        CType(Me.Update1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents SAFHelpProvider As System.Windows.Forms.HelpProvider
#End Region 
End Class

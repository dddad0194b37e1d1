<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportForm))
        Me.cbOk = New System.Windows.Forms.Button
        Me.cbCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.llkupCheckAmt = New System.Windows.Forms.Label
        Me.llkupCheckNbr = New System.Windows.Forms.Label
        Me.llkupCustID = New System.Windows.Forms.Label
        Me.clkupCheckAmt = New Microsoft.Dynamics.SL.Controls.DSLFloat
        Me.clkupCheckNbr = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.clkupCustID = New Microsoft.Dynamics.SL.Controls.DSLMaskedText
        Me.spread2 = New Microsoft.Dynamics.SL.Controls.DSLGrid
        Me.GroupBox1.SuspendLayout()
        CType(Me.spread2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbOk
        '
        Me.cbOk.Location = New System.Drawing.Point(169, 368)
        Me.cbOk.Name = "cbOk"
        Me.cbOk.Size = New System.Drawing.Size(75, 23)
        Me.cbOk.TabIndex = 1
        Me.cbOk.Text = "OK"
        Me.cbOk.UseVisualStyleBackColor = True
        '
        'cbCancel
        '
        Me.cbCancel.Location = New System.Drawing.Point(250, 368)
        Me.cbCancel.Name = "cbCancel"
        Me.cbCancel.Size = New System.Drawing.Size(75, 23)
        Me.cbCancel.TabIndex = 2
        Me.cbCancel.Text = "Cancel"
        Me.cbCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.llkupCheckAmt)
        Me.GroupBox1.Controls.Add(Me.llkupCheckNbr)
        Me.GroupBox1.Controls.Add(Me.llkupCustID)
        Me.GroupBox1.Controls.Add(Me.clkupCheckAmt)
        Me.GroupBox1.Controls.Add(Me.clkupCheckNbr)
        Me.GroupBox1.Controls.Add(Me.clkupCustID)
        Me.GroupBox1.Controls.Add(Me.spread2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 342)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available Checks:"
        '
        'llkupCheckAmt
        '
        Me.llkupCheckAmt.AutoSize = True
        Me.llkupCheckAmt.Location = New System.Drawing.Point(70, 118)
        Me.llkupCheckAmt.Name = "llkupCheckAmt"
        Me.llkupCheckAmt.Size = New System.Drawing.Size(80, 13)
        Me.llkupCheckAmt.TabIndex = 6
        Me.llkupCheckAmt.Text = "Check Amount:"
        '
        'llkupCheckNbr
        '
        Me.llkupCheckNbr.AutoSize = True
        Me.llkupCheckNbr.Location = New System.Drawing.Point(70, 78)
        Me.llkupCheckNbr.Name = "llkupCheckNbr"
        Me.llkupCheckNbr.Size = New System.Drawing.Size(61, 13)
        Me.llkupCheckNbr.TabIndex = 5
        Me.llkupCheckNbr.Text = "Check Nbr:"
        '
        'llkupCustID
        '
        Me.llkupCustID.AutoSize = True
        Me.llkupCustID.Location = New System.Drawing.Point(70, 38)
        Me.llkupCustID.Name = "llkupCustID"
        Me.llkupCustID.Size = New System.Drawing.Size(68, 13)
        Me.llkupCustID.TabIndex = 4
        Me.llkupCustID.Text = "Customer ID:"
        '
        'clkupCheckAmt
        '
        Me.clkupCheckAmt.Default = ""
        Me.clkupCheckAmt.FieldClass = CType(124, Microsoft.Dynamics.SL.Controls.FloatFieldClassConstants)
        Me.clkupCheckAmt.FieldName = """bximportlookup.checkamt""; 0; 2; 8"
        Me.clkupCheckAmt.Heading = "Check Amount"
        Me.clkupCheckAmt.Level = "2"
        Me.clkupCheckAmt.Location = New System.Drawing.Point(171, 111)
        Me.clkupCheckAmt.Name = "clkupCheckAmt"
        Me.clkupCheckAmt.Size = New System.Drawing.Size(146, 20)
        Me.clkupCheckAmt.TabIndex = 3
        Me.clkupCheckAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'clkupCheckNbr
        '
        Me.clkupCheckNbr.Default = ""
        Me.clkupCheckNbr.FieldName = """bximportlookup.checknbr""; 38; 0; 10"
        Me.clkupCheckNbr.Heading = "Check Nbr"
        Me.clkupCheckNbr.Level = "2"
        Me.clkupCheckNbr.Location = New System.Drawing.Point(171, 69)
        Me.clkupCheckNbr.Mask = "XXXXXXXXXX"
        Me.clkupCheckNbr.Name = "clkupCheckNbr"
        Me.clkupCheckNbr.Size = New System.Drawing.Size(146, 22)
        Me.clkupCheckNbr.TabIndex = 2
        '
        'clkupCustID
        '
        Me.clkupCustID.Default = ""
        Me.clkupCustID.FieldName = """bximportlookup.custid""; 8; 0; 15"
        Me.clkupCustID.Heading = "Customer"
        Me.clkupCustID.Level = "2"
        Me.clkupCustID.Location = New System.Drawing.Point(171, 29)
        Me.clkupCustID.Mask = "XXXXXXXXXXXXXXX"
        Me.clkupCustID.Name = "clkupCustID"
        Me.clkupCustID.Size = New System.Drawing.Size(146, 22)
        Me.clkupCustID.TabIndex = 1
        '
        'spread2
        '
        Me.spread2.Location = New System.Drawing.Point(45, 175)
        Me.spread2.Name = "spread2"
        Me.spread2.SetSLDBNav(Me.spread2, """"",")
        Me.spread2.Size = New System.Drawing.Size(257, 88)
        Me.spread2.TabIndex = 0
        '
        'ImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 418)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbCancel)
        Me.Controls.Add(Me.cbOk)
        Me.Name = "ImportForm"
        Me.Text = "ImportForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.spread2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbOk As System.Windows.Forms.Button
    Friend WithEvents cbCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents llkupCheckAmt As System.Windows.Forms.Label
    Friend WithEvents llkupCheckNbr As System.Windows.Forms.Label
    Friend WithEvents llkupCustID As System.Windows.Forms.Label
    Friend WithEvents clkupCheckAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Friend WithEvents clkupCheckNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Friend WithEvents clkupCustID As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Friend WithEvents spread2 As Microsoft.Dynamics.SL.Controls.DSLGrid


End Class

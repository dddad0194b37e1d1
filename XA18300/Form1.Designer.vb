Partial Class Form1
    Inherits System.Windows.Forms.Form


    Public WithEvents cSortOrder As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cSortOrder4 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cSortOrder5 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents cSortOrder6 As Microsoft.Dynamics.SL.Controls.DSLOption
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cPerPost As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cDocDate As Microsoft.Dynamics.SL.Controls.DSLDate
    Public WithEvents cOrigDocAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cStatus As Microsoft.Dynamics.SL.Controls.DSLCombo
    Public WithEvents cCpnyId As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cCustId As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cNABatNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cNARefNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents CApplyTotal As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cUnappliedAmt As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents cBatchHandling As Microsoft.Dynamics.SL.Controls.DSLCombo
    Public WithEvents cType_Renamed As Microsoft.Dynamics.SL.Controls.DSLCombo
    Public WithEvents cCMRefNbr As Microsoft.Dynamics.SL.Controls.DSLMaskedText
    Public WithEvents cDiscTotal As Microsoft.Dynamics.SL.Controls.DSLFloat
    Public WithEvents lDiscTotal As System.Windows.Forms.Label
    Public WithEvents lFromCust As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lType As System.Windows.Forms.Label
    Public WithEvents lBatchHandling As System.Windows.Forms.Label
    Public WithEvents lUnAppliedAmt As System.Windows.Forms.Label
    Public WithEvents lApplTotal As System.Windows.Forms.Label
    Public WithEvents lNARefNbr As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lDocDate As System.Windows.Forms.Label
    Public WithEvents lOrigDocAmt As System.Windows.Forms.Label
    Public WithEvents lPhone As System.Windows.Forms.Label
    Public WithEvents lName As System.Windows.Forms.Label
    Public WithEvents lNoteMessage As System.Windows.Forms.Label
    Public WithEvents lCustId As System.Windows.Forms.Label
    Public WithEvents lCpnyId As System.Windows.Forms.Label
    Public WithEvents lNABatnbr_2 As System.Windows.Forms.Label
    Public WithEvents lsName As System.Windows.Forms.Label
    Public WithEvents lStatus As System.Windows.Forms.Label
    Public WithEvents lsPhone As System.Windows.Forms.Label
    Public WithEvents frmNAHeader As System.Windows.Forms.GroupBox
    Public WithEvents Update1 As Microsoft.Dynamics.SL.Controls.DSLUpdate
    Public WithEvents lNABatnbr As System.Windows.Forms.Label
End Class

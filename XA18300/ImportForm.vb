' Passes the customer and check picked in bxImportLookup to Form1.ProcessCheck when OK is pressed;
' OK and Cancel both just hide the dialog.
Imports Solomon.Kernel

Public Class ImportForm

    Private Sub cbOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOk.Click
        ' Both IDs must be non-blank after trimming; CheckAmt is passed unchecked.
        If Trim(bxImportLookup.CustID) <> "" And Trim(bxImportLookup.CheckNbr) <> "" Then
            Form1.ProcessCheck(bxImportLookup.CustID, bxImportLookup.CheckNbr, bxImportLookup.CheckAmt)

        End If

        VBTools.HideForm(Me)
    End Sub

    Private Sub cbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCancel.Click
        VBTools.HideForm(Me)
    End Sub


End Class

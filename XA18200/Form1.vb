' Loads the single XNASetup record into a bound buffer when the screen opens and displays it, then
' reloads it on cancel so unsaved edits are replaced. Once the form is shown, it signals the
' application server if one is running and localizes the template dialog using the update
' control's levels.
Option Strict Off
Option Explicit On

Imports System
Imports Solomon.Kernel

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Public DynamicsSLTemplateDialog As New My.DynamicsSLTemplateForm()

    Public Event QuickPrint(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Protected m_IsInitializing As Boolean = True
    Protected ReadOnly Property IsInitializing() As Boolean
        Get
            Return m_IsInitializing
        End Get
    End Property
	
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		VBTools.ApplInit()
		' Registers bXNASetup, sized by nXNASetup, so that the cursor below and both fetches fill
		' this same buffer.
		VBTools.SetAddr(0, "bXNASETUP", bXNASetup, nXNASetup)
		VBTools.SqlCursorEx(CSR_XNASETUP, 0, "CSR_XNASETUP", "xnasetup", "xnasetup")
		
		VBTools.ScreenInit()
		
		
		' Fetches the first XNASetup row into the buffer and keeps the status in serr1.
		serr1 = VBTools.SqlFetch1(CSR_XNASETUP, "SELECT  * FROM XNASetup", bXNASetup)
		
		
		VBTools.DispFields(Me, PNULL, PNULL)
		
	End Sub
	
	Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		VBTools.ScreenExit("", "")
		
	End Sub
	
	Private Sub Update1_Cancel(ByVal Level As Short, ByRef RetVal As Short) Handles Update1.CancelEvent
		
		' Cancel repeats the load fetch and display, so edited values give way to the stored ones.
		serr1 = VBTools.SqlFetch1(CSR_XNASETUP, "SELECT  * FROM XNASetup", bXNASetup)
		
		
		VBTools.DispFields(Me, PNULL, PNULL)
		
	End Sub
	
	Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		
		If VBTools.IS_AppServer() Then
			Const WM_SHOWSCRNDONE As Integer = &H9214
			VBTools.SendMessage_to_SWim(CInt(Me.Handle), WM_SHOWSCRNDONE, 0, 0)
		End If
		
		'Calls Localize After the screen is Fully Loaded
		
		'Adds Level Info For Localize
		DynamicsSLTemplateDialog.Application_Levels = Update1.Levels
		DynamicsSLTemplateDialog.Localize()
		
	End Sub
End Class

''' <summary>
''' Cursor handle for the XNASetup record, opened in Form1_Load.
''' </summary>
Module Globals_Renamed
    Public CSR_XNASETUP As Short
End Module

''' <summary>
''' Cursor and grid detail handles shared by this screen's Form1.
''' </summary>
Module Globals_Renamed
    Public CSR_XSSREG As Short
    Public MEMHANDLE_Spread1 As Short
End Module

''' <summary>
''' Shares module-wide Short globals and one native routine across the program.
''' </summary>
Module Globals_Renamed
#Region "Globals"
    ''' <summary>
    ''' Bound by export ordinal 387, so the DLL's export name is unused.
    ''' </summary>
    Declare Sub Edit_Save Lib "swimapi.dll" Alias "#387" ()

    Public CSR_XNAIMPORTHDR As Short
    Public CSR_XNAIMPORT As Short
    Public iMemOrdDet As Short

#End Region
End Module

' Stand-in for the host's integer field control (DSLInteger), which SS19100's designer uses.
Namespace Microsoft.Dynamics.SL.Controls

    Public Class DSLInteger
        Inherits DSLFloat
        Public Sub New()
            DecimalPlaces = 0
        End Sub
    End Class

End Namespace

' The namespace of the host's ActiveX control wrappers, which SS19100's form imports; its
' controls are the DSL ones above.
Namespace Interop.SAF
    Public Module SAF
    End Module
End Namespace

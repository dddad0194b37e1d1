' Stand-in for the host's integer field control (DSLInteger), which 001_SS19100's designer uses.
Namespace Microsoft.Dynamics.SL.Controls

    Public Class DSLInteger
        Inherits SLField
        Public Sub New()
            MyBase.New(New TextBox() With {.TextAlign = HorizontalAlignment.Right})
        End Sub
        Public Overrides Property Value As String
            Get
                Return Editor.Text
            End Get
            Set(ByVal v As String)
                Editor.Text = v
            End Set
        End Property
        Protected Overrides Function Format(ByVal v As Object) As String
            Return CLng(v).ToString(Globalization.CultureInfo.InvariantCulture)
        End Function
        Protected Overrides Function Parse(ByVal v As String) As Object
            Return If(Trim(v) = "", 0L, Long.Parse(v, Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

End Namespace

' The namespace of the host's ActiveX control wrappers, which 001_SS19100's form imports; its
' controls are the DSL ones above.
Namespace Interop.SAF
    Public Module SAF
    End Module
End Namespace

' Stand-in for the host's template form that each screen links: it keeps the screen's levels for localising.
Namespace My
    Public Class DynamicsSLTemplateForm
        Public Property Application_Levels As String
        Public Sub Localize()
        End Sub
    End Class
End Namespace

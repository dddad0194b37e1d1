' Stand-in for the host kernel's messages: each shows a dialog that a user answers; Status messages
' go to the screen's status line (the form's caption) where a user sees them.
Namespace Solomon.Kernel

    Partial Public Module VBTools
        Public Function MessBox(ByVal text As String, ByVal style As Integer, ByVal title As String) As Integer
            LastResponse = MsgBox(text, CType(style, MsgBoxStyle), title)
            Return LastResponse
        End Function

        Public Function MessBox(ByVal text As String, ByVal style As MsgBoxStyle, ByVal title As String) As Integer
            LastResponse = MsgBox(text, style, title)
            Return LastResponse
        End Function
    End Module

End Namespace

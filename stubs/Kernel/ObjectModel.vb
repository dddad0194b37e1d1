' Stand-in for the host's object model (another screen driven from code), only so that the screens
' that call it compile: it starts nothing, and StartAppAndAutomate reports that no screen started.
Namespace Microsoft.Dynamics.SL.ObjectModel

    Public Enum sivEntityStatus
        stNew = 0
        stExisting = 1
    End Enum

    Public Class SIVProperty
        Public Property Value As Object
    End Class

    Public Class SIVProperties
        Private ReadOnly items As New Dictionary(Of String, SIVProperty)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(ByVal name As String) As SIVProperty
            Get
                If Not items.ContainsKey(name) Then items(name) = New SIVProperty
                Return items(name)
            End Get
        End Property
    End Class

    Public Class SIVControl
        Public Property Value As Object = ""
        Public ReadOnly Property Properties As New SIVProperties
    End Class

    Public Class SIVControls
        Private ReadOnly items As New Dictionary(Of String, SIVControl)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(ByVal name As String) As SIVControl
            Get
                If Not items.ContainsKey(name) Then items(name) = New SIVControl
                Return items(name)
            End Get
        End Property
    End Class

    Public Class SIVApplication
        Implements IDisposable
        Public Property Visible As Boolean
        Public Property EventLog As String = ""
        Public ReadOnly Property Controls As New SIVControls

        Public Function GetEntityStatus(ByVal level As String) As sivEntityStatus
            Return sivEntityStatus.stNew
        End Function
        Public Sub [New](ByVal level As String)
        End Sub
        Public Sub Save()
        End Sub
        Public Sub Delete(ByVal level As String)
        End Sub
        Public Function First(ByVal level As String) As Boolean
            Return False
        End Function
        Public Function [Next](ByVal level As String) As Boolean
            Return False
        End Function
        Public Sub Quit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Namespace Solomon.Kernel
    Partial Public Module VBTools
        ''' <summary>Would start another screen to drive: none can be started here, so hScreenID reports it.</summary>
        Public Function StartAppAndAutomate(ByVal exeName As String, ByRef hScreenID As Short, ByRef hScreenHandle As Integer) As Microsoft.Dynamics.SL.ObjectModel.SIVApplication
            hScreenID = -1
            hScreenHandle = 0
            Return Nothing
        End Function
    End Module
End Namespace

Namespace PDAGeneralLibrary
Public Class cVERSION

    ''' <summary>
    ''' Build number of this library.
    ''' </summary>
    Public Shared ReadOnly Property GETVERSION() As Integer
        Get
            ' A fixed number not read from the assembly, so it must be raised by hand for each
            ' build.
            Return 101
        End Get
    End Property

End Class
End Namespace

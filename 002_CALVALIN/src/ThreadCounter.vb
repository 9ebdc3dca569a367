Public Class ThreadCounter
    ''' <summary>
    ''' Each worker class adds one here after writing its cell, whether its lookup succeeded or not,
    ''' through Interlocked, as up to 255 workers add at the same moment.
    ''' </summary>
    Public Tc As Integer = 0
End Class

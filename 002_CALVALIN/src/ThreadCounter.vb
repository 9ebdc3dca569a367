Public Class ThreadCounter
    ''' <summary>
    ''' Each worker class adds one here after writing its cell, whether its lookup succeeded or not.
    ''' </summary>
    Public Tc As Integer = 0
End Class

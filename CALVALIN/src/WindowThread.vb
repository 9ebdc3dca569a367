''' <summary>
''' The work of a thread that writes to a window through Invoke. Once the user has closed that
''' window, Invoke throws; then the work ends there, and the program goes on.
''' </summary>
Public Module WindowThread
    Public Function WhileOpen(ByVal work As Threading.ThreadStart) As Threading.ThreadStart
        Return Sub()
                   Try
                       work()
                   Catch ex As InvalidOperationException
                   End Try
               End Sub
    End Function
End Module

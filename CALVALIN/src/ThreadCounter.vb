Public Class ThreadCounter
    ''' <summary>
    ''' Each worker class adds one here after writing its cell, whether its lookup succeeded or not,
    ''' through Interlocked, as up to 255 workers add at the same moment.
    ''' </summary>
    Public Tc As Integer = 0

    ''' <summary>
    ''' Adds a worker's cell to its row on the window's thread, then counts the worker; counted too
    ''' when the window has been closed meanwhile, so the scan's wait ends.
    ''' </summary>
    Public Sub AddCell(ByVal row As ListViewItem, ByVal cell As ListViewItem.ListViewSubItem)
        Try
            row.ListView.Invoke(New MethodInvoker(Sub() row.SubItems.Add(cell)))
        Catch ex As Exception
        End Try
        Threading.Interlocked.Increment(Tc)
    End Sub
End Class

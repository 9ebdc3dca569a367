Public Class GetMACUI

    Public IP As String
    Public lvi As ListViewItem
    Public tc As ThreadCounter

    Public Sub main()
        Try

            Dim x As New GetMac
            Dim mac As String = x.GetMACStringHex(x.GetMacAddress(IP))
            Dim lvs As New ListViewItem.ListViewSubItem
            lvs.Text = mac
            lvi.ListView.Invoke(New MethodInvoker(Sub() lvi.SubItems.Add(lvs)))
        Catch ex As Exception

        End Try
        ' Raises the shared count the scan waits on, also when the lookup or the window failed.
        Threading.Interlocked.Increment(tc.Tc)
    End Sub

End Class

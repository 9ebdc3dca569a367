' Resolves one IP address to its host name by reverse DNS and adds the name as a cell of that
' address's row through the shared ThreadCounter. If the lookup throws, a fallback text is added
' instead.
Option Explicit On 

Imports System.Management
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Dns
Imports System.Net.NetworkInformation


Public Class modHostName

    Private host As String
    Private dnsObj As Dns
    Private entry As IPHostEntry
    Public IP As String
    Public lvi As ListViewItem
    Public tc As ThreadCounter
    Public rtf As RichTextBox

    Public Sub MainHostNames()
        Try
            entry = GetHostByAddress(IP)
            host = entry.HostName
        Catch ex As Exception
            host = "n.a. / unbekannt / unknown"
        End Try
        Dim lvsi As New ListViewItem.ListViewSubItem()
        lvsi.Text = host
        tc.AddCell(lvi, lvsi)
    End Sub
End Class

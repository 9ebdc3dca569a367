' Fills one list row's cell with a login profile name from the computer at IP. MainNETNames
' resolves IP by reverse DNS, and UserINFO reads Win32_NetworkLoginProfile over WMI. The shared
' ThreadCounter then adds the cell on the window's thread and counts the worker.
Imports system.net
Imports System.Management
Imports Microsoft.Win32
Public Class modNET
Public IP As String
Dim host As String
Public lvi As System.Windows.Forms.ListViewItem
Dim dns As Dns, entry As IPHostEntry
Dim ainfo As New AssemblyInfo
Public tc As ThreadCounter
Public rtf As RichTextBox
Sub MainNETNames()
    Try
        entry = System.Net.Dns.GetHostByAddress(IP)
        ' UserINFO catches its own WMI errors, so only a failed DNS lookup leads to the
        ' placeholder text below.
        host = UserINFO(entry.HostName)
    Catch ex As Exception
        host = "unbekannt/n.a."
    End Try
    Dim ls As System.Windows.Forms.ListViewItem.ListViewSubItem
    ls = New System.Windows.Forms.ListViewItem.ListViewSubItem
    ls.Text = host
    tc.AddCell(lvi, ls)
End Sub
Dim s, stdbl, sselect As String
Dim objWMI, objErgebnis, objInstances As Object
Dim strComputer As String = System.Environment.MachineName
Dim cpuid, s2, s3, s3SR, s4, s6 As String
Dim Family, CPUType, MemType, StatusInfo As String
Dim strUser As String
Dim strPassword As String
Dim strIndex As String
Dim strWQL As New System.Management.ObjectQuery
Dim collResult, collResult2, objDevice As Object
Dim s4DT As String
Dim reg, key, subkey As RegistryKey
Function UserINFO(ByVal Hostname As String)
    Try
        objWMI = GetObject("winmgmts:\\" & Hostname)
        objErgebnis = objWMI.InstancesOf("Win32_NetworkLoginProfile")
        ' Each profile overwrites s, so the cell shows the last name enumerated. A profile whose
        ' Name read throws is skipped and keeps the earlier value.
        For Each objInstances In objErgebnis
            Try
                s = LTrim(objInstances.Name.ToString)
            Catch ex As Exception
            End Try

        Next
        Return s
    Catch ex As Exception
    End Try
End Function
End Class

' Fills one list row's cell with the domain role of the computer at IP. MainRoleNames resolves IP
' by reverse DNS, and CurrentRole asks that host's Win32_ComputerSystem over WMI for DomainRole.
' It turns that number into a readable label before the shared ThreadCounter adds the cell and
' counts the worker.
Imports system.net
Imports System.Management
Imports Microsoft.Win32
Public Class modRole
Public IP As String
Dim host As String
Public lvi As System.Windows.Forms.ListViewItem
Dim dns As Dns, entry As IPHostEntry
Dim ainfo As New AssemblyInfo
Public tc As ThreadCounter
Public rtf As RichTextBox
Sub MainRoleNames()
    Try
        entry = System.Net.Dns.GetHostByAddress(IP)
        host = CurrentRole(entry.HostName)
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
''' <summary>
''' The parameter hides the strComputer field, which holds the local machine name. Here it carries
''' the resolved remote host name.
''' </summary>
Function CurrentRole(ByVal strComputer As String)
    Try
        Dim objWMI, objResults, objResult
        Dim i As String
        Dim strRole As String
        ' Unlike the other workers, this moniker asks for impersonation and names the root\cimv2
        ' namespace explicitly.
        objWMI = GetObject("winmgmts:" _
        & "{impersonationLevel=impersonate}!\\" & strComputer _
        & "\root\cimv2")
        objResults = objWMI.ExecQuery _
        ("Select DomainRole from Win32_ComputerSystem")
        For Each objResult In objResults
            ' Numbers 0 to 5 map to labels; for example, DomainRole 3 gives "Member Server". Any
            ' other number leaves strRole unchanged, which means Nothing on the first pass or the
            ' previous label after that.
            Select Case objResult.DomainRole
                Case 0
                    strRole = "Standalone Workstation"
                Case 1
                    strRole = "Member Workstation"
                Case 2
                    strRole = "Standalone Server"
                Case 3
                    strRole = "Member Server"
                Case 4
                    strRole = "Backup Domain Controller"
                Case 5
                    strRole = "Primary Domain Controller"
            End Select
            i = strRole
        Next
        Return i
    Catch ex As Exception
    End Try
End Function
End Class

Imports system.net
Imports System.Management
Imports Microsoft.Win32
Public Class modLastBoot
Public IP As String
Dim host As String
Public lvi As System.Windows.Forms.ListViewItem
Dim dns As Dns, entry As IPHostEntry
Dim ainfo As New AssemblyInfo
Public tc As ThreadCounter
Public rtf As RichTextBox
''' <summary>
''' Runs once per list row as a worker. It does a reverse DNS lookup on IP, then a WMI query on the
''' resolved name. The placeholder text appears only when the DNS lookup throws, because
''' LastBootINFO catches its own errors and returns Nothing instead.
''' </summary>
Sub MainLastBoot()
    Try
        entry = System.Net.Dns.GetHostByAddress(IP)
        host = LastBootINFO(entry.HostName)
    Catch ex As Exception
        host = "unbekannt/n.a."
    End Try
    Dim ls As System.Windows.Forms.ListViewItem.ListViewSubItem
    ls = New System.Windows.Forms.ListViewItem.ListViewSubItem
    ls.Text = host
    ' This runs after the cell is added, on success and on failure alike, so every worker that
    ' gets here adds exactly one.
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
Function LastBootINFO(ByVal Hostname As String)
    Try
        objWMI = GetObject("winmgmts:\\" & Hostname)
        objErgebnis = objWMI.InstancesOf("Win32_OperatingSystem")
        ' With several instances, the last one parsed wins. With none, s keeps whatever an earlier
        ' call on this object stored.
        For Each objInstances In objErgebnis
            Try
                s = WmiToDT(LTrim(objInstances.LastBootUpTime.ToString))
            Catch ex As Exception
            End Try

        Next
        Return s
    Catch ex As Exception
    End Try
End Function
''' <summary>
''' Reads the WMI datetime by position: characters 1-4 are the year, 5-6 the month, 7-8 the day, and
''' 9-14 hour, minute and second. The fraction and UTC offset after that are ignored. Any parse
''' error returns Nothing.
''' </summary>
Function WmiToDT(ByVal dtInfo)
    Try
        WmiToDT = DateSerial( _
        CInt(Left(dtInfo, 4)), _
        CInt(Mid(dtInfo, 5, 2)), _
        CInt(Mid(dtInfo, 7, 2)))
        WmiToDT &= " / " & _
        TimeSerial( _
        CInt(Mid(dtInfo, 9, 2)), _
        CInt(Mid(dtInfo, 11, 2)), _
        CInt(Mid(dtInfo, 13, 2)))
    Catch ex As Exception
    End Try
End Function
End Class

' Reads the processor name of one remote host over WMI and adds it as a cell to that host's list
' view row. MainCPUNames is the thread entry point: it resolves IP back to a host name, passes
' that name to CPUINFO, and hands the result to the shared ThreadCounter together with the row. If
' resolving the address throws, a fallback text is handed over instead.
Option Explicit On 

Imports System.Management
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Dns
Imports System.Net.NetworkInformation

Public Class modCPU

    Private host As String
    Private dnsObj As Dns
    Private entry As IPHostEntry
    Private ainfo As New AssemblyInfo
    Private s As String
    Private stdbl As String
    Private sselect As String
    Private objWMI As Object
    Private objErgebnis As Object
    Private objInstances As Object
    Private strComputer As String = Environment.MachineName()
    Private strWQL As New ObjectQuery
    Private cpuid As String
    Private s2 As String
    Private s3 As String
    Private s3SR As String
    Private s4 As String
    Private s6 As String
    Private Family As String
    Private CPUType As String
    Private MemType As String
    Private StatusInfo As String
    Private strUser As String
    Private strPassword As String
    Private strIndex As String
    Private collResult As Object
    Private collResult2 As Object
    Private objDevice As Object
    Private s4DT As String
    Private reg As RegistryKey
    Private key As RegistryKey
    Private subkey As RegistryKey
    Public IP As String
    Public lvi As ListViewItem
    Public tc As ThreadCounter
    Public rtf As RichTextBox

    ''' <summary>
    ''' tc.AddCell is called on both the success path and the fallback path, so each started worker
    ''' delivers exactly one cell.
    ''' </summary>
    Public Sub MainCPUNames()
        Try
            entry = GetHostByAddress(IP)
            host = CPUINFO(entry.HostName)
        Catch ex As Exception
            host = "unbekannt/n.a."
        End Try
        Dim lvsi As New ListViewItem.ListViewSubItem()
        lvsi.Text = host
        tc.AddCell(lvi, lvsi)
    End Sub
    ''' <summary>
    ''' Connects through the winmgmts moniker and enumerates Win32_Processor. s is overwritten for
    ''' each instance, so with several processors the last one's name is returned. If connecting
    ''' throws, the Catch leaves the function without a Return, so it yields Nothing.
    ''' </summary>
    Function CPUINFO(ByVal Hostname As String)
        Try
            objWMI = GetObject("winmgmts:\\" & Hostname)
            objErgebnis = objWMI.InstancesOf("Win32_Processor")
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

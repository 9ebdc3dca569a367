' Reads the service pack text of one remote host's operating system over WMI and adds it as a cell
' to that host's row. MainCSDNames resolves IP to a host name, queries that host through CSDINFO,
' and always passes a cell, or the fallback text, to the shared ThreadCounter.
Option Explicit On 

Imports System.Management
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Dns
Imports System.Net.NetworkInformation

Public Class modCSD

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
    ''' The fallback text is used only when the reverse lookup throws. CSDINFO catches its own
    ''' errors.
    ''' </summary>
    Public Sub MainCSDNames()
        Try
            entry = GetHostByAddress(IP)
            host = CSDINFO(entry.HostName)
        Catch ex As Exception
            host = "unbekannt/n.a."
        End Try
        Dim lvsi As New ListViewItem.ListViewSubItem()
        lvsi.Text = host
        tc.AddCell(lvi, lvsi)
    End Sub
    ''' <summary>
    ''' Enumerates Win32_OperatingSystem and keeps the last instance's CSDVersion, trimmed on the
    ''' left. A failure reading one instance leaves s unchanged, and a failure connecting yields
    ''' Nothing.
    ''' </summary>
    Function CSDINFO(ByVal Hostname As String)
        Try
            objWMI = GetObject("winmgmts:\\" & Hostname)
            objErgebnis = objWMI.InstancesOf("Win32_OperatingSystem")
            For Each objInstances In objErgebnis
                Try
                    s = LTrim(objInstances.CSDVersion.ToString)
                Catch ex As Exception
                End Try
            Next

            Return s

        Catch ex As Exception

        End Try

    End Function
End Class

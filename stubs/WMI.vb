Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation

''' <summary>
''' Stand-in for WMI, compiled into CALVALIN: Mono's GetObject binds no monikers. The program's
''' GetObject("winmgmts:...") calls reach this module's GetObject, which serves a moniker naming
''' this machine with the facts read from this machine, throws for any other host as an
''' unreachable WMI does, and hands every other path on to the runtime's GetObject.
''' </summary>
Public Module GetObjectStandIn
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName Is Nothing OrElse Not PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return Interaction.GetObject(PathName, [Class])
        End If
        Dim host As String = "."
        Dim start As Integer = PathName.IndexOf("\\")
        If start >= 0 Then host = PathName.Substring(start + 2).Split("\"c)(0)
        If host <> "." AndAlso Not IsThisMachine(host) Then
            Throw New Runtime.InteropServices.COMException("The RPC server is unavailable.", &H800706BA)
        End If
        Return New WmiService
    End Function

    Private Function IsThisMachine(ByVal host As String) As Boolean
        Dim own As New List(Of IPAddress)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            For Each a In nic.GetIPProperties().UnicastAddresses
                own.Add(a.Address)
            Next
        Next
        Try
            For Each a As IPAddress In Dns.GetHostAddresses(host)
                If IPAddress.IsLoopback(a) OrElse own.Contains(a) Then Return True
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function
End Module

''' <summary>The WMI service of this machine: the classes and the one query the program reads.</summary>
Public Class WmiService
    Public Function InstancesOf(ByVal className As String) As List(Of WmiObject)
        Dim o As New WmiObject
        Select Case className.ToLowerInvariant()
            Case "win32_processor"
                o.Name = ProcField("/proc/cpuinfo", "model name", ":")
            Case "win32_operatingsystem"
                o.Caption = ProcField("/etc/os-release", "PRETTY_NAME", "=").Trim(""""c)
                o.SerialNumber = ReadText("/etc/machine-id")
                o.CSDVersion = ReadText("/proc/sys/kernel/osrelease")
                Dim boot As Date = Now.AddSeconds(-Val(ReadText("/proc/uptime")))
                Dim offset As TimeSpan = TimeZone.CurrentTimeZone.GetUtcOffset(boot)
                o.LastBootUpTime = boot.ToString("yyyyMMddHHmmss.ffffff") & If(offset < TimeSpan.Zero, "-", "+") & Math.Abs(CInt(offset.TotalMinutes)).ToString("000")
            Case "win32_networkloginprofile"
                o.Name = Environment.UserName
            Case "win32_computersystem"
                ' Not joined to a domain: a standalone workstation.
                o.DomainRole = 0
                o.Name = Environment.MachineName
            Case Else
                Return New List(Of WmiObject)
        End Select
        Return New List(Of WmiObject) From {o}
    End Function

    ''' <summary>"Select ... from CLASS": the instances of that class.</summary>
    Public Function ExecQuery(ByVal wql As String) As List(Of WmiObject)
        Dim words As String() = wql.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return InstancesOf(words(Array.FindIndex(words, Function(w) w.ToLowerInvariant() = "from") + 1))
    End Function

    Private Shared Function ReadText(ByVal path As String) As String
        If Not File.Exists(path) Then Return ""
        Return File.ReadAllText(path).Trim()
    End Function

    Private Shared Function ProcField(ByVal path As String, ByVal key As String, ByVal separator As String) As String
        For Each line As String In ReadText(path).Split(ControlChars.Lf)
            Dim at As Integer = line.IndexOf(separator)
            If at > 0 AndAlso line.Substring(0, at).Trim() = key Then Return line.Substring(at + 1).Trim()
        Next
        Return ""
    End Function
End Class

''' <summary>One WMI instance; only the properties of its class are set.</summary>
Public Class WmiObject
    Public Property Name As String
    Public Property Caption As String
    Public Property SerialNumber As String
    Public Property CSDVersion As String
    Public Property LastBootUpTime As String
    Public Property DomainRole As Integer
End Class

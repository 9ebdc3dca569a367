' Starts a program under another account's credentials by calling CreateProcessWithLogonW with the
' user name, domain, password, command line and start folder given to the shared Run method. Run
' builds a default STARTUPINFO with only its size set and lets the call fill a
' PROCESS_INFORMATION. A zero result becomes a Win32Exception. Otherwise Run closes both returned
' handles without waiting, so the started program runs on by itself.
Imports System.Runtime.InteropServices

Public Class RunAs
    Private Const CREATE_NEW_CONSOLE As Long = &H10L
    Private Const CREATE_NEW_PROCESS_GROUP As Long = &H200L
    Private Const CREATE_SEPARATE_WOW_VDM As Long = &H800L
    Private Const CREATE_SUSPENDED As Long = &H4L
    Private Const CREATE_UNICODE_ENVIRONMENT As Long = &H400L
    Private Const CREATE_WITH_USERPROFILE As Integer = &H2000000

    Private Const ABOVE_NORMAL_PRIORITY_CLASS As Long = &H8000L
    Private Const BELOW_NORMAL_PRIORITY_CLASS As Long = &H4000L
    Private Const HIGH_PRIORITY_CLASS As Long = &H80L
    Private Const IDLE_PRIORITY_CLASS As Long = &H40L
    Private Const NORMAL_PRIORITY_CLASS As Long = &H20L
    Private Const REALTIME_PRIORITY_CLASS As Long = &H100L

    Private Const LOGON_WITH_PROFILE As Long = &H1L
    Private Const LOGON_NETCREDENTIALS_ONLY As Long = &H2L
    Private Const CREATE_DEFAULT_ERROR_MODE As Integer = &H4000000

    ''' <summary>
    ''' Unicode marshalling passes the string fields as wide-character pointers, matching the W
    ''' entry point; Run leaves every field but cb at zero or Nothing, so the new process gets
    ''' default startup settings.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Private Structure STARTUPINFO
        Public cb As Integer
        Public lpReserved As String
        Public lpDesktop As String
        Public lpTitle As String
        Public dwX As Integer
        Public dwY As Integer
        Public dwXSize As Integer
        Public dwYSize As Integer
        Public dwXCountChars As Integer
        Public dwYCountChars As Integer
        Public dwFillAttribute As Integer
        Public dwFlags As Integer
        Public wShowWindow As Short
        Public cbReserved2 As Short
        Public lpReserved2 As System.IntPtr
        Public hStdInput As System.IntPtr
        Public hStdOutput As System.IntPtr
        Public hStdError As System.IntPtr
    End Structure

    ''' <summary>
    ''' CreateProcessWithLogonW fills this with the handles and ids of the new process and its first
    ''' thread; the caller owns the handles and must close them.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure PROCESS_INFORMATION
        Public hProcess As System.IntPtr
        Public hThread As System.IntPtr
        Public dwProcessId As Integer
        Public dwThreadId As Integer
    End Structure

    Private Declare Unicode Function CloseHandle Lib "kernel32" (ByVal hObject As System.IntPtr) As Integer

    ''' <summary>
    ''' lpEnvironment is typed Integer so that passing 0 gives a null environment pointer; the
    ''' function returns nonzero on success and zero on failure.
    ''' </summary>
    Private Declare Unicode Function CreateProcessWithLogonW Lib "advapi32" (ByVal lpUsername As String, ByVal lpDomain As String, ByVal lpPassword As String, ByVal dwLogonFlags As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As String, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Integer

    Public Sub New()

    End Sub

    Public Shared Sub Run(ByVal UserName As String, ByVal Password As String, ByVal DomainName As String, ByVal CommandLine As String, ByVal StartIn As String)
        Dim nRet As Integer
        Dim pi As PROCESS_INFORMATION = New PROCESS_INFORMATION()
        Dim si As STARTUPINFO = New STARTUPINFO()
        ' CreateProcessWithLogonW reads cb to learn the structure's layout, so cb must hold the
        ' marshalled size.
        si.cb = Marshal.SizeOf(si) ' the size first

        ' run the program as this user

        nRet = CreateProcessWithLogonW(UserName, DomainName, _
            Password, LOGON_WITH_PROFILE, _
            Nothing, CommandLine, _
            NORMAL_PRIORITY_CLASS, 0, _
            StartIn, si, pi)

        ' A zero return means no process was started; the parameterless Win32Exception takes the
        ' last Win32 error, which Declare functions record.
        If nRet = 0 Then Throw New System.ComponentModel.Win32Exception()
        ' Closing these handles only releases this program's references; the new process keeps
        ' running.
        CloseHandle(pi.hThread)
        CloseHandle(pi.hProcess)

    End Sub
End Class

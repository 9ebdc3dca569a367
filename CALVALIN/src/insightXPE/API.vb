' Win32 declarations for walking network resources through mpr.dll, plus SendMessage for window
' messages such as those in ListViewMsg. A walk opens a handle with WNetOpenEnum, calls
' WNetEnumResource on it again while it returns NO_ERROR, and ends with WNetCloseEnum. The
' constants supply the scope, type, usage and display-type values. The A aliases select the ANSI
' entry points, which match the default ANSI marshalling of the structures.
Imports System.Runtime.InteropServices
Namespace insightXPE
Public Class API
    ' NETRESOURCE dwScope
    Public Const RESOURCE_CONNECTED As Integer = &H1
    Public Const RESOURCE_GLOBALNET As Integer = &H2
    Public Const RESOURCE_REMEMBERED As Integer = &H3
    ' NETRESOURCE dwDisplayType
    Public Const RESOURCEDISPLAYTYPE_DIRECTORY As Long = &H9
    Public Const RESOURCEDISPLAYTYPE_DOMAIN As Long = &H1
    Public Const RESOURCEDISPLAYTYPE_FILE As Long = &H4
    Public Const RESOURCEDISPLAYTYPE_GENERIC As Long = &H0
    Public Const RESOURCEDISPLAYTYPE_GROUP As Long = &H5
    Public Const RESOURCEDISPLAYTYPE_NETWORK As Long = &H6
    Public Const RESOURCEDISPLAYTYPE_ROOT As Long = &H7
    Public Const RESOURCEDISPLAYTYPE_SERVER As Long = &H2
    Public Const RESOURCEDISPLAYTYPE_SHARE As Long = &H3
    Public Const RESOURCEDISPLAYTYPE_SHAREADMIN As Long = &H8
    ' NETRESOURCE dwType 
    Public Const RESOURCETYPE_ANY As Integer = 0
    Public Const RESOURCETYPE_DISK As Integer = &H1
    Public Const RESOURCETYPE_PRINT As Integer = &H2
    Public Const RESOURCETYPE_UNKNOWN As Integer = &HFFFF
    ' NETRESOURCE dwUsage   
    Public Const RESOURCEUSAGE_ALL As Integer = &H0
    Public Const RESOURCEUSAGE_CONNECTABLE As Integer = &H1
    Public Const RESOURCEUSAGE_CONTAINER As Integer = &H2
    ''' <summary>
    ''' &amp;H80000000 is the sign bit, so as an Integer this value is negative.
    ''' </summary>
    Public Const RESOURCEUSAGE_RESERVED As Integer = &H80000000
    ' errors
    Public Const NO_ERROR As Integer = 0
    Public Const ERROR_MORE_DATA As Integer = 234
    ' WNetOpenEnum dwScope   
    Public Const RESOURCE_ENUM_ALL As Integer = &HFFFFFFFF
    ' Declares
    Public Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Input form of the resource record: its strings are marshalled as pointers to ANSI text when
    ''' it is passed to WNetOpenEnum as the container to list.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure NETRESOURCE_REAL
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public sLocalName As String
        Public sRemoteName As String
        Public sComment As String
        Public sProvider As String
    End Structure

    ''' <summary>
    ''' Output form: the name fields hold raw 32-bit addresses into the enumeration buffer and must
    ''' be read by hand rather than marshalled as strings.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public pLocalName As Integer
        Public pRemoteName As Integer
        Public pComment As Integer
        Public pProvider As Integer
    End Structure

    Declare Function WNetOpenEnum Lib "mpr.dll" Alias "WNetOpenEnumA" (ByVal dwScope As Integer, ByVal dwType As Integer, ByVal dwUsage As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef lpNetResource As NETRESOURCE_REAL, ByRef lphEnum As Integer) As Integer
    ''' <summary>
    ''' lpcCount carries the number of entries wanted on input and the number returned on output;
    ''' lpBufferSize is the byte size of lpBuffer.
    ''' </summary>
    Declare Function WNetEnumResource Lib "mpr.dll" Alias "WNetEnumResourceA" (ByVal hEnum As Integer, ByRef lpcCount As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef lpBuffer As NETRESOURCE, ByRef lpBufferSize As Integer) As Integer
    Declare Function WNetCloseEnum Lib "mpr.dll" Alias "WNetCloseEnum" (ByVal hEnum As Integer) As Integer
End Class
End Namespace

' Wraps the Win32 NetMessageBufferSend call from NETAPI32 so a caller can send a text message to a
' named recipient and get back a readable status. Send passes its strings straight to the native
' function and hands the numeric result to GetNetSendMessageStatus, which turns known network and
' Win32 error codes into English text. Both methods are shared and keep no state between calls.
Option Strict On
Option Explicit On 
Imports System.Runtime.InteropServices

Public Class NetSend

    Public Sub New()
    End Sub

    Private Const ERROR_ACCESS_DENIED As Long = 5L
    Private Const ERROR_BAD_NETPATH As Long = 53L
    Private Const ERROR_INVALID_PARAMETER As Long = 87L
    Private Const ERROR_NOT_SUPPORTED As Long = 50L
    Private Const ERROR_INVALID_NAME As Long = 123L
    Private Const NERR_BASE As Long = 2100L
    Private Const NERR_SUCCESS As Long = 0L
    Private Const NERR_NetworkError As Long = 2136L
    Private Const NERR_NameNotFound As Long = 2273L
    Private Const NERR_UseNotFound As Long = 2250L

    ''' <summary>
    ''' The Unicode declaration with LPWStr marshalling delivers every string to the native call as
    ''' UTF-16, so buflen must be given in bytes rather than characters.
    ''' </summary>
    Public Declare Unicode Function NetMessageBufferSend Lib "NETAPI32.dll" (<MarshalAs(UnmanagedType.LPWStr)> ByVal servername As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal msgname As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal fromname As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal buf As String, ByVal buflen As Integer) As Integer

    Public Shared Function Send(ByVal destination As String, ByVal From As String, ByVal message As String) As String

        Dim nError As Long
        ' Nothing as the server name runs the call on the local computer, and the buffer length
        ' passed below is message.Length * 2 because each UTF-16 character takes two bytes, e.g.
        ' "Hi" gives 4.
        Dim sSystemName As String = Nothing

        'Send the net send messgae
        nError = NetMessageBufferSend(sSystemName, destination, From, message, (message.Length * 2))

        Return GetNetSendMessageStatus(nError)

    End Function
    ''' <summary>
    ''' Maps a status code to a message by exact match, so 2273 yields "Send To not found", while
    ''' any code not listed, such as 2100, falls through to the Else text.
    ''' </summary>
    Public Shared Function GetNetSendMessageStatus(ByVal nError As Long) As String

        Dim sMsg As String

        'Return if there is an error
        Select Case nError

            Case NERR_SUCCESS
                sMsg = "The message was successfully sent"
            Case NERR_NameNotFound
                sMsg = "Send To not found"
            Case NERR_NetworkError
                sMsg = "General network error occurred"
            Case NERR_UseNotFound
                sMsg = "Network connection not found"
            Case ERROR_ACCESS_DENIED
                sMsg = "Access to computer denied"
            Case ERROR_BAD_NETPATH
                sMsg = "Sent From server name not found."
            Case ERROR_INVALID_PARAMETER
                sMsg = "Invalid parameter(s) specified."
            Case ERROR_NOT_SUPPORTED
                sMsg = "Network request not supported."
            Case ERROR_INVALID_NAME
                sMsg = "Illegal character or malformed name."
            Case Else
                sMsg = "Unknown error executing command."
        End Select
        Return sMsg
    End Function
End Class

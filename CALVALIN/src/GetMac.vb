Imports System.Runtime.InteropServices
''' <summary>
''' The MAC is read into a Long, whose 8 bytes hold the 6-byte address.
''' </summary>
Public Class GetMac

    Private Declare Function SendARP Lib "iphlpapi.dll" (ByVal DestIP As Integer, _
        ByVal SrcIP As Integer, ByRef pMacAddr As Long, ByRef PhyAddrLen As Integer) As Integer

    ''' <summary>
    ''' Converts the dotted string into the integer form SendARP takes.
    ''' </summary>
    Private Declare Function inet_addr Lib "wsock32.dll" (ByVal s As String) As Integer


    ' gets the Mac address of the device with the given IP!
    Public Function GetMacAddress(ByVal IP As String) As Byte()

        Dim destip, srcip, len As Integer, macAddr As Long
        Dim tmp As IntegerTypes


        'initialize integers
        destip = inet_addr(IP)
        ' 0 lets the system choose the source interface.
        srcip = 0
        ' On input this is the buffer size in bytes. On return it holds the length actually
        ' written.
        len = 6


        Try

            '-----------------------------------------------------------
            ' runs the API SendARP
            ' if executed successfully, returns a long value equal 0
            '-----------------------------------------------------------
            If SendARP(destip, srcip, macAddr, len) = 0 Then

                ' A length of 0 means no address came back.
                If (Not len = 0) And (Not IsNothing(macAddr)) Then

                    'creates an instance of IntegerTypes object to be used for
                    'extracting each byte from the integer value returned in the API
                    tmp = New IntegerTypes()
                    tmp.Long0 = macAddr

                    'Returns a byte array that contains the mac address distributed over each
                    'member of the array
                    Dim bytes As Byte() = New Byte(5) {tmp.Byte0, tmp.Byte1, tmp.Byte2, tmp.Byte3, tmp.Byte4, tmp.Byte5}

                    Return bytes

                End If
            End If
        Catch
        End Try


    End Function


    ' converts the mac address returned in the array in a hexadecimal formatted string
    Public Function GetMACStringHex(ByVal tab() As Byte) As String
        ' returns the mac through a HEX string instead of a byte array
        Dim i As Integer
        Dim strMac As String
        ' A failed lookup returns Nothing, which becomes an empty string here. The scan reads an
        ' empty MAC column as no answer.
        If IsNothing(tab) Then Return ""
        For i = 0 To 5
            strMac &= customformat(tab(i)) & ":"
        Next
        ' Drops the trailing colon, giving for example "00:1a:2b:3c:4d:5e".
        Return Left(strMac, Len(strMac) - 1)
    End Function


    ' formats the string in a single byte hexadecimal value
    ' This will be the segments of the mac address!
    Public Function customformat(ByVal c As Byte) As String

        Dim tmp As String

        ' "x" gives lowercase hex with no padding, so 10 becomes "a" and is padded to "0a".
        tmp = Format(c, "x")

        Select Case Len(tmp)
            Case 0
                tmp = "00"
            Case 1
                tmp = "0" & tmp
        End Select

        Return tmp

    End Function

End Class

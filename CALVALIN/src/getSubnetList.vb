Public Class GetSubnetList

    Public Function GetIPListInCollection(ByVal subnet As String) As Collection
        'Returns a collection of every IP in the specified subnet
        Dim tmparray() As String
        Dim col As Collection
        Dim i As Integer

        'build array based on any "."s in the value
        tmparray = Split(subnet, ".")

        ' Input without exactly four parts returns Nothing, and callers must allow for it.
        If UBound(tmparray) <> 3 Then Exit Function 'the submitted string is invalid

        col = New Collection() 'create a new collection that will contain the IPs
        For i = 1 To 255 'create an IP address from each subnet number
            tmparray(3) = i 'set the host number as the last item in the array
            col.Add(Join(tmparray, ".")) 'add the new item to the collection
        Next

        GetIPListInCollection = col
    End Function


    Public Function GetIPListInArray(ByVal subnet As String) As String()


        Dim tmpArray() As String
        Dim destArray() As String
        Dim i As Integer

        'build array based on any "."s in the value
        tmpArray = Split(subnet, ".")

        If UBound(tmpArray) <> 3 Then Exit Function 'the submitted string is invalid

        ' 256 slots. Slot 0 stays Nothing so each index equals its host number.
        ReDim destArray(255)

        For i = 1 To 255 'create an IP address from each subnet number
            tmpArray(3) = i 'set the host number as the last item in the array
            destArray(i) = Join(tmpArray, ".") 'add the new item to the array
        Next

        GetIPListInArray = destArray

    End Function
    Public Function GetIPAddressListInArray(ByVal subnet As String) As Net.IPAddress()

        Dim tmpArray() As String
        Dim destArray() As Net.IPAddress
        Dim i As Integer

        'build array based on any "."s in the value
        tmpArray = Split(subnet, ".")

        If UBound(tmpArray) <> 3 Then Exit Function 'the submitted string is invalid

        ReDim destArray(255)

        For i = 1 To 255 'create an IP address from each subnet number
            tmpArray(3) = i 'set the host number as the last item in the array
            ' Parse throws if the first three parts are not valid numbers.
            destArray(i) = Net.IPAddress.Parse(Join(tmpArray, "."))  'add the new item to the array
        Next

        GetIPAddressListInArray = destArray

    End Function
    Public Function GetIPAddressListInCollection(ByVal subnet As String) As Collection
        'Returns a collection of every IPAddress in the specified subnet
        Dim tmparray() As String
        Dim col As Collection
        Dim i As Integer

        'build array based on any "."s in the value
        tmparray = Split(subnet, ".")

        If UBound(tmparray) <> 3 Then Exit Function 'the submitted string is invalid

        ' Collection is 1-based, so item n holds host n.
        col = New Collection() 'create a new collection that will contain the IPs
        For i = 1 To 255 'create an IP address from each subnet number
            tmparray(3) = i 'set the host number as the last item in the array
            col.Add(Net.IPAddress.Parse(Join(tmparray, "."))) 'add the new item to the collection
        Next

        GetIPAddressListInCollection = col

    End Function

End Class

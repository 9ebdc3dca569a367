Imports System.Configuration
Imports Microsoft.Win32

''' <summary>
''' The licence key from the program's config file, and the registered owner and organisation.
''' </summary>
Public Module regKeys
    Const strCurrentVersion As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"

    ''' <summary>
    ''' A missing key means the trial ("-"), never an empty key.
    ''' </summary>
    Public Function readLic() As String
        Dim strKey As String = ConfigurationManager.AppSettings("LicKey")
        If strKey Is Nothing Then Return "-"
        Return strKey
    End Function

    Public Function readRegOwner() As String
        Return CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & strCurrentVersion, "RegisteredOwner", ""))
    End Function

    Public Function readRegOrg() As String
        Return CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & strCurrentVersion, "RegisteredOrganization", ""))
    End Function
End Module

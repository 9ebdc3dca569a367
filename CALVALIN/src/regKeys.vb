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
        Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        If Not IO.File.Exists(strFile) Then Return "-"
        Using settings As New AppSettings(strFile, False)
            For Each setting As AppSetting In settings
                If setting.Key = "LicKey" Then Return setting.Value
            Next
        End Using
        Return "-"
    End Function

    Public Function readRegOwner() As String
        Return CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & strCurrentVersion, "RegisteredOwner", ""))
    End Function

    Public Function readRegOrg() As String
        Return CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & strCurrentVersion, "RegisteredOrganization", ""))
    End Function
End Module

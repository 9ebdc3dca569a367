''' <summary>Activation, the settings editor and the program's windows.</summary>
<Collection("ui")>
Public Class WindowTests
    ''' <summary>
    ''' The test assembly's own config file, which the settings window saves to, as the assertion on
    ''' its contents below shows.
    ''' </summary>
    Shared ReadOnly Config As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile

    ''' <summary>Runs a step on a copy of the config file, which is put back afterwards.</summary>
    Private Shared Sub OnConfigCopy(ByVal action As Action)
        ' The Finally block writes the saved text back even when an assertion fails, so later
        ' tests again start from the single "LicKey=-" setting.
        Dim original = File.ReadAllText(Config)
        Try
            action()
        Finally
            File.WriteAllText(Config, original)
        End Try
    End Sub

    ''' <summary>
    ''' Each setting is shown as "key=value", with the value taken from the second column.
    ''' </summary>
    Private Shared Function Listed(ByVal fm As fmSettings) As String()
        Return fm.lvSettings.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub SettingsLoadAddUpdateSaveAndReload()
        OnConfigCopy(Sub()
                         Dim fm As New fmSettings
                         Ui.Boxes.Clear()
                         ' All clicks run inside one Ui.Run, so their boxes are answered with OK
                         ' and recorded in order.
                         Ui.Run(Sub()
                                    fm.Show()
                                    Assert.Equal({"LicKey=-"}, Listed(fm))
                                    fm.txtSettingKey.Text = "Server"
                                    fm.txtSettingValue.Text = "127.0.0.1"
                                    fm.cmdAddNew.PerformClick()
                                    ' Adding the same key a second time gives the "already exists"
                                    ' box.
                                    fm.cmdAddNew.PerformClick()
                                    fm.txtSettingValue.Text = "127.0.0.2"
                                    fm.cmdUpdate.PerformClick()
                                    fm.txtSettingKey.Text = ""
                                    ' An update with an empty key is refused with its own box.
                                    fm.cmdUpdate.PerformClick()
                                    fm.cmdSave.PerformClick()
                                    ' Loading empties the list, and listing all settings refills
                                    ' it from the file that was just saved.
                                    fm.cmdLoadCfg.PerformClick()
                                    Assert.Empty(fm.lvSettings.Items)
                                    fm.cmdListAllSettings.PerformClick()
                                End Sub)
                         Assert.Equal({"LicKey=-", "Server=127.0.0.2"}, Listed(fm))
                         ' The five boxes are: added, already exists, updated, empty key and
                         ' saved.
                         Assert.Equal(5, Ui.Boxes.Count)
                         Assert.EndsWith("|New setting added.", Ui.Boxes(0))
                         Assert.Contains("already exists", Ui.Boxes(1))
                         Assert.EndsWith("|Existing setting updated.", Ui.Boxes(2))
                         Assert.Single(Ui.Boxes, Function(b) b.EndsWith("|You must enter a value for the key."))
                         Assert.EndsWith("|Konfiguration Datei gespeichert..", Ui.Boxes(4))
                         Assert.Contains("key=""Server"" value=""127.0.0.2""", File.ReadAllText(Config))
                         fm.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ActivationStoresTheKeyAsLicKey()
        OnConfigCopy(Sub()
                         Dim fm As New fmCreditCard
                         fm.TextBox1.Text = "4242"
                         fm.TextBox2.Text = "4242"
                         fm.TextBox3.Text = "4242"
                         fm.TextBox4.Text = "4242"
                         ' The form is never shown; RegLic is called directly, and Ui.Run answers
                         ' any box it raises.
                         Ui.Run(Sub() fm.RegLic())
                         ' The four boxes are joined in order into the 16-digit LicKey, which is
                         ' then read back.
                         Assert.Equal("4242424242424242", regKeys.readLic)
                         Assert.True(fm.IsValid(regKeys.readLic))
                         ' A key that differs only in its last digit fails the check.
                         Assert.False(fm.IsValid("4242424242424243"))
                     End Sub)
    End Sub

    <Fact>
    Public Sub EncryptThenDecryptAndDecryptOnlyForNamedUsers()
        ' Encrypting and then decrypting with the same key string must give back the original
        ' text.
        Dim secret = encryptionKey.encrypt("geheim", "ENCRYPTION_KEY_PLACEHOLDER")
        Assert.NotEqual("geheim", secret)
        Assert.Equal("geheim", encryptionKey.decrypt(secret, "ENCRYPTION_KEY_PLACEHOLDER"))
        Dim fm As New fmSettings
        fm.Show()
        fm.txtSettingValue.Text = secret
        Ui.Boxes.Clear()
        ' In this process, decryption is refused for the user the tests run as.
        Ui.Run(AddressOf fm.btnDecrypt.PerformClick)
        Assert.Equal({"Access denied|Sorry"}, Ui.Boxes)
        fm.Close()
        ' A local account with one of the names is no domain account.
        Assert.Contains("WINDOW:MessageBoxForm:Access denied|Sorry", Program.Child("decrypt", user:="mustermann"))
    End Sub

    <Fact>
    Public Sub MainMenuOpensHelpReportAndAbout()
        Dim fm As New frmMAIN
        fm.Show()
        fm.rtf.Text = "IP-Adresse:127.0.0.1"
        fm.mnHelpNetstat.PerformClick()
        fm.mnHelp.PerformClick()
        fm.mnReport.PerformClick()
        ' A snapshot of the open windows, which are all closed at the end.
        Dim open = Application.OpenForms.Cast(Of Form)().ToList()
        Assert.Equal("NETSTAT", open.OfType(Of fmHelpNetstat).Single().Text)
        Assert.Contains("QFELog", open.OfType(Of fmHelp).Single().TextBox1.Text)
        Dim report = open.OfType(Of frmRTF).Single()
        Assert.Equal("IP-Adresse:127.0.0.1", report.TextBox1.Text)

        ' ? > About of the report window shows the assembly's own attributes.
        Dim title As String = Nothing
        ' The handler returns True for every window, so Ui.Run records no boxes; the About
        ' window's title and company labels are read before it is closed.
        Ui.Run(AddressOf report.MenuItem5.PerformClick, Function(f)
                                                           If TypeOf f Is fmAbout Then
                                                               title = CType(f, fmAbout).lblTitle.Text & "/" & CType(f, fmAbout).lblCompany.Text
                                                               f.Close()
                                                           End If
                                                           Return True
                                                       End Function)
        Assert.Equal("CALVALIN/OBSATIA", title)
        ' Closing every window in the snapshot also closes fm itself.
        For Each f In open
            f.Close()
        Next
    End Sub
End Class

' Edits the running application's own configuration file through a form. On load it takes the
' config path from the current AppDomain, builds an AppSettings object over it and lists its
' entries in lvSettings. Selecting a row copies its key and value into the two text boxes, and
' Add, Update, Save and the encrypt/decrypt buttons all work from those boxes. Every editing path
' goes through the single mcustAppSettings field: Load replaces it, and Unload or closing disposes
' it and sets it to Nothing. Exceptions from the settings object are shown in a message box, while
' the close, encrypt and decrypt buttons discard theirs.
Imports System.ComponentModel
Partial Public Class fmSettings

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Path of the running application's configuration file, set in Load and passed to the
    ''' AppSettings constructor on each reload.
    ''' </summary>
    Dim mstrCFGFile As String
    Dim mAppSet As Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' The currently loaded settings set; it is Nothing before Load and after Unload, which is why
    ''' ListCustomSettings, Save and Unload test it first.
    ''' </summary>
    Dim mcustAppSettings As AppSettings
    ''' <summary>
    ''' Shared scratch field: it holds the setting built by Add or Update and is also the loop
    ''' variable in ListCustomSettings, so after a listing it refers to the last entry shown.
    ''' </summary>
    Dim mcustAppSet As AppSetting

    Private Sub fmsettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim appSetup As AppDomainSetup = AppDomain.CurrentDomain.SetupInformation
        ' ConfigurationFile is the .config path of the current application domain, normally the
        ' executable's name with .config appended.
        mstrCFGFile = appSetup.ConfigurationFile
        ' Calls the Load button's handler so the form opens with the settings already loaded; a
        ' PerformClick would do nothing here, as the button is not visible before Load ends. Any
        ' load error appears in a message box instead of stopping the form.
        cmdLoadCfg_Click(cmdLoadCfg, EventArgs.Empty)

        ' Lists whatever cmdLoadCfg_Click loaded; if that load failed the field is Nothing and the
        ' list stays empty.
        ListCustomSettings()
    End Sub

    Private Sub cmdLoadCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadCfg.Click
        'custom app configuration settings method one.
        Try
            Dim blnAutoSave As Boolean
            ' The check box decides whether the new AppSettings is created with autosave on; an
            ' indeterminate state counts as off.
            If chkAutoSave.CheckState = CheckState.Checked Then
                blnAutoSave = True
            Else
                blnAutoSave = False
            End If

            ' Reloading disposes any earlier settings object first, so it is released before a new
            ' one is built over the same file.
            If Not (mcustAppSettings Is Nothing) Then
                mcustAppSettings.Dispose()
                mcustAppSettings = Nothing
            End If

            'load settings from the app config file with the chosen AUTOSAVE arg.
            mcustAppSettings = New AppSettings(mstrCFGFile, blnAutoSave)

            ' The list is only cleared here, not refilled; entries appear after List All or, at
            ' startup, the call in Load.
            If lvSettings.Items.Count > 0 Then
                lvSettings.Items.Clear()
            End If

            ' These buttons are enabled only once the constructor has returned without throwing;
            ' UnloadConfigSettings disables them again.
            cmdListAllSettings.Enabled = True
            cmdAddNew.Enabled = True
            cmdUpdate.Enabled = True
            cmdSave.Enabled = True
            cmdUnload.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdListAllSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListAllSettings.Click
        ListCustomSettings()
    End Sub

    Private Sub lvSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSettings.SelectedIndexChanged
        'Allow only 1 simgle row (item) to be Selected and nothing more.
        If lvSettings.SelectedItems.Count = 1 Then
            ' With zero or several rows selected the text boxes keep their previous contents.
            ' SubItems(0) is the key column and SubItems(1) the value added in ListCustomSettings.
            txtSettingKey.Text = lvSettings.SelectedItems.Item(0).SubItems(0).Text
            txtSettingValue.Text = lvSettings.SelectedItems.Item(0).SubItems(1).Text
        End If
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Try
            ' An empty key or value is refused before any AppSetting is built, and focus moves to
            ' the empty box.
            If txtSettingKey.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the key.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingKey.Select()
                Exit Sub
            End If
            If txtSettingValue.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the value field.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingValue.Select()
                Exit Sub
            End If

            ' If no settings are loaded, mcustAppSettings is Nothing and the Add call throws,
            ' which the Catch shows as an error.
            mcustAppSet = New AppSetting(txtSettingKey.Text, txtSettingValue.Text)

            mcustAppSettings.Add(mcustAppSet)

            ' The list is rebuilt from the settings object, so it shows the stored entries rather
            ' than the text box contents.
            ListCustomSettings()
            MessageBox.Show("New setting added.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListCustomSettings()
        If Not (mcustAppSettings Is Nothing) Then
            Try
                ' Clearing first means each call shows the current entries once, with no
                ' duplicates left from an earlier listing.
                lvSettings.Items.Clear()
                Dim lviSetting As ListViewItem
                For Each mcustAppSet In mcustAppSettings
                    ' Each entry becomes a row, with the key in the first column and the value as
                    ' the second sub-item.
                    lviSetting = lvSettings.Items.Add(mcustAppSet.Key)
                    lviSetting.SubItems.Add(mcustAppSet.Value)
                    lviSetting = Nothing
                Next mcustAppSet
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub fmSettings_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Passing True disposes only the settings object and leaves the controls that are being
        ' closed untouched.
        UnloadConfigSettings(True)
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            If txtSettingKey.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the key.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingKey.Select()
                Exit Sub
            End If
            If txtSettingValue.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the value field.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingValue.Select()
                Exit Sub
            End If
            mcustAppSet = New AppSetting(txtSettingKey.Text, txtSettingValue.Text)
            ' Update receives a new AppSetting built from the text boxes; which existing entry it
            ' replaces is decided inside AppSettings.
            mcustAppSettings.Update(mcustAppSet)
            ListCustomSettings()
            MessageBox.Show("Existing setting updated.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'custom app configuration settings.
        If Not (mcustAppSettings Is Nothing) Then
            Try
                ' Writes the current entries through AppSettings; with nothing loaded, the If
                ' above skips the save without any message.
                mcustAppSettings.Save()
                MessageBox.Show("Konfiguration Datei gespeichert..", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdUnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnload.Click
        UnloadConfigSettings(False)
    End Sub

    Private Sub UnloadConfigSettings(ByVal FormClosing As Boolean)
        'custom app configuration settings.
        Try
            If Not (mcustAppSettings Is Nothing) Then
                mcustAppSettings.Dispose()
                mcustAppSettings = Nothing
                ' Controls are reset only for an explicit Unload; when the form is closing they
                ' are left alone.
                If Not FormClosing Then
                    lvSettings.Items.Clear()
                    txtSettingKey.Text = String.Empty
                    txtSettingValue.Text = String.Empty
                    cmdListAllSettings.Enabled = False
                    cmdAddNew.Enabled = False
                    cmdUpdate.Enabled = False
                    cmdSave.Enabled = False
                    cmdLoadCfg.Select()
                    cmdUnload.Enabled = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Disposes the settings before Close; the Closing handler then calls
            ' UnloadConfigSettings again, finds Nothing and does nothing.
            UnloadConfigSettings(True)
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
        Dim varCanDecrypt As Boolean
        Try
            ' Only these exact spellings are accepted; any other name or casing gets Access
            ' denied. Any machine can have a local account of one of these names, so only a
            ' domain account counts: a local account's domain is the machine's own name.
            If System.Environment.UserName = "mustermann.m" Then varCanDecrypt = True
            If Environment.UserName = "Mustermann.M" Then varCanDecrypt = True
            If Environment.UserName = "mustermann" Then varCanDecrypt = True
            If Environment.UserName = "Mustermann" Then varCanDecrypt = True
            ' This test comes after the name tests, so it overrides any earlier match.
            If Environment.UserDomainName = Environment.MachineName Then varCanDecrypt = False
            If varCanDecrypt = True Then
                ' DeCrypttxt has no return type and returns Object, so the result is cast to
                ' String before it is shown.
                Dim result As String = CType(DeCrypttxt(), String)
                MsgBox(result)
            Else
                System.Windows.Forms.MessageBox.Show("Sorry", "Access denied", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts whatever is currently in the value text box, not the stored setting, using a fixed
    ''' key string; with no As clause the function returns Object.
    ''' </summary>
    Function DeCrypttxt()
        Dim strValue As String
        Dim strCryptValue As String = txtSettingValue.Text
        strValue = encryptionKey.decrypt(strCryptValue, "ENCRYPTION_KEY_PLACEHOLDER")
        DeCrypttxt = strValue
    End Function

    Private Sub btnCrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrypt.Click
        Try
            ' Cancel or an empty answer yields an empty string, which is still passed to encrypt
            ' and written into the box.
            Dim NewValue As String = InputBox("Bitte geben Sie den neuen Wert an!", "Neue Verschluesselung")
            ' Only the text box changes here; the value reaches the settings through Add or Update
            ' and the file through Save.
            txtSettingValue.Text = encryptionKey.encrypt(NewValue, "ENCRYPTION_KEY_PLACEHOLDER")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same checks and update as cmdUpdate_Click but without the confirmation message; having no
    ''' return statement, it returns Nothing in every case.
    ''' </summary>
    Function UpDateSettings()
        Try
            If txtSettingKey.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the key.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingKey.Select()
                Exit Function
            End If
            If txtSettingValue.Text = String.Empty Then
                MessageBox.Show("You must enter a value for the value field.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSettingValue.Select()
                Exit Function
            End If
            mcustAppSet = New AppSetting(txtSettingKey.Text, txtSettingValue.Text)
            mcustAppSettings.Update(mcustAppSet)
            ListCustomSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Saves like cmdSave_Click but without the confirmation; errors still appear in a message box,
    ''' and nothing is returned.
    ''' </summary>
    Function SaveSettings()
        'custom app configuration settings.
        If Not (mcustAppSettings Is Nothing) Then
            Try
                mcustAppSettings.Save()

            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Function
End Class

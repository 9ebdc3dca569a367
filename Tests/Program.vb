''' <summary>
''' A child process for the start's paths that end the program with End: `mono Tests.exe CONFIG`
''' runs the program's own start in an application domain whose config file is CONFIG and prints
''' every window and message box it meets. `mono Tests.exe scan` and `mono Tests.exe decrypt` run
''' a step whose end, or user, is the process's own.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args As String())
        Select Case args(0)
            Case "scan" : CloseScanWindowDuringScan()
            Case "decrypt" : Decrypt()
            Case Else
                If args.Length > 1 AndAlso args(1) <> "" Then RunAs(args(1))
                Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = args(0)}
                AppDomain.CreateDomain("start", Nothing, setup).DoCallBack(AddressOf RunStart)
        End Select
        Console.WriteLine("RETURNED")
    End Sub

    ''' <summary>Prints a window the program opens; the main window is closed, so the start returns.</summary>
    Private Function Shown(ByVal f As Form) As Boolean
        Console.WriteLine("WINDOW:" & f.GetType().Name & ":" & Ui.BoxText(f))
        Console.Out.Flush()
        If TypeOf f Is frmMAIN Then f.Close()
        Return False
    End Function

    Private Sub RunStart()
        Ui.Run(AddressOf frmMAIN.Main, AddressOf Shown)
    End Sub

    ''' <summary>Run as, for this user, with the command line given; success ends the program.</summary>
    Private Sub RunAs(ByVal commandLine As String)
        Dim fm As New fmRunAs
        fm.Show()
        fm.txtUserName.Text = Environment.UserName
        fm.txtCommand.Text = commandLine
        Ui.Run(AddressOf fm.cmdOK.PerformClick, AddressOf Shown)
    End Sub

    ''' <summary>The scan window is closed once its scan has listed every address; the scan's threads end then.</summary>
    Private Sub CloseScanWindowDuringScan()
        Dim fm As New fmGetMACAdress
        fm.Show()
        fm.txtVLAN.Text = "127.0.0.0"
        fm.btnStartSearch.PerformClick()
        Ui.WaitFor(Function() fm.listv.Items.Count = 255)
        fm.Close()
    End Sub

    ''' <summary>Decrypt in the settings editor, for the user this process runs as.</summary>
    Private Sub Decrypt()
        Dim fm As New fmSettings
        fm.Show()
        fm.txtSettingValue.Text = encryptionKey.encrypt("geheim", "ENCRYPTION_KEY_PLACEHOLDER")
        Ui.Run(AddressOf fm.btnDecrypt.PerformClick, AddressOf Shown)
    End Sub

    ''' <summary>Starts the program in a child process with the given LicKey; gives what it printed.</summary>
    Public Function RunChild(ByVal licKey As String, Optional ByRef exitCode As Integer = 0, Optional ByVal runAsCommand As String = "") As String
        Dim cfg = Path.Combine(Path.GetTempPath(), "calvalin-" & Guid.NewGuid().ToString("N") & ".config")
        File.WriteAllText(cfg, "<?xml version=""1.0""?><configuration><appSettings><add key=""LicKey"" value=""" & licKey & """/></appSettings></configuration>")
        Return Child("""" & cfg & """ """ & runAsCommand & """", exitCode)
    End Function

    ''' <summary>
    ''' Runs `mono Tests.exe ARGUMENTS` as the user named (else as this one); gives what it printed,
    ''' or Nothing when it has not ended within a minute.
    ''' </summary>
    Public Function Child(ByVal arguments As String, Optional ByRef exitCode As Integer = 0, Optional ByVal user As String = Nothing) As String
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ " & arguments)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        If user IsNot Nothing Then psi.EnvironmentVariables("USER") = user
        Using p = Diagnostics.Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(60000) Then
                p.Kill()
                Return Nothing
            End If
            exitCode = p.ExitCode
            Return output.Result
        End Using
    End Function
End Module

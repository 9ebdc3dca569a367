''' <summary>
''' A child process for the start's paths that end the program with End: `mono Tests.exe CONFIG`
''' runs the program's own start in an application domain whose config file is CONFIG and prints
''' every window and message box it meets.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args As String())
        If args.Length > 1 AndAlso args(1) <> "" Then RunAs(args(1))
        Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = args(0)}
        AppDomain.CreateDomain("start", Nothing, setup).DoCallBack(AddressOf RunStart)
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

    ''' <summary>Starts the program in a child process with the given LicKey; gives what it printed.</summary>
    Public Function RunChild(ByVal licKey As String, Optional ByRef exitCode As Integer = 0, Optional ByVal runAsCommand As String = "") As String
        Dim cfg = Path.Combine(Path.GetTempPath(), "calvalin-" & Guid.NewGuid().ToString("N") & ".config")
        File.WriteAllText(cfg, "<?xml version=""1.0""?><configuration><appSettings><add key=""LicKey"" value=""" & licKey & """/></appSettings></configuration>")
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ """ & cfg & """ """ & runAsCommand & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p = Diagnostics.Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            exitCode = p.ExitCode
            Return output
        End Using
    End Function
End Module

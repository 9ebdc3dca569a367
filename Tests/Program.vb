''' <summary>
''' Child processes for the paths that end the program with End: `mono Tests.exe NAME CONFIG`
''' runs the program's own start in an application domain whose config file is CONFIG and prints
''' every message box and window it meets.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args As String())
        Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = args(1)}
        Dim domain = AppDomain.CreateDomain(args(0), Nothing, setup)
        domain.SetData("scenario", args(0))
        domain.SetData("extra", String.Join(" ", args.Skip(2)))
        domain.DoCallBack(AddressOf RunScenario)
        Console.WriteLine("RETURNED")
    End Sub

    Private Sub RunScenario()
        Dim handler = Function(f As Form) As Boolean
                          Console.WriteLine("WINDOW:" & f.GetType().Name & ":" & Ui.BoxText(f))
                          Console.Out.Flush()
                          If TypeOf f Is frmMAIN Then f.Close()
                          Return False
                      End Function
        Select Case CStr(AppDomain.CurrentDomain.GetData("scenario"))
            Case "start"
                Ui.Run(AddressOf frmMAIN.Main, handler)
            Case "runas"
                Dim fm As New fmRunAs
                fm.Show()
                fm.txtUserName.Text = Environment.UserName
                fm.txtCommand.Text = CStr(AppDomain.CurrentDomain.GetData("extra"))
                Ui.Run(AddressOf fm.cmdOK.PerformClick, handler)
        End Select
    End Sub

    ''' <summary>Runs a child scenario with the given appSettings and gives what it printed.</summary>
    Public Function RunChild(ByVal scenario As String, ByVal licKey As String, Optional ByRef exitCode As Integer = 0, Optional ByVal extra As String = "") As String
        Dim cfg = Path.Combine(Path.GetTempPath(), "calvalin-" & Guid.NewGuid().ToString("N") & ".config")
        File.WriteAllText(cfg, "<?xml version=""1.0""?><configuration><appSettings><add key=""LicKey"" value=""" & licKey & """/></appSettings></configuration>")
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ " & scenario & " """ & cfg & """ " & extra)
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

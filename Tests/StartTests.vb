Imports System.Globalization

''' <summary>The start, its licence and trial check, then the main window.</summary>
<Collection("ui")>
Public Class StartTests
    ''' <summary>
    ''' A unique folder per run, so the trial data never carries over from an earlier run.
    ''' </summary>
    Shared ReadOnly TrialHome As String = Path.Combine(Path.GetTempPath(), "calvalin-trial-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' The process-wide variable is also inherited by the child that
    ''' KeyFailingIsValidEndsWithLizenzverletzung starts.
    ''' </summary>
    Shared Sub New()
        ' A fresh data folder is a fresh isolated store, so the trial starts today.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TrialHome)
    End Sub

    <Fact>
    Public Sub FreshTrialShowsDaysLeftThenMainWindow()
        Dim status As String = Nothing
        Dim mainShown As Boolean
        ' The handler sees each window once, when it first becomes visible, so the splash status
        ' is read as it first appears. Closing frmMAIN lets Main return.
        Ui.Run(AddressOf frmMAIN.Main, Function(f)
                                           If TypeOf f Is fmSplash Then status = CType(f, fmSplash).lblstatus.Text
                                           If TypeOf f Is frmMAIN Then
                                               mainShown = True
                                               f.Close()
                                           End If
                                           Return False
                                       End Function)
        ' A fresh trial runs 10 days from today, shown in the current culture's short date format.
        Assert.StartsWith("Trial valid until: " & Now.AddDays(10).ToShortDateString, status)
        Assert.Contains("Days left!", status)
        Assert.True(mainShown)
    End Sub

    <Fact>
    Public Sub ExpiredTrialAsksForTheKey()
        ' The splash writes the trial's start on its first run; then it is moved 20 days back.
        Ui.Run(Sub() Application.Run(New fmSplash))
        ' The splash leaves its reader of the store open; collecting closes it.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' The store file is looked for by name in every subfolder, because the test does not fix
        ' its path below TrialHome. Twenty days back is past the 10-day trial.
        For Each stored In Directory.GetFiles(TrialHome, "911619.svss", SearchOption.AllDirectories)
            File.WriteAllText(stored, Now.AddDays(-20).ToString() & vbCrLf)
        Next
        Dim creditCard As fmCreditCard = Nothing
        Ui.Boxes.Clear()
        ' The key form gets "1" in each of its four boxes and is closed; returning True keeps it
        ' out of the message box handling. Other boxes are answered Yes.
        Ui.Run(Sub() Application.Run(New fmSplash), Function(f)
                                                        If TypeOf f Is fmCreditCard Then
                                                            creditCard = f
                                                            For Each t In {creditCard.TextBox1, creditCard.TextBox2, creditCard.TextBox3, creditCard.TextBox4}
                                                                t.Text = "1"
                                                            Next
                                                            f.Close()
                                                            Return True
                                                        End If
                                                        Return False
                                                    End Function, DialogResult.Yes)
        Assert.Contains("|Would you please enter your license key?", Ui.Boxes)
        Assert.NotNull(creditCard)
    End Sub

    <Fact>
    Public Sub KeyFailingIsValidEndsWithLizenzverletzung()
        Dim exitCode As Integer
        ' With LicKey "12", the child shows the box, never reaches the main window and never
        ' prints "RETURNED", yet exits with code 0.
        Dim output = Program.RunChild("12", exitCode)
        Assert.Contains("WINDOW:MessageBoxForm:Lizenzverletzung|", output)
        Assert.DoesNotContain("frmMAIN", output)
        Assert.DoesNotContain("RETURNED", output)
        Assert.Equal(0, exitCode)
    End Sub
End Class

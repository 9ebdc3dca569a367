Imports System.Drawing

''' <summary>
''' The scans, the messages and Run as through the stand-ins of stubs/, their windows shown as a user sees them.
''' </summary>
<Collection("ui")>
Public Class HostTests
    ''' <summary>
    ''' A unique temporary folder per test run; the 32 hex digits of the "N" format keep separate
    ''' runs from sharing it. The messaging tests read each delivered message back from a file in it
    ''' named after the recipient.
    ''' </summary>
    Shared ReadOnly Messenger As String = Path.Combine(Path.GetTempPath(), "calvalin-messenger-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' A shared constructor runs before the class is first used, so the variable is set before any
    ''' test here opens a window. Being process-wide, it is also inherited by the child processes
    ''' that Program.Child starts.
    ''' </summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("CALVALIN_MESSENGER_DIR", Messenger)
    End Sub

    ''' <summary>Red, struck out, with the second image.</summary>
    Private Shared Function Dead(ByVal row As ListViewItem) As Boolean
        ' A row counts as dead only when all three marks are present, so a row that is only red
        ' does not count; image index 1 is the second image of the list's image list.
        Return row.ForeColor = Color.Red AndAlso row.ImageIndex = 1 AndAlso row.Font.Strikeout
    End Function

    ''' <summary>
    ''' A ListViewItem's first subitem carries the item's own Text, so the array starts with the
    ''' address and then the further columns.
    ''' </summary>
    Private Shared Function Texts(ByVal row As ListViewItem) As String()
        Return row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
    End Function

    <Fact>
    Public Sub ScanWindowFindsLiveHostsAndFilesThem()
        Dim fm As New fmGetMACAdress
        fm.Show()
        fm.txtVLAN.Text = "127.0.0.0"
        fm.btnStartSearch.PerformClick()
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 255 AndAlso Dead(fm.listv.Items(254)), 120))
        Dim live = fm.listv.Items(0)
        Assert.Equal({"127.0.0.1", "00:00:00:00:00:00", "localhost"}, Texts(live))
        Assert.False(Dead(live))
        Assert.True(fm.listv.Items.Cast(Of ListViewItem).Skip(1).All(AddressOf Dead))
        ' Besides filling the list, the scan also writes a report line for the live host into
        ' RichTextBox1.
        Assert.Contains("IP-Adresse:127.0.0.1", fm.RichTextBox1.Text)

        fm.rbEmptyMAC.Checked = True
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 1))
        ' Assert.Same checks that the filter keeps the existing ListViewItem object rather than a
        ' rebuilt copy.
        Assert.Same(live, fm.listv.Items(0))

        ' Save to File: the file is named in the dialog, which is closed.
        Dim saved = Path.GetTempFileName()
        ' GetTempFileName creates the file, and deleting it leaves a unique name that does not
        ' exist, so whatever is read back was written by the program.
        File.Delete(saved)
        fm.SaveFileDialog1.FileName = saved
        ' The handler returns False, so after it closes the dialog, any message box is still
        ' recorded and answered by Ui.Run. The assertion below shows the save still goes to the
        ' FileName set beforehand.
        Ui.Run(AddressOf fm.btnAddToFile.PerformClick, Function(f)
                                                          If f.GetType().Name.Contains("Dialog") Then f.Close()
                                                          Return False
                                                      End Function)
        ' The fields are tab-separated, with an empty field between the MAC and the name, hence
        ' the two tabs.
        Assert.Equal("127.0.0.1" & vbTab & "00:00:00:00:00:00" & vbTab & vbTab & "localhost", File.ReadAllLines(saved)(0))

        ' Add to Hostfile, with a backup first; with no row selected, it says so.
        Dim hosts = "/Drivers/etc/Hosts"
        ' Any /Drivers tree left from an earlier run is removed first, because an old backup would
        ' make the Assert.Single on backup files below fail.
        If Directory.Exists("/Drivers") Then Directory.Delete("/Drivers", True)
        Directory.CreateDirectory(Path.GetDirectoryName(hosts))
        File.WriteAllText(hosts, "# hosts" & vbLf)
        ' Boxes is shared module state, so it is cleared to hold only the boxes of the next click;
        ' each entry has the form "caption|text".
        Ui.Boxes.Clear()
        Ui.Run(AddressOf fm.btnAddToHostfile.PerformClick)
        Assert.Equal({"|Sie haben nichts ausgewählt"}, Ui.Boxes)
        fm.listv.Items(0).Selected = True
        Ui.Boxes.Clear()
        ' Every message box of this click is answered Yes.
        Ui.Run(AddressOf fm.btnAddToHostfile.PerformClick, answer:=DialogResult.Yes)
        Assert.Contains("|Backup erstellt", Ui.Boxes)
        ' The selected row is appended after the existing content as address, tab and name.
        Assert.Equal({"# hosts", "127.0.0.1" & vbTab & "localhost"}, File.ReadAllLines(hosts))
        ' Exactly one file in the folder has a name starting with "Hosts.", and that file is the
        ' backup.
        Assert.Single(Directory.GetFiles(Path.GetDirectoryName(hosts)).Where(Function(f) f.StartsWith(hosts & ".")))
        Directory.Delete("/Drivers", True)
        fm.Close()

        ' Closed while it scans, the window takes its scan's threads with it, not the program.
        Dim exitCode As Integer
        ' The child process runs CloseScanWindowDuringScan and prints "RETURNED" only once its
        ' Main has returned. Seeing it together with exit code 0 shows that closing the window
        ' mid-scan did not end or hang the process.
        Assert.Contains("RETURNED", Program.Child("scan", exitCode))
        Assert.Equal(0, exitCode)
    End Sub

    <Fact>
    Public Sub MessageToOneRecipient()
        Dim fm As New fmNetSendSingle
        fm.Show()
        fm.TextBox1.Text = "Hallo"
        fm.txtEmpf.Text = "localhost"
        fm.Button3.PerformClick()
        fm.txtEmpf.Text = "nobody-here.invalid"
        fm.Button3.PerformClick()
        ' The list is sorted by its text.
        Assert.StartsWith("Empfaenger nicht gefunden !", fm.ListView1.Items(0).Text)
        Assert.StartsWith("Nachricht wurde zugestellt!", fm.ListView1.Items(1).Text)
        ' The last line of the recipient's message file ends with the text that was sent.
        Assert.EndsWith("Hallo", File.ReadAllText(Path.Combine(Messenger, "localhost")).Trim())
        fm.Close()
    End Sub

    <Fact>
    Public Sub MessagesToManyRecipientsFromTheScannedHosts()
        Dim files = Path.Combine(Application.StartupPath, "Files")
        Directory.CreateDirectory(files)
        ' Three recipients are listed: two resolve to this machine and the third, under .invalid,
        ' cannot resolve.
        File.WriteAllLines(Path.Combine(files, "ScannedHosts.txt"), {"localhost", "127.0.0.1", "nobody-here.invalid"})
        ' The log path is relative to the current directory and named after today's date; the
        ' month abbreviation from MMM follows the current culture.
        Dim csv = Path.Combine("Logfiles", "_" & Format(Now, "dd-MMM-yyyy") & ".csv")
        Dim fm As New fmNetSendMulti
        fm.Show()
        fm.TextBox1.Text = "Rundruf"
        ' The delivery's thread changes the window only through Invoke.
        Control.CheckForIllegalCrossThreadCalls = True
        fm.Button3.PerformClick()
        Assert.True(Ui.WaitFor(Function() fm.txtStatus.Text = "Delivery complete."))
        ' CheckForIllegalCrossThreadCalls is a static setting, so it is turned off again before
        ' the later tests in the collection run.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Two of the three recipients are delivered, matching the "1 out of: 3" failure count
        ' below.
        Assert.Equal(2, fm.ListBox1.Items.Count)
        Assert.StartsWith("delivey failed to  nobody-here.invalid   cause: Send To not found", fm.ListBox2.Items(0))
        Assert.Equal("Delivery failed: 1 out of: 3", fm.txtEmpf.Text)
        ' Each delivery also writes a line to the day's CSV log.
        Assert.Contains("delivered to  127.0.0.1    at  ", File.ReadAllText(csv))
        Assert.Contains("Rundruf", File.ReadAllText(Path.Combine(Messenger, "127.0.0.1")))
        Directory.Delete(files, True)
        File.Delete(csv)
        fm.Close()
    End Sub

    <Fact>
    Public Sub RunAsUnknownUserShowsTheErrorKnownUserRunsAndEnds()
        Dim fm As New fmRunAs
        fm.Show()
        ' With an unknown user, the click yields exactly one box. The window is closed before the
        ' assertion, so it does not stay open if the assertion fails.
        fm.txtUserName.Text = "nobody-such-user"
        Ui.Boxes.Clear()
        Ui.Run(AddressOf fm.cmdOK.PerformClick)
        fm.Close()
        Assert.Equal("Error|Logon failure", Assert.Single(Ui.Boxes))

        Dim ran = Path.GetTempFileName()
        File.Delete(ran)
        Dim exitCode As Integer
        ' The child starts with LicKey "-" and a run-as command. Its Main first runs RunAs as the
        ' current user, and success ends the process before "RETURNED" is printed.
        Dim output = Program.RunChild("-", exitCode, "touch " & ran)
        ' The file exists only if the command really ran.
        Assert.True(File.Exists(ran))
        Assert.DoesNotContain("RETURNED", output)
        File.Delete(ran)
    End Sub

    <Fact>
    Public Sub EnhancedScanFromTheMainWindowAndItsStop()
        Dim fm As New frmMAIN
        ' This window marks the end of a scan differently from Dead: the last row turns
        ' LightSteelBlue and struck out, and status panel 0 goes back to "-".
        Dim finished = Function() fm.sbar.Panels(0).Text = "-" AndAlso fm.listv.Items.Count = 255 AndAlso fm.listv.Items(254).ForeColor = Color.LightSteelBlue AndAlso fm.listv.Items(254).Font.Strikeout
        fm.Show()
        fm.txtSubnet.Text = "127.0.0.0"
        fm.btnXScan.PerformClick()
        Assert.True(Ui.WaitFor(finished, 120))
        Dim live = Texts(fm.listv.Items(0))
        Assert.Equal({"127.0.0.1", "00:00:00:00:00:00", "localhost"}, live.Take(3))
        ' A live row fills nine columns, and the eighth (index 7) holds the logged-on user's name.
        Assert.Equal(9, live.Count(Function(t) t <> ""))
        Assert.Equal(Environment.UserName, live(7))
        ' A dead row holds only the address and one further subitem.
        Assert.Equal(2, fm.listv.Items(254).SubItems.Count)

        ' Stopped once the addresses are listed: the phase under way ends, the later ones are skipped.
        fm.btnXScan.PerformClick()
        ' The list is refilled, but its last row does not yet carry the finished mark, so the
        ' later phases are still to come when Stop is clicked.
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 255 AndAlso fm.listv.Items(254).ForeColor <> Color.LightSteelBlue))
        fm.btnStop.PerformClick()
        Assert.True(Ui.WaitFor(finished, 120))
        ' Two or three columns instead of nine show that the later phases were skipped.
        Assert.InRange(fm.listv.Items(0).SubItems.Count, 2, 3)
        fm.Close()
    End Sub

    <Fact>
    Public Sub RoleScanFromTheMainWindow()
        Dim fm As New frmMAIN
        fm.Show()
        fm.txtSubnet.Text = "127.0.0.0"
        fm.btnRoleScan.PerformClick()
        ' The wait needs both the role column on the first row, making four subitems, and the dead
        ' mark on the last row.
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 255 AndAlso fm.listv.Items(0).SubItems.Count = 4 AndAlso Dead(fm.listv.Items(254)), 120))
        Assert.Equal({"127.0.0.1", "00:00:00:00:00:00", "localhost", "Standalone Workstation"}, Texts(fm.listv.Items(0)))
        fm.mnReport.PerformClick()
        ' Single also proves that the menu item opened exactly one report window.
        Dim report = Application.OpenForms.OfType(Of frmRTF)().Single()
        Assert.Equal("IP-Adresse:127.0.0.1" & vbTab & "  MAC-Adresse:00:00:00:00:00:00", report.TextBox1.Lines(0))
        report.Close()
        fm.Close()
    End Sub
End Class

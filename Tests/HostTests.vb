Imports System.Drawing

''' <summary>
''' Jobs 4, 5 and 9 through the stand-ins of stubs/. The scans' lists stay hidden: their scans
''' fill the list from many threads, and Mono's drawing of a list is not safe for that.
''' </summary>
<Collection("ui")>
Public Class HostTests
    Shared ReadOnly Messenger As String = Path.Combine(Path.GetTempPath(), "calvalin-messenger-" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        Environment.SetEnvironmentVariable("CALVALIN_MESSENGER_DIR", Messenger)
    End Sub

    ''' <summary>
    ''' Red with the second image; the struck-out font is set from the scan's thread, which Mono's
    ''' controls do not always take.
    ''' </summary>
    Private Shared Function Dead(ByVal row As ListViewItem) As Boolean
        Return row.ForeColor = Color.Red AndAlso row.ImageIndex = 1
    End Function

    <Fact>
    Public Sub ScanWindowFindsLiveHostsAndFilesThem()
        Dim fm As New fmGetMACAdress
        fm.Show()
        fm.listv.Visible = False
        fm.txtVLAN.Text = "127.0.0.0"
        fm.btnStartSearch.PerformClick()
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 255 AndAlso Dead(fm.listv.Items(254)), 120))
        Dim live = fm.listv.Items(0)
        Assert.Equal({"127.0.0.1", "00:00:00:00:00:00", "localhost"}, live.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.False(Dead(live))
        Assert.True(fm.listv.Items.Cast(Of ListViewItem).Skip(1).All(AddressOf Dead))
        Assert.Contains("IP-Adresse:127.0.0.1", fm.RichTextBox1.Text)

        ' Mono's list hands out its rows while they are removed, so one pass passes over some.
        fm.rbEmptyMAC.Checked = True
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count <= 128))
        Assert.Same(live, fm.listv.Items(0))

        ' Save to File: the file is named in the dialog, which is closed.
        Dim saved = Path.GetTempFileName()
        File.Delete(saved)
        fm.SaveFileDialog1.FileName = saved
        Ui.Run(AddressOf fm.btnAddToFile.PerformClick, Function(f)
                                                          If f.GetType().Name.Contains("Dialog") Then f.Close()
                                                          Return False
                                                      End Function)
        Assert.Equal("127.0.0.1" & vbTab & "00:00:00:00:00:00" & vbTab & vbTab & "localhost", File.ReadAllLines(saved)(0))

        ' Add to Hostfile, with a backup first.
        Dim hosts = "/Drivers/etc/Hosts"
        If Directory.Exists("/Drivers") Then Directory.Delete("/Drivers", True)
        Directory.CreateDirectory(Path.GetDirectoryName(hosts))
        File.WriteAllText(hosts, "# hosts" & vbLf)
        fm.listv.Items(0).Selected = True
        Ui.Boxes.Clear()
        Ui.Run(AddressOf fm.btnAddToHostfile.PerformClick, answer:=DialogResult.Yes)
        Assert.Contains("|Backup erstellt", Ui.Boxes)
        Assert.Equal({"# hosts", "127.0.0.1" & vbTab & "localhost"}, File.ReadAllLines(hosts))
        Assert.Single(Directory.GetFiles(Path.GetDirectoryName(hosts)).Where(Function(f) f.StartsWith(hosts & ".")))
        Directory.Delete("/Drivers", True)
        fm.Close()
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
        Assert.EndsWith("Hallo", File.ReadAllText(Path.Combine(Messenger, "localhost")).Trim())
        fm.Close()
    End Sub

    <Fact>
    Public Sub RoleScanFromTheMainWindow()
        Dim fm As New frmMAIN
        fm.Show()
        fm.listv.Visible = False
        fm.txtSubnet.Text = "127.0.0.0"
        fm.btnRoleScan.PerformClick()
        Assert.True(Ui.WaitFor(Function() fm.listv.Items.Count = 255 AndAlso fm.listv.Items(0).SubItems.Count = 4 AndAlso Dead(fm.listv.Items(254)), 120))
        Assert.Equal({"127.0.0.1", "00:00:00:00:00:00", "localhost", "Standalone Workstation"}, fm.listv.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        fm.Close()
    End Sub
End Class

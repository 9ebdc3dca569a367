' Lists the hosts of a subnet in the list view listv and acts on them. The form shows the
' machine's own address, copies it into the subnet box, and hands that text along with the rich
' text box, the list view and the status bar to a new mainInterface whose mainStart runs on its
' own thread. The rows it produces feed the other buttons: a ping of the selected row on a worker
' thread, saving every row to a chosen file, appending the selected row to the system Hosts file
' with an optional backup, printing, and a session delete command. Each file writer appends the
' same way: open or create the file, seek to its end, write one line.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.ComponentModel
Imports DemoControls

Public Class fmGetMACAdress
    ''' <summary>
    ''' Used only as the caption source for the error box in btnMainPing_Click.
    ''' </summary>
    Dim ainfo As New AssemblyInfo
    ''' <summary>
    ''' Must be assigned from outside before rows are clicked; listv_Click writes the selected row's
    ''' third column into it, and an unassigned box makes that write throw into an empty Catch.
    ''' </summary>
    Public dialog As System.Windows.Forms.TextBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Hand cursor over the clickable pictures; the MouseLeave handlers put the default cursor
    ''' back.
    ''' </summary>
    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Appends one line to Statistics\Netstat\Info under the startup folder; a failing CheckDir is
    ''' ignored, so the FileStream then throws to the caller.
    ''' </summary>
    Function ExcelLogWriterStatistic(ByVal UserData As String)
        Dim strPath As String = Application.StartupPath & "\Statistics\Netstat"
        Dim strFileName As String = "Info"
        Try
            CheckDir(strPath)

        Catch ex As Exception

        End Try
        ' OpenOrCreate leaves existing content in place and the Seek to the end makes this an
        ' append; without the Seek the line would overwrite the file's start. Closing the writer
        ' also closes fs.
        Dim fs As FileStream = New FileStream(strPath & "\" & strFileName, FileMode.OpenOrCreate)
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        sw.WriteLine("{0}", UserData)
        sw.Flush()
        sw.Close()
    End Function

    ''' <summary>
    ''' Appends to Drivers\etc\Hosts under the system folder; this needs write access there, and any
    ''' failure propagates to the caller.
    ''' </summary>
    Function HostsFileWriter(ByVal UserData As String)
        Dim strPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System) + "\Drivers\etc"
        Dim strFileName As String = "Hosts"
        Try
            CheckDir(strPath)

        Catch ex As Exception
        End Try
        Dim fs As FileStream = New FileStream(strPath & "\" & strFileName, FileMode.OpenOrCreate)
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        sw.WriteLine("{0}", UserData)
        sw.Flush()
        sw.Close()
    End Function

    ''' <summary>
    ''' Takes a full path; no directory is created, so the folder must already exist.
    ''' </summary>
    Function ExcelLogWriterFile(ByVal UserData As String, ByVal Filename As String)

        Dim strFileName As String = Filename
        Dim fs As FileStream = New FileStream(strFileName, FileMode.OpenOrCreate)
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        sw.WriteLine("{0}", UserData)
        sw.Flush()
        sw.Close()
    End Function

    ''' <summary>
    ''' Appends to Files\PingedHosts.txt under the startup folder.
    ''' </summary>
    Function PingLogWriterFile(ByVal UserData As String)
        Dim strFileName As String = "PingedHosts.txt"

        Dim strPath As String = Application.StartupPath & "\Files"
        Try
            CheckDir(strPath)

        Catch ex As Exception
        End Try

        Dim fs As FileStream = New FileStream(strPath & "\" & strFileName, FileMode.OpenOrCreate)
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        sw.WriteLine("{0}", UserData)
        sw.Flush()
        sw.Close()
    End Function


    ''' <summary>
    ''' CreateDirectory also creates any missing parent folders.
    ''' </summary>
    Function CheckDir(ByVal TmpDir As String)

        If System.IO.Directory.Exists(TmpDir) Then
        Else
            System.IO.Directory.CreateDirectory(TmpDir)
        End If
    End Function

    ''' <summary>
    ''' Builds "first column TAB third column" from the first selected row; with no selection the
    ''' exception is shown in a box and the function returns Nothing.
    ''' </summary>
    Function HostsEntry()


        Try
            Dim result As String = Me.listv.SelectedItems.Item(0).SubItems(0).Text + vbTab + Me.listv.SelectedItems.Item(0).SubItems(2).Text

            Return result
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + ex.Source + vbCrLf + ex.HelpLink, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function

    Function SaveListWithDNS(ByVal filename As String)
        ''save with dns
        Dim itm As ListViewItem
        For Each itm In Me.listv.Items
            Try
                Me.ExcelLogWriterFile(itm.Text + vbTab + itm.SubItems(1).Text + vbTab + vbTab + itm.SubItems(2).Text + vbCrLf, filename)

            Catch ex As Exception
            End Try
        Next itm

    End Function

    'ping procedure
    Private Sub sendPing()

        Try
            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.AppStarting))

            Dim p As New clsPing
            Dim time As Long
            p.TimeOut = 5000
            p.DataSize = 32
            ' With no selected row this throws, and the Catch only restores the cursor.
            Dim HostName As String = CStr(Me.Invoke(New Func(Of String)(Function() Me.listv.SelectedItems.Item(0).SubItems(0).Text)))
            p.Host = Trim(HostName)
            time = p.Ping

            If time = -1 Then
                MessageBox.Show("Error : " & p.GetLastError.Description, Trim(HostName), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf time < 10 Then
                MessageBox.Show("Antwortzeit/Responsetime:  < 10 msec. " & "    Status:   " & "ok" & "    ", Trim(HostName), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Antwortzeit/Responsetime: " & time & "    Status:   " & "ok" & "    ", Trim(HostName), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
        End Try

    End Sub

    ''' <summary>
    ''' Removes rows whose second column is empty. The loop walks an ArrayList copy because removing
    ''' items while enumerating listv.Items itself would break the enumeration; BeginUpdate and
    ''' EndUpdate hold the redraw until all removals are done.
    ''' </summary>
    Private Sub RemoveEmptyDNS()
        Me.listv.BeginUpdate()
        Dim itm As ListViewItem
        For Each itm In New ArrayList(Me.listv.Items)
            If itm.SubItems(1).Text.Length <= 0 Then
                Try
                    itm.Remove()
                Catch ex As Exception
                End Try
            End If
        Next itm
        Me.listv.EndUpdate()
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on uncheck, so only the checked state starts work. The thread only
    ''' dispatches; the removal runs on listv's own thread through Invoke.
    ''' </summary>
    Private Sub rbEmptyMAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEmptyMAC.CheckedChanged
        If Me.rbEmptyMAC.Checked = True Then
            Dim thEmptyMAC As Thread = Nothing

            Try
                thEmptyMAC = New Threading.Thread(WhileOpen(Sub() Me.listv.Invoke(New MethodInvoker(AddressOf Me.RemoveEmptyDNS))))
                thEmptyMAC.Start()
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub fmGetMACAdress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strHostName As String
        strHostName = System.Net.Dns.GetHostName()

        ' Setting this text raises txtOwnIP_TextChanged, which copies it into txtVLAN as the
        ' default subnet.
        Me.txtOwnIP.Text = System.Net.Dns.GetHostByName(strHostName).AddressList(0).ToString
    End Sub

    Private Sub txtOwnIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOwnIP.TextChanged
        Try
            Me.txtVLAN.Text = Me.txtOwnIP.Text

        Catch ex As Exception
        End Try
    End Sub 'txtOwnIP_TextChanged


    Private Sub btnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSearch.Click
        Try
            ' Unchecking here lets a later check raise CheckedChanged again and filter the new
            ' results.
            Me.rbEmptyMAC.Checked = False
        Catch ex As Exception

        End Try

        ' A fresh scanner per click; its fields are set before th.Start so mainStart finds them
        ' filled in.
        Dim scan As mainInterface = New mainInterface()
        Dim th As Thread = New Threading.Thread(WhileOpen(AddressOf scan.mainStart))
        Try
            Me.Cursor = Cursors.AppStarting
            scan.rtf = Me.RichTextBox1
            scan.listv = Me.listv
            scan.sbar = Me.SBar
            scan.subnet = Me.txtVLAN.Text
            th.Start()

            ' Restored right after the thread starts, not when the scan ends.
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Me.Cursor = Cursors.Default


            MessageBox.Show(ex.Source + vbCrLf + ex.HelpLink + ex.Source)
        End Try


    End Sub 'btnStartSearch_Click

    Private Sub btnAddToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToFile.Click


        Dim tmpFilename As String

        With Me.SaveFileDialog1
            .ShowDialog()
            ' Only an empty file name ends the handler; the dialog's return value is not checked.
            If .FileName <> "" Then
                tmpFilename = .FileName
            Else
                Exit Sub
            End If
        End With

        Try
            SaveListWithDNS(tmpFilename)
        Catch ex As Exception
        End Try


    End Sub 'btnAddToFile_Click

    Private Sub btnAddToHostfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToHostfile.Click
        ' Empty when no row with a host name is selected.
        Dim result As String = ""
        Try
            result = Me.listv.SelectedItems.Item(0).SubItems(0).Text + vbTab + Me.listv.SelectedItems.Item(0).SubItems(2).Text
        Catch ex As Exception
        End Try

        If result <> "" Then

            ' The backup is named Hosts.HH-mm-ss, e.g. Hosts.14-05-09 at 14:05:09; File.Copy
            ' throws if that name already exists, which shows the failure box, and the entry is
            ' written either way.
            If (MessageBox.Show("Wollen Sie ein Backup der Datei ""HOSTs"" erstellen?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

                Dim strFileName As String = "Hosts"

                Dim strPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System) + "\Drivers\etc\" + strFileName
                Try
                    Dim Datum As String = Format(Now, "HH-mm-ss")
                    File.Copy(strPath, strPath + "." + Datum)
                    MessageBox.Show("Backup erstellt", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Backup gescheitert", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try

                Try
                    ' HostsEntry reads the selection again to build the same line.
                    HostsFileWriter(HostsEntry())
                Catch ex As Exception

                End Try
            Else
                Try
                    HostsFileWriter(HostsEntry())
                Catch ex As Exception

                End Try
            End If

        Else
            MessageBox.Show("Sie haben nichts ausgewählt", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub 'btnAddToHostfile_Click

    Private Sub txtVLAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVLAN.KeyDown
        Try
            ' Enter in the subnet box starts the scan exactly as the button does.
            If e.KeyCode = Keys.Enter Then

                Me.btnStartSearch.PerformClick()
            End If

        Catch ex As Exception

        End Try
    End Sub 'txtVLAN_KeyDown


    Private Sub btnMainPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainPing.Click
        Try
            Dim th As New Thread(WhileOpen(AddressOf sendPing))
            th.Start()

        Catch ex As Exception
            MessageBox.Show(ex.Message, ainfo.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub 'btnMainPing_Click

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Dim fm As New fmSCANNetwork
        Try
            fm.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Dim fm As New fmHELPNetSend
        Try
            fm.Show()

        Catch ex As Exception

        End Try
    End Sub


    Public Function Binary_IP(ByVal ip As String) As String
        Dim part() As String = Split(ip, ".")
        Dim bipv4 As String = Me.ToBinary(CInt(part(0)), 8) + "." + _
              Me.ToBinary(CInt(part(1)), 8) + "." + _
              Me.ToBinary(CInt(part(2)), 8) + "." + _
              Me.ToBinary(CInt(part(3)), 8)
        Return bipv4
    End Function
    ''' <summary>
    ''' Greedy subtraction from 2^(Length-1) down to 2^0: 10 with Length 8 takes 8 and 2, giving
    ''' "00001010". Each power is taken at most once, so any value of 255 or more gives "11111111"
    ''' and a negative value gives all zeros.
    ''' </summary>
    Public Function ToBinary(ByVal ipbit As Integer, ByVal Length As Integer) As String
        Dim x As Short
        Dim intremainder As Long
        Dim strBinIP As String = ""
        For x = Length - 1 To 0 Step -1
            intremainder = 0
            intremainder = ipbit - 2 ^ x
            If intremainder > -1 Then
                strBinIP = strBinIP + "1"
                ipbit = ipbit - 2 ^ x
            Else
                strBinIP = strBinIP + "0"
            End If
        Next
        Return strBinIP
    End Function

    ''' <summary>
    ''' Sets layout, fonts and title for the list view's own print and preview, then starts it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        listv.PrintBorderColor = Color.LightBlue
        listv.PrintColumnPadding = 10
        listv.PrintMaxCellLines = 2
        'set optional smaller font to use for the title tool text
        listv.PrintTitlelargeFont = New Font(listv.Font.Name, listv.Font.Size + 6, FontStyle.Bold)
        listv.PrintTitleSmallFont = New Font(listv.Font.Name, listv.Font.Size - 1, FontStyle.Italic)
        'set title tool text - leave it blank to omit
        listv.PrintReportTitle = "IP- and MAC-Addresses"
        'set optional color for title text
        listv.PrintTitlesColor = Color.Blue
        'set these extra optional items here if you want (if they are false they are not subject to the setup page option)
        listv.PrintPageNumbers = True
        listv.PrintReportDate = True
        'start the whole print/preview event of the listview...
        listv.Print()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim input As String

        Try

            input = Me.listv.SelectedItems.Item(0).SubItems(0).Text
            ' Host text containing a space, quote, slash or backslash ends the handler silently
            ' before it is put into the arguments, e.g. "PC01" becomes "session \\PC01 /delete".
            If input.IndexOfAny(New Char() {" "c, """"c, "/"c, "\"c}) >= 0 Then
                Exit Sub
            End If

            With Me.Process2
                .EnableRaisingEvents = True
                .StartInfo.Arguments = "session \\" + input + " /delete"
                .Start()
                ' WaitForExit blocks the UI thread until the process ends; the exit code is then
                ' shown.
                .WaitForExit()
                MsgBox(.ExitCode)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub listv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listv.Click
        Try
            Me.dialog.Text = Me.listv.SelectedItems.Item(0).SubItems(2).Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Forces a collection before the form closes.
        GC.Collect()

        Me.Close()


    End Sub


    Private Sub btnNetSendSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetSendSingle.Click
        Dim dlg As New fmNetSendSingle
        Dim Comp As String
        Try
            Comp = Me.listv.SelectedItems.Item(0).Text

        Catch ex As Exception

        End Try
        ' Comp stays Nothing when no row is selected, and in Visual Basic Nothing compares equal
        ' to "", so the dialog is not shown.
        If Comp = "" Then

        Else
            dlg.txtEmpf.Text = Comp
            dlg.Show()
        End If
    End Sub

End Class 'Form

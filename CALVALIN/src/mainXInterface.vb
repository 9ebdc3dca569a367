' Builds a list view inventory of the hosts in a subnet. Every lookup runs on its own worker
' thread, and every change to a control is passed to the window's thread through Invoke. Both
' classes follow the same pipeline. mainStart gets the addresses from GetSubnetList, adds one row
' and starts one MAC worker per address, then runs later phases that start one worker for each row
' whose second cell holds text. All workers of a run share one ThreadCounter and are added to one
' Collection. After each phase, mainStart polls until the counter's Tc reaches the collection's
' Count, so phases never overlap. At the end, ChangeColor restyles the rows with an empty second
' cell and the columns are resized to fit their text.
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Thread
Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' Short variant of the scan with the columns IP, MAC, system name and role. It also writes each IP
''' and MAC pair that gets a host name worker to rtf.
''' </summary>
Public Class mainRoleInterface

    ''' <summary>
    ''' One counter is shared with every worker this class starts. mainStart compares its Tc with
    ''' mcol.Count to decide when a phase has finished.
    ''' </summary>
    Dim tc As New ThreadCounter
    ''' <summary>
    ''' Class-level variable that serves as the loop variable both for the header texts and for the
    ''' subnet addresses.
    ''' </summary>
    Dim c As String
    Public subnet As String
    ''' <summary>
    ''' The caller sets subnet, listv, sbar and rtf before mainStart. All changes to the controls go
    ''' through Invoke, so mainStart can run on a thread other than the window's.
    ''' </summary>
    Public listv As System.Windows.Forms.ListView
    Public sbar As StatusBar
    Public rtf As RichTextBox
    ''' <summary>
    ''' Every worker from every phase is added here and never removed, so Count only grows and is
    ''' the target the counter must reach. Example: 254 addresses, then 10 rows with a MAC, give a
    ''' target of 254 after the first phase and 264 after the second.
    ''' </summary>
    Dim mcol As New Collection

    Public Sub mainStart()

        System.GC.Collect()
        Dim mthr As Thread
        Dim ips = New GetSubnetList
        Dim col = ips.GetIPListInCollection(subnet)
        Dim strArray As String()

        ' ListView.Clear removes the columns as well as the items, which is why the headers are
        ' added again on every run.
        listv.Invoke(New MethodInvoker(AddressOf listv.Clear))

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "..Suche Läuft... /...searching..."))

        strArray = New String() {"    IP-Address   ", "     MAC-Address    ", "   System Name   ", "      Role    "}


        For Each c In strArray


            ' Hd is declared inside the loop, so each lambda passed to Invoke captures its own
            ' header and not a shared one.
            Dim Hd As New ColumnHeader
            Hd.Text = c
            Hd.TextAlign = HorizontalAlignment.Left
            Hd.Width = 150
            listv.Invoke(New MethodInvoker(Sub() listv.Columns.Add(Hd)))

        Next

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Suche nach MAC-Adressen... / Searching for MAC-Addresses"))
        ' One row and one worker per address. The worker gets the row itself, plus the shared
        ' counter, so it can add its cells to that row.
        For Each c In col

            Dim macUI As GetMACUI
            Dim mItem As ListViewItem

            macUI = New GetMACUI

            macUI.IP = c
            mItem = New ListViewItem(c)
            With mItem
                .ImageIndex = 0
            End With
            listv.Invoke(New MethodInvoker(Sub() listv.Items.Add(mItem)))

            macUI.lvi = mItem
            macUI.tc = tc
            mcol.Add(macUI)

            mthr = New Thread(AddressOf macUI.main)
            mthr.Start()

        Next

        ' Polls every 200 ms until the counter has caught up with every MAC worker. The next phase
        ' reads the second cell of each row, so it must not start earlier.
        While (tc.Tc < mcol.Count)
            Sleep(200)
        End While

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Hostnamen werden ermittelt..."))

        For Each l As ListViewItem In listv.Items

            Dim modHostName As New modHostName
            Dim hthr As Thread


            ' Only rows whose second cell holds text get a host name worker. Rows left empty here
            ' are the ones ChangeColor later strikes out.
            If l.SubItems(1).Text.Length > 0 Then

                modHostName.IP = l.SubItems(0).Text
                modHostName.lvi = l
                modHostName.tc = tc
                mcol.Add(modHostName)
                hthr = New Thread(AddressOf modHostName.MainHostNames)
                hthr.Start()
                ' Control.Invoke waits for the delegate to run, so this appends one line to rtf
                ' per queried row, in list order.
                rtf.Invoke(New MethodInvoker(Sub() rtf.Text = rtf.Text & "IP-Adresse:" & modHostName.IP & vbTab & "  MAC-Adresse:" & l.SubItems(1).Text & vbCrLf))

            End If

        Next

        ' The target now also includes the host name workers, for example 254 + 10 = 264.
        While (tc.Tc < mcol.Count)
            Sleep(200)
        End While
        Dim q As ListViewItem

        For Each q In listv.Items
            Try
                Dim modRole As New modRole
                Dim srthr As Thread

                ' The surrounding Try means a failure on one row skips just that row and does not
                ' end the role phase.
                If q.SubItems(1).Text.Length > 0 Then
                    modRole.IP = q.SubItems(0).Text
                    modRole.lvi = q
                    modRole.tc = tc
                    mcol.Add(modRole)
                    srthr = New Thread(AddressOf modRole.MainRoleNames)
                    srthr.Start()
                End If
            Catch ex As Exception

            End Try

        Next

        While (tc.Tc < mcol.Count)
            Sleep(200)
        End While

        ' Restyling starts only after the role phase has been awaited, so ChangeColor sees the
        ' final second cells.
        Dim thr As New System.Threading.Thread(WhileOpen(Sub() listv.Invoke(New MethodInvoker(AddressOf ChangeColor))))
        thr.Start()

        Try
            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = " "))

            Dim msg As insightXPE.ListViewMsg
            Dim iCol As Integer

            'create List View Message
            msg = New insightXPE.ListViewMsg

            ' A width of -1 is the Win32 list view value that sizes a column to its widest text.
            ' Invoke runs each message on the window's thread and waits for it, so the lambda
            ' reads the current iCol.
            For iCol = 0 To listv.Columns.Count - 1
                listv.Invoke(New Func(Of IntPtr)(Function() insightXPE.API.SendMessage(listv.Handle, msg.LVM_SETCOLUMNWIDTH, iCol, -1)))
            Next
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs on the window's thread. Rows with an empty second cell get image index 1, red text and
    ''' a struck-through font. BeginUpdate and EndUpdate hold back repainting until all rows are
    ''' done.
    ''' </summary>
    Private Sub ChangeColor()

        Me.listv.BeginUpdate()

        For Each v As ListViewItem In listv.Items

            If v.SubItems(1).Text.Length <= 0 Then

                Try
                    v.ImageIndex = 1
                    v.ForeColor = Color.Red
                    v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout)
                Catch ex As Exception
                End Try

            End If

        Next v

        Me.listv.EndUpdate()

    End Sub

End Class
''' <summary>
''' Full variant of the scan. After MAC and host name, it fills CPU, operating system, serial
''' number, service pack, logged-in user and last boot in separate phases, in the same order as the
''' headers. PBAR shows progress within each phase.
''' </summary>
Public Class mainXInterface

    ''' <summary>
    ''' Shared counter and cumulative worker collection, used the same way as in mainRoleInterface.
    ''' The target after the last phase is the number of addresses plus seven times the number of
    ''' rows with a MAC.
    ''' </summary>
    Dim tc As New ThreadCounter
    Dim c As String
    Public subnet As String
    Public listv As System.Windows.Forms.ListView
    Public sbar As StatusBar
    Public rtf As RichTextBox
    Public Tree As TreeView
    Dim mcol As New Collection
    Public PBAR As ProgressBar
    ''' <summary>
    ''' Set from outside to stop the scan. It is read only between phases, so a phase that has
    ''' already started still launches and waits for all its workers.
    ''' </summary>
    Public _StopRequest As Boolean = False

    Public Sub mainStart()

        System.GC.Collect()
        Dim mthr As Thread
        Dim ips = New GetSubnetList
        Dim col = ips.GetIPListInCollection(subnet)
        Dim strArray As String()
        ' "-" is the idle text, which is also restored at the end of the run.
        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "-"))
        listv.Invoke(New MethodInvoker(AddressOf listv.Clear))

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "..Suche Läuft... /...searching..."))

        strArray = New String() {"  IP-Address   ", " MAC-Address    ", "  System Name  ", "  CPU    ", "  Operating System ", "   Serialnumber   ", "  Servicepack   ", "  Logged In User", " Last Bootup Time"}

        For Each c In strArray


            Dim Hd As New ColumnHeader
            Hd.Text = c
            Hd.TextAlign = HorizontalAlignment.Left
            listv.Invoke(New MethodInvoker(Sub() listv.Columns.Add(Hd)))
            ' FullRowSelect is set once per header, which leaves it true after the loop either
            ' way.
            listv.Invoke(New MethodInvoker(Sub() listv.FullRowSelect = True))
        Next

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Suche nach MAC-Adressen..."))
        PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

        If _StopRequest = False Then

            ' PBAR counts addresses here, with a maximum of 260. In later phases it counts list
            ' rows, and each phase sets its own maximum and then resets Value to 0.
            For Each c In col
                Try
                    ' ProgressBar rejects a Value above Maximum. The empty Catch lets the loop
                    ' keep starting workers if that happens.
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 260))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try

                Dim macUI As New GetMACUI
                Dim mItem As ListViewItem

                macUI.IP = c
                mItem = New ListViewItem(c)
                With mItem
                    .ImageIndex = 0
                    .StateImageIndex = 0
                End With
                listv.Invoke(New MethodInvoker(Sub() listv.Items.Add(mItem)))

                macUI.lvi = mItem
                macUI.tc = tc
                mcol.Add(macUI)

                mthr = New Thread(AddressOf macUI.main)
                mthr.Start()

            Next

            ' Waits for every MAC worker, because all later phases choose rows by their second
            ' cell.
            While (tc.Tc < mcol.Count)
                Sleep(200)
            End While

            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Hostnamen werden ermittelt..."))
            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

        End If

        If _StopRequest = False Then

            ' A failure anywhere in the host name phase is swallowed, and the later phases are
            ' still attempted.
            Try

                For Each l As ListViewItem In listv.Items
                    Try
                        PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 860))
                        PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))

                    Catch ex As Exception
                    End Try
                    Dim modHostName As New modHostName
                    Dim hthr As Thread

                    ' Only rows whose second cell holds text get a worker. The same filter is used
                    ' in every later phase.
                    If l.SubItems(1).Text.Length > 0 Then

                        modHostName.IP = l.SubItems(0).Text
                        modHostName.lvi = l
                        modHostName.tc = tc
                        mcol.Add(modHostName)
                        hthr = New Thread(AddressOf modHostName.MainHostNames)
                        hthr.Start()

                    End If
                Next

                ' The target has grown by one per host name worker started.
                While (tc.Tc < mcol.Count)
                    Sleep(200)
                End While

                sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "CPU Infos werden ermittelt..."))
                PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))
            Catch ex As Exception
            End Try

        End If

        If _StopRequest = False Then

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 760))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try
                Dim modCPU As New modCPU
                Dim chthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    modCPU.IP = l.SubItems(0).Text
                    modCPU.lvi = l
                    modCPU.tc = tc
                    mcol.Add(modCPU)
                    chthr = New Thread(AddressOf modCPU.MainCPUNames)
                    chthr.Start()

                End If
            Next

            ' CPU workers add to both mcol and the counter, so the same comparison still marks the
            ' end of this phase only.
            While (tc.Tc < mcol.Count)
                Sleep(200)
            End While

        End If

        If _StopRequest = False Then

            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "OS Infos werden ermittelt..."))
            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 660))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try
                Dim modOS As New modOS
                Dim osthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    modOS.IP = l.SubItems(0).Text
                    modOS.lvi = l
                    modOS.tc = tc
                    mcol.Add(modOS)
                    osthr = New Thread(AddressOf modOS.MainOSNames)
                    osthr.Start()
                End If
            Next

            While (tc.Tc < mcol.Count)
                Sleep(200)

            End While

            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Serial Number Infos werden ermittelt..."))

        End If

        If _StopRequest = False Then

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 560))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try
                Dim modSerial As New modSerial
                Dim sthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    modSerial.IP = l.SubItems(0).Text
                    modSerial.lvi = l
                    modSerial.tc = tc
                    mcol.Add(modSerial)
                    sthr = New Thread(AddressOf modSerial.MainSerialNames)
                    sthr.Start()
                End If

            Next

            While (tc.Tc < mcol.Count)
                Sleep(200)

            End While

        End If

        ' Unlike the other phase changes, this reset and status text run even when a stop has been
        ' requested.
        PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Servicepack Infos werden ermittelt..."))

        If _StopRequest = False Then

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 460))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try

                Dim modCSD As New modCSD
                Dim csdthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    modCSD.IP = l.SubItems(0).Text
                    modCSD.lvi = l
                    modCSD.tc = tc
                    mcol.Add(modCSD)
                    csdthr = New Thread(AddressOf modCSD.MainCSDNames)
                    csdthr.Start()
                End If

            Next

            ' Each service pack worker is counted before the user phase begins.
            While (tc.Tc < mcol.Count)
                Sleep(200)

            End While

        End If

        If _StopRequest = False Then

            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))
            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "User Infos werden ermittelt..."))

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 360))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try

                Dim modNET As New modNET
                Dim netthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    modNET.IP = l.SubItems(0).Text
                    modNET.lvi = l
                    modNET.tc = tc
                    mcol.Add(modNET)
                    netthr = New Thread(AddressOf modNET.MainNETNames)
                    netthr.Start()
                End If
            Next

            While (tc.Tc < mcol.Count)
                Sleep(200)

            End While

        End If

        If _StopRequest = False Then

            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))
            sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "Letzter Systemstart wird ermittelt..."))

            For Each l As ListViewItem In listv.Items
                Try
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Maximum = 260))
                    PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = PBAR.Value + 1))
                Catch ex As Exception
                End Try
                Dim lastboot As New modLastBoot
                Dim lbthr As Thread

                If l.SubItems(1).Text.Length > 0 Then
                    lastboot.IP = l.SubItems(0).Text
                    lastboot.lvi = l
                    lastboot.tc = tc
                    mcol.Add(lastboot)
                    lbthr = New Thread(AddressOf lastboot.MainLastBoot)
                    lbthr.Start()
                End If

            Next
            ' After this wait, every started worker of the run has been counted.
            While (tc.Tc < mcol.Count)
                Sleep(200)
            End While

        End If

        ' Styling is handed from its own thread to the window's, after all phases have finished or been skipped.
        Dim thr As New System.Threading.Thread(WhileOpen(Sub() listv.Invoke(New MethodInvoker(AddressOf ChangeColor))))
        thr.Start()

        PBAR.Invoke(New MethodInvoker(Sub() PBAR.Value = 0))

        Try

            Dim msg As insightXPE.ListViewMsg
            Dim iCol As Integer

            'create List View Message
            msg = New insightXPE.ListViewMsg

            For iCol = 0 To listv.Columns.Count - 1
                ' -1 asks the list view to size each column to its widest text. The synchronous
                ' Invoke keeps iCol current inside the lambda.
                listv.Invoke(New Func(Of IntPtr)(Function() insightXPE.API.SendMessage(listv.Handle, msg.LVM_SETCOLUMNWIDTH, iCol, -1)))
            Next
        Catch ex As Exception
        End Try

        sbar.Invoke(New MethodInvoker(Sub() sbar.Panels.Item(0).Text = "-"))
        System.GC.Collect()

        Try

            ' The bar is hidden at the end of every run, whether it finished all phases or stopped
            ' early.
            PBAR.Invoke(New MethodInvoker(Sub() PBAR.Visible = False))
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Same rule as in mainRoleInterface, but rows with an empty second cell are drawn in
    ''' LightSteelBlue instead of red.
    ''' </summary>
    Private Sub ChangeColor()
        Me.listv.BeginUpdate()

        For Each v As ListViewItem In listv.Items

            If v.SubItems(1).Text.Length <= 0 Then
                Try
                    v.ImageIndex = 1
                    v.ForeColor = Color.LightSteelBlue
                    v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout)

                Catch ex As Exception
                End Try
            End If
        Next v

        Me.listv.EndUpdate()

    End Sub
End Class

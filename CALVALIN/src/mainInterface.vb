''' <summary>
''' Scans one subnet of 255 addresses in two threaded phases and fills listv with the results. The
''' first phase starts one GetMACUI thread per address, which adds its MAC text to that address's
''' list item. The second phase starts a modHostName thread for each item whose MAC text is not
''' empty and writes its IP and MAC to rtf. Each phase ends by polling until the counter tc reaches
''' the number of workers stored in mcol. After that, items without a MAC are marked red and the
''' column widths are fitted.
''' </summary>
Public Class mainInterface

    Public subnet As String
    Public listv As ListView
    Public sbar As StatusBar
    Public rtf As RichTextBox
#Region "Initialisierung"
    ''' <summary>
    ''' Both are cumulative over the run: mcol gains one entry per started worker and tc is raised
    ''' as workers finish, so each wait compares finished workers with started ones.
    ''' </summary>
    Dim tc As New ThreadCounter
    Dim currentEntry As String
    Dim mcol As New Microsoft.VisualBasic.Collection
#End Region
#Region "Hauptscan"
    Public Sub mainStart()
        'collect dispose
        GC.Collect()
        'variables...
        Dim objThread As System.Threading.Thread
        Dim itens As String() = _
    New String(2) {"    IP-Address   ", "     MAC-Address    ", "System Name"}
        Dim item As String
        'Get IP Address Subnetz
        Dim gs As New GetSubnetList
        Dim ipi As Microsoft.VisualBasic.Collection = gs.GetIPListInCollection(subnet)
        'delete listv
        Me.listv.Invoke(New MethodInvoker(AddressOf Me.listv.Clear))
        'change statusbar
        Me.sbar.Invoke(New MethodInvoker(Sub() Me.sbar.Panels(0).Text = "..Suche Läuft... /...searching..."))
        'For all Columns - Add name
        For Each item In itens
            currentEntry = item
            'Spaltentitel hinzufügen
            Dim ch As New ColumnHeader()
            ch.Text = item
            ch.TextAlign = HorizontalAlignment.Left
            'Spaltenköpfe erzeugen
            Me.listv.Invoke(New MethodInvoker(Sub() Me.listv.Columns.Add(ch)))
        Next
        'status Bar ändern
        Me.sbar.Invoke(New MethodInvoker(Sub() Me.sbar.Panels(0).Text = "Suche nach MAC-Adressen... / Searching for MAC-Addresses"))
        'Ermittle MAC-Adressen...
        For Each currentEntry In ipi
            Dim macUI As New GetMACUI
            macUI.IP = currentEntry
            Dim newItem As New ListViewItem(currentEntry)
            With newItem
                .ImageIndex = 0
            End With
            ' The item is added before the worker starts, since GetMACUI reaches the list through
            ' lvi.ListView, which is set only once the item is in a list.
            Me.listv.Invoke(New MethodInvoker(Sub() Me.listv.Items.Add(newItem)))
            macUI.lvi = newItem
            macUI.tc = tc
            mcol.Add(macUI)
            'Starte MultiThreadingobjekte
            objThread = _
            New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf macUI.main))
            ' The wait after this loop ends once tc reaches mcol.Count, 255 for a valid subnet.
            objThread.Start()
        Next
        'Warten, bis alle Mac-Adressen gefunden wurden
        Do Until tc.Tc >= mcol.Count
            '...warten
            System.Threading.Thread.Sleep(200)
        Loop

        'status Bar ändern
        Me.sbar.Invoke(New MethodInvoker(Sub() Me.sbar.Panels(0).Text = "Hostnamen werden ermittelt..."))
        Dim x As ListViewItem
        For Each x In Me.listv.Items
            ' Hostnamen ermitteln...
            Dim modHostName As New modHostName
            If x.SubItems(1).Text.Length > 0 Then
                modHostName.IP = x.SubItems(0).Text
                modHostName.lvi = x
                modHostName.tc = tc
                ' Adding it raises the target of the second wait: with 20 hosts that answered, it
                ' waits for tc to reach 275.
                mcol.Add(modHostName)
                Dim objThread2 As _
                     New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf modHostName.MainHostNames))
                objThread2.Start()
                rtf.Invoke(New MethodInvoker(Sub() rtf.Text = rtf.Text & "IP-Adresse:" & modHostName.IP & _
                vbTab & "  MAC-Adresse:" & x.SubItems(1).Text & vbCrLf))
            End If
        Next
        'Warten, bis alle Hostnamen gefunden wurden
        Do Until tc.Tc >= mcol.Count
            '...warten
            System.Threading.Thread.Sleep(200)
        Loop


        'Change color...
        Dim td As New System.Threading.Thread(WhileOpen(Sub() Me.listv.Invoke(New MethodInvoker(AddressOf ChangeColor))))
        td.Start()

        Try
            'change statusbar
            Me.sbar.Invoke(New MethodInvoker(Sub() Me.sbar.Panels(0).Text = " "))

            'Spaltenbreite anpassen
            Dim lvm As New insightXPE.ListViewMsg
            Dim i As Integer
            For i = 0 To Me.listv.Columns.Count - 1 'Spaltenweite automatisch anpassen
                ' LVSCW_AUTOSIZE_USEHEADER fits each column to the wider of its header and its
                ' contents.
                Me.listv.Invoke(New Func(Of IntPtr)(Function() insightXPE.API.SendMessage(Me.listv.Handle, lvm.LVM_SETCOLUMNWIDTH, i, lvm.LVSCW_AUTOSIZE_USEHEADER)))
            Next
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Liste Anzeigen"

    Private Sub ChangeColor()
        'ändert die Farbe der Einträge in rot, die dem User nicht zugeordnet werden können
        Dim lvi As ListViewItem
        ' Redraw is held until EndUpdate while many items change.
        Me.listv.BeginUpdate()
        For Each lvi In Me.listv.Items
            If lvi.SubItems(1).Text.Length <= 0 Then
                Try
                    lvi.ImageIndex = 1 'rot
                    lvi.ForeColor = Color.Red
                    lvi.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Strikeout)
                Catch ex As Exception

                End Try

            End If
        Next
        Me.listv.EndUpdate()

    End Sub
#End Region

End Class

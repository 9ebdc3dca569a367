' Sends a typed message to every host listed in a fixed host file and reports per-host results on
' the form. The Deliver routine runs on a worker thread started by the third button: it reads the
' host list, calls NetSend.Send for each host, and routes every control access through Invoke.
' Successful sends go to ListBox1 and a daily CSV log via ExcelLogWriterCre and CheckDir, while
' failures go to ListBox2. Both boxes are cleared before each run, so the closing tally covers
' only that run.
Option Strict On
Option Explicit On 

Imports System.Threading

Public Class fmNetSendMulti

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub


#Region "Öffentliche Variablen und Deklarationen von ComboBox"

    Delegate Sub TaskDelegate()

    '<<<<<>>>>>>> Öffentliche Variablen für Programm >>>>>>>>>>>>>>>>>
    Public Function ExcelLogWriterCre(ByVal UserData As String) As Object

        Dim DirPath As String = "Logfiles"
        Dim DateiNam As String
        Dim TmpDir As String
        Dim TmpName As String
        Dim Datei As IO.FileStream
        Dim ExcelF As String
        Dim TmpExcel As Object
        Dim Schreiben As IO.StreamWriter

        Try
            TmpDir = DirPath
        Catch ex As Exception
        End Try

        ' One file per calendar day, named "_" plus the date, so all sends on the same day share a
        ' file; the month part follows the current culture's abbreviation.
        DateiNam = "_" & Format(Now, "dd-MMM-yyyy") & ".csv"

        Try
            ' The relative folder resolves against the process's current working directory, not
            ' necessarily the startup folder used for the host list.
            CheckDir(TmpDir)
        Catch ex As Exception
        End Try

        ' FileMode.Append creates the file if missing and opens it positioned at the end, so
        ' earlier lines are kept.
        Datei = New IO.FileStream(TmpDir & "\" & DateiNam, IO.FileMode.Append)
        Schreiben = New IO.StreamWriter(Datei)
        Schreiben.BaseStream.Seek(0, IO.SeekOrigin.End)
        Schreiben.WriteLine("{0}", UserData)
        Schreiben.Flush()
        Schreiben.Close()
    End Function

    ''' <summary>
    ''' Creates the directory when it is absent; an existing directory is left untouched; the return
    ''' value is always Nothing.
    ''' </summary>
    Public Function CheckDir(ByVal TmpDir As String) As Object
        '<<<<<>>>>>>> Öffentliche Funktion zur Überprüfung eines Verzeichnisses >>>>>>>>>>>>>>>>>
        If System.IO.Directory.Exists(TmpDir) = True Then
            Exit Function
        Else
            System.IO.Directory.CreateDirectory(TmpDir)
        End If
    End Function


#End Region

    ''' <summary>
    ''' Each line of the host file is taken as one host name; the outcome of NetSend.Send decides
    ''' which list box the host lands in.
    ''' </summary>
    Private Sub Deliver()
        Dim MessageText As String


        ' Runs on a thread of its own: every read and change of the window goes through Invoke.
        MessageText = CStr(Me.Invoke(New Func(Of String)(Function() TextBox1.Text))) & vbNewLine & vbNewLine & vbNewLine
        ' The fixed footer is appended after three line breaks below the user's text.
        MessageText = MessageText & "send by NewsCast Copyright 2000-2004 LANVITRO VS-SUPPORT"

        Dim TmpHost As String
        Dim TmpMess As String
        Dim Datei As IO.FileStream
        Dim AbsPath As String
        Dim FileName As String
        Dim Lesen As IO.StreamReader

        Try
            FileName = "ScannedHosts.txt"
            ' The path is fixed under the startup folder, independent of the file picked with
            ' Button1.
            AbsPath = (System.Windows.Forms.Application.StartupPath & "\" & "Files\" & FileName)

            Datei = New IO.FileStream(AbsPath, IO.FileMode.Open)
            Lesen = New IO.StreamReader(Datei)
            Lesen.BaseStream.Seek(0, IO.SeekOrigin.Begin)

            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.AppStarting))
            Me.Invoke(New MethodInvoker(Sub() txtStatus.Text = "Delivery in process..."))

            Do While Lesen.Peek > 1
                Dim Line As String
                Line = Lesen.ReadLine

                Dim Host As String
                Dim SendMsg As String

                Host = Line
                ' The current Windows user name is passed as sender; only the exact result text in
                ' the first Case counts as success, any other text is treated as a failure reason.
                SendMsg = NetSend.Send(Host, Environment.UserName, MessageText)

                TmpMess = SendMsg
                Select Case SendMsg
                    Case "The message was successfully sent"
                        Me.Invoke(New MethodInvoker(Sub() txtClock.Text = " " & Format(Now, "HH.mm.ss")))
                        ' Reads txtClock back just after setting it, so the list entry and the log
                        ' line share one timestamp.
                        Me.Invoke(New MethodInvoker(Sub() ListBox1.Items.Add("delivered to  " & Host & "    at  " & txtClock.Text)))

                        ExcelLogWriterCre("delivered to  " & Host & "    at  " & CStr(Me.Invoke(New Func(Of String)(Function() txtClock.Text))) & "   " & SendMsg)

                    Case Else
                        Me.Invoke(New MethodInvoker(Sub() ListBox2.Items.Add("delivey failed to  " & Host & "   cause: " & SendMsg)))
                End Select
            Loop


            Lesen.Close()
            Datei.Close()

            '<<<<<>>>>>>> Zusammenzählen der Ablieferung >>>>>>>>>>>>>>>>>

            Try
                Dim AnzahlListAd As Integer
                Dim AnzahlListSc As Integer
                Dim GesamteAnzahl As Integer


                ' Counts are read from the boxes after the loop; for example 3 delivered and 2
                ' failed gives "Delivery failed: 2 out of: 5".
                AnzahlListAd = CInt(Me.Invoke(New Func(Of Integer)(Function() ListBox1.Items.Count)))
                AnzahlListSc = CInt(Me.Invoke(New Func(Of Integer)(Function() ListBox2.Items.Count)))
                GesamteAnzahl = AnzahlListAd + AnzahlListSc

                Me.Invoke(New MethodInvoker(Sub() txtEmpf.Text = "Delivery failed: " & AnzahlListSc & " out of: " & GesamteAnzahl))
            Catch ex As Exception

            End Try

            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
            Me.Invoke(New MethodInvoker(Sub() txtStatus.Text = "Delivery complete."))

        Catch ex As Exception
            'Catch as Excaption with message and detials >>>>>>>>>>
            ' The list of hosts is closed here too, so it is not left locked.
            If Datei IsNot Nothing Then Datei.Close()
            ' On any error the cursor is restored, but the status text keeps its in-process value.
            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub fmNetSendMulti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the form above other windows until a viewer or file dialog is opened.
        Me.TopMost = True

        Dim Datei As System.IO.FileInfo
        Dim FileName As String
        Dim AbsPath As String

        FileName = "ScannedHosts.txt"
        AbsPath = (System.Windows.Forms.Application.StartupPath & "\" & "Files\" & FileName)

        ' Shows the host file path as a hint on load.
        txtEmpf.Text = AbsPath

    End Sub

    Private Sub btnShowRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowRep.Click
        Dim AbsPath As String
        Dim FileName As String

        FileName = "ScannedHosts.txt"
        AbsPath = (System.Windows.Forms.Application.StartupPath & "\" & "Files\" & FileName)

        ' Dropping TopMost lets the launched process's window appear above this form.
        Me.TopMost = False
        Try
            With Process1
                ' Process1 is started with the host list path as its only argument.
                .StartInfo.Arguments = AbsPath
                .Start()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        '<<<<<>>>>>>> Löschen der Inhalte der Listboxen >>>>>>>>>>>>>>>>>
        Try
            ' Clearing both boxes before starting ensures the final tally counts only this
            ' delivery run.
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()

        Catch ex As Exception
        End Try


        Try
            ' Deliver runs off the UI thread, so the form stays responsive during sends.
            Dim Starten As New Thread(WhileOpen(AddressOf Deliver))
            Starten.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.TopMost = False
        Dim FileName As String
        Try
            With OpenFileDialog1
                .ShowDialog()
                FileName = .FileName
            End With

            ' An empty FileName (dialog cancelled) leaves txtEmpf unchanged.
            If FileName = "" Then
            Else
                txtEmpf.Text = FileName
            End If

        Catch ex As Exception

        End Try

        ' Asked regardless of whether a file was chosen; with a cancelled dialog the process is
        ' started with an empty argument.
        If MessageBox.Show("Would you like to look at recipient-list?" & Microsoft.VisualBasic.vbNewLine & "Wollen Sie sich die Empfängerliste ansehen?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                With Process1
                    .StartInfo.Arguments = FileName
                    .Start()
                End With
            Catch ex As Exception

            End Try
        Else
        End If

    End Sub


End Class

' Sends one message to a single recipient and keeps a visible record of outcomes in ListView1.
' Button3 starts Process2 with a "send" command built from the recipient and message text boxes,
' blocks until that process exits, and turns its exit code into a coloured list entry. ShowResult
' instead reads the first line of sendResult.log in the application's startup folder and adds it
' to the same list. Button4 closes the form.
Imports System.IO


Public Class fmNetSendSingle
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds only the first line of the log as a list entry with image 0; if the file is missing or
    ''' cannot be read, the catch blocks leave the function without adding anything or reporting an
    ''' error, and no value is returned.
    ''' </summary>
    Public Function ShowResult()

        Dim fs As FileStream   'Ein Filestream um auf das Log Zugreifen zu koennen
        Dim r As StreamReader  'Ein Reader um den Text des Logs zu lesen
        Dim path As String     'Der Pfad fuer das Log
        Dim linie As String    'Einzelne Zeile des Logs
        Dim Info As ListViewItem

        Try

            path = Application.StartupPath   'Der Pfad der Anwendung 
            fs = New FileStream(path & "\sendResult.log", FileMode.Open, FileAccess.Read) 'File Handler zum Open, Read 
            r = New StreamReader(fs)
            Try
                r.BaseStream.Seek(0, SeekOrigin.Begin) 'Set the Reader to the start
                linie = r.ReadLine
                ' The reader and stream are closed before the list is touched, so the log file is
                ' released even though only one line was read.
                r.Close()
                fs.Close()

                Info = New ListViewItem
                With Info
                    .Text = linie
                    .ImageIndex = 0
                End With
                Me.ListView1.Items.Add(Info)

            Catch ex As Exception
                Exit Function
            End Try
        Catch ex As Exception
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Runs Process2 synchronously with the trimmed recipient and the untrimmed message text, so
    ''' the form stays busy until the external program exits and its exit code alone decides which
    ''' entry is added.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim intCode As Integer
        Dim sReturn As String
        Dim sReturnMsg As String

        Dim Info0 As ListViewItem
        Dim Info1 As ListViewItem
        Dim Info2 As ListViewItem
        Dim Info3 As ListViewItem
        Dim sTarget As String

        Try
            sTarget = Trim(txtEmpf.Text)
            With Me.Process2
                Me.Cursor = Cursors.AppStarting
                ' Arguments are joined with single spaces and not quoted, so the message follows
                ' the recipient as the remaining words, e.g. recipient PC01 and text Hello there
                ' give "send PC01 Hello there".
                .StartInfo.Arguments = ("send " & sTarget & " " & Me.TextBox1.Text)
                .EnableRaisingEvents = True
                .Start()
                .WaitForExit()
                intCode = .ExitCode
                sReturn = intCode.ToString()


                ' The exit code is compared as text; for example exit code 5 becomes "5", matches
                ' none of the listed cases and produces a red entry ending in "Errocode: 5".
                Select Case sReturn
                    Case "0" 'STATUS_OK
                        Info0 = New ListViewItem
                        With Info0
                            .ImageIndex = 0
                            .Text = "Nachricht wurde zugestellt!                Message delivered     " & Now()
                            .ForeColor = Color.RoyalBlue
                        End With
                        Me.ListView1.Items.Add(Info0)

                    Case "1" 'invalid char
                        Info1 = New ListViewItem
                        With Info1
                            .ImageIndex = 3
                            .ForeColor = Color.Purple
                            .Text = "Nachricht darf kein  / enthalten !        Invalic Character, no / allowed in message"
                        End With
                        Me.ListView1.Items.Add(Info1)

                    Case "2" 'Alias not found
                        Info2 = New ListViewItem
                        With Info2
                            .ImageIndex = 2
                            .ForeColor = Color.Purple
                            .Text = "Empfaenger nicht gefunden !              Recipient not found!"
                        End With
                        Me.ListView1.Items.Add(Info2)
                    Case Else
                        Info3 = New ListViewItem
                        With Info3
                            .ImageIndex = 1
                            .ForeColor = Color.Red
                            .Text = "Nachricht wurde nicht zugestellt ! Errocode: " & sReturn
                        End With
                        Me.ListView1.Items.Add(Info3)
                End Select

                ' The cursor is restored here on success and again in the catch block, because an
                ' exception skips this line.
                Me.Cursor = Cursors.Default
            End With

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any exception, such as Process2 failing to start, is reported as no messenger
            ' service being available, followed by the exception text.
            MessageBox.Show("Es ist kein Programm zum versenden" & vbCrLf & "von Nachrichten vorhanden" & vbCrLf & vbCrLf & vbCrLf & "No Messenger-Service available" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GC.Collect()
        Me.Close()
    End Sub

    Private Sub fmNetSendSingle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class

' Shows a startup splash that checks licensing before the splash closes itself on a timer. Load
' reads the stored key through regKeys.readLic. A value of "-" starts a ten-day trial, timed from
' a first-run timestamp kept in isolated storage. Any other value must pass the Luhn check in
' IsValid. An invalid key, or any exception in that check, shows a bilingual message and ends the
' process. Otherwise Load starts the timers, and Timer1's tick closes the form.
Imports System.IO
Imports System.IO.IsolatedStorage

Public Class fmSplash
    Dim nfm As New frmMAIN
    ''' <summary>
    ''' First-run time, either just written to the trial file or parsed back from it; the trial end
    ''' date is derived from it.
    ''' </summary>
    Dim installDate As DateTime

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'FÜGEN Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stops all three timers before closing so no further ticks reach a disposed form.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        Me.Hide()
        Me.Cursor = Cursors.Default
        Close()
    End Sub

    ''' <summary>
    ''' Luhn check: from the rightmost digit, every second digit is doubled and two-digit products
    ''' are reduced to their digit sum. For "59": 9*1=9, 5*2=10 gives 1+0=1, total 10, so it is
    ''' valid.
    ''' </summary>
    Public Function IsValid(ByVal strNumber As String) As Boolean
        Dim subnumber As Integer
        Dim cprod As Integer
        Dim x As Short
        Dim s As Short

        s = 1
        ' x counts down so the multiplier pattern starts at 1 on the last digit whatever the
        ' length.
        For x = Len(strNumber) To 1 Step -1
            cprod = CShort(Mid(strNumber, x, 1)) * s
            If cprod >= 10 Then
                subnumber = subnumber + (CShort(Mid(CStr(cprod), 1, 1)) + CShort(Mid(CStr(cprod), 2, 1)))
            Else
                subnumber = subnumber + cprod
            End If
            If s = 2 Then
                s = 1
            Else
                s = 2
            End If
        Next

        If (subnumber Mod 10) = 0 Then
            Return True
        Else
            Return False

        End If
    End Function

    Private Sub fmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim asmInfo As AssemblyInfo
        Dim strKey As String = regKeys.readLic

        Try
            ' "-" marks that no key has been stored, which selects trial mode.
            If strKey = "-" Then
                ' Scoping to user and assembly means each user gets a separate trial file.
                Dim umgebung As IsolatedStorageFile = IsolatedStorageFile.GetStore(IsolatedStorageScope.User Or IsolatedStorageScope.Assembly, Nothing, Nothing)
                Dim reader As StreamReader
                Dim writer As StreamWriter
                Dim lizenz() As String
                Dim datum As DateTime

                lizenz = umgebung.GetFileNames("911619.svss")
                If lizenz.Length = 0 Then

                    ' CreateNew is used only when the name lookup found no file, so the first run
                    ' records its own time.
                    Dim neueDatei As IsolatedStorageFileStream = New IsolatedStorageFileStream("911619.svss", FileMode.CreateNew, umgebung)

                    writer = New StreamWriter(neueDatei)

                    writer.WriteLine(System.DateTime.Now)
                    installDate = System.DateTime.Now

                    writer.Close()
                Else
                    Dim DateiZumLesenOeffnen As IsolatedStorageFileStream = New IsolatedStorageFileStream("911619.svss", FileMode.Open, umgebung)
                    Dim aktuelleZeile As String
                    reader = New StreamReader(DateiZumLesenOeffnen)
                    aktuelleZeile = reader.ReadLine
                    ' Text that does not parse throws into the outer Catch, which ends the
                    ' program.
                    installDate = Date.Parse(aktuelleZeile)
                End If
                'testtage
                datum = installDate.AddDays(10)

                lblstatus.Text = "Trial valid until: " + datum.ToShortDateString
                Dim i As Integer
                ' Whole days from now to the end date. For example, with installation on day 0 and
                ' the check on day 3, this gives 7; once the trial has expired it drops below
                ' zero.
                i = DateDiff(DateInterval.Day, Now, datum)
                lblstatus.Text = lblstatus.Text + "      " + CStr(i) + " Days left!"
                Me.Refresh()
                ' Errors from the key dialog are swallowed here so they do not reach the outer
                ' Catch, which would terminate.
                Try
                    If Now <= datum Then
                    Else
                        ' Answering No ends the process immediately.
                        If MessageBox.Show("Would you please enter your license key?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                            Dim a As New fmCreditCard
                            a.ShowDialog()
                        Else
                            End
                        End If

                    End If
                Catch ex As Exception

                End Try
            Else
                lblstatus.Text = ""
                ' The key is read again rather than reusing strKey; both reads come from
                ' regKeys.readLic.
                If IsValid(regKeys.readLic) Then
                Else
                    MessageBox.Show("Your license is not valid." + vbCrLf + "If you own a valid licensekey, uninstall CALVALIN and reinstall the software." + vbCrLf + "You will be asked to enter your valid key again." + vbCrLf + vbCrLf + "Sie haben einen ungültigen Lizenzschlüssel eingetragen." + vbCrLf + "Das Programm wird beendet. Bitte deinstallieren Sie " + vbCrLf + "die Software und starten Sie eine neue Installation." + vbCrLf + "Sie können die Produktnummer dann erneut eintragen. " + vbCrLf + "Sollten Sie die Nummer korrekt eingetragen haben und diese Meldung" + vbCrLf + "dennoch sehen setzen Sie sich bitte mit dem Produktsupport unter" + vbCrLf + "info@vendor.example in Verbindung.", "Lizenzverletzung", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    GC.Collect()
                    ' The form is disposed before End stops the process.
                    Dispose()
                    End
                End If
            End If
        Catch
            MessageBox.Show("Your license is not valid." + vbCrLf + "If you own a valid licensekey, uninstall CALVALIN and reinstall the software." + vbCrLf + "You will be asked to enter your valid key again." + vbCrLf + vbCrLf + "Sie haben einen ungültigen Lizenzschlüssel eingetragen." + vbCrLf + "Das Programm wird beendet. Bitte deinstallieren Sie " + vbCrLf + "die Software und starten Sie eine neue Installation." + vbCrLf + "Sie können die Produktnummer dann erneut eintragen. " + vbCrLf + "Sollten Sie die Nummer korrekt eingetragen haben und diese Meldung" + vbCrLf + "dennoch sehen setzen Sie sich bitte mit dem Produktsupport unter" + vbCrLf + "info@vendor.example in Verbindung.", "Lizenzverletzung", MessageBoxButtons.OK, MessageBoxIcon.Stop)

            GC.Collect()
            Dispose()
            End
        End Try
        asmInfo = New AssemblyInfo
        Label3.Text = "Version: " + asmInfo.Version
        ' The busy cursor stays until Timer1's tick restores Default.
        Me.Cursor = Cursors.AppStarting

        Timer2.Enabled = True

        Me.ShowInTaskbar = False
        ' Timer1's interval decides how long the splash stays visible.
        Timer1.Enabled = True
        Timer3.Enabled = True
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Timer3.Enabled = False
    End Sub


    ''' <summary>
    ''' Losing focus cancels Timer3 early, so its tick never runs.
    ''' </summary>
    Private Sub fmSplash_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        Timer3.Enabled = False
    End Sub
End Class

Imports System.Threading

''' <summary>
''' Main window, shown after the splash: runs the enhanced and the role scan and opens the other
''' windows from its menu.
''' </summary>
Public Class frmMAIN

    ''' <summary>
    ''' Kept as a field so btnStop can reach the enhanced scan; the role scan is held only in a
    ''' local variable, so Stop has no effect on it.
    ''' </summary>
    Dim xScan As mainXInterface

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The splash checks the licence or trial first and closes itself by timer.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        ' The first Application.Run blocks until the splash closes, and only then does the main
        ' window start its own message loop.
        Application.Run(New fmSplash)
        Application.Run(New frmMAIN)
    End Sub

    Private Sub frmMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Puts the first address of this host into the subnet box; on any error the box keeps
            ' its designer text.
            Me.txtSubnet.Text = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName()).AddressList(0).ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnXScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXScan.Click
        ' Each click makes a new scan and replaces xScan, so Stop reaches only the most recent
        ' enhanced scan.
        xScan = New mainXInterface
        xScan.listv = Me.listv
        xScan.sbar = Me.sbar
        xScan.rtf = Me.rtf
        xScan.PBAR = Me.PBAR
        xScan.subnet = Me.txtSubnet.Text
        Me.PBAR.Visible = True
        ' WhileOpen catches InvalidOperationException, so once the window is closed the scan
        ' thread ends at its next Invoke without crashing the program.
        Dim th As New Thread(WhileOpen(AddressOf xScan.mainStart))
        th.Start()
    End Sub

    Private Sub btnRoleScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoleScan.Click
        Dim roleScan As New mainRoleInterface
        roleScan.listv = Me.listv
        roleScan.sbar = Me.sbar
        roleScan.rtf = Me.rtf
        roleScan.subnet = Me.txtSubnet.Text
        Dim th As New Thread(WhileOpen(AddressOf roleScan.mainStart))
        th.Start()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Only sets the flag; the scan stops once its own code checks _StopRequest.
        If Not (xScan Is Nothing) Then xScan._StopRequest = True
    End Sub

    Private Sub mnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnReport.Click
        Dim fm As New frmRTF
        ' Copies the text at this moment, so the report window does not follow later scan output.
        fm.TextBox1.Text = Me.rtf.Text
        fm.Show()
    End Sub

    ''' <summary>
    ''' Handles every window item in the menu; Select Case True runs the first Case whose sender
    ''' matches.
    ''' </summary>
    Private Sub mnWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScanWindow.Click, mnNetSendMulti.Click, mnRunAs.Click, mnSettings.Click, mnHelp.Click, mnHelpWMIC.Click, mnHostfile.Click, mnMultiPing.Click, mnNICDumpHelp.Click, mnAutoStartHelp.Click, mnAutostartHelpLM.Click, mnHelpNBTSTAT.Click, mnHelpNicDetails.Click, mnHelpNetstat.Click, mnAbout.Click
        Dim fm As Form
        Select Case True
            Case sender Is mnScanWindow : fm = New fmGetMACAdress
            Case sender Is mnNetSendMulti : fm = New fmNetSendMulti
            Case sender Is mnRunAs : fm = New fmRunAs
            Case sender Is mnSettings : fm = New fmSettings
            Case sender Is mnHelp : fm = New fmHelp
            Case sender Is mnHelpWMIC : fm = New fmHelpWMIC
            Case sender Is mnHostfile : fm = New fmHostfile
            Case sender Is mnMultiPing : fm = New fmMultiPing
            Case sender Is mnNICDumpHelp : fm = New fmNICDumpHelp
            Case sender Is mnAutoStartHelp : fm = New fmAutoStartHelp
            Case sender Is mnAutostartHelpLM : fm = New fmAutostartHelpLM
            Case sender Is mnHelpNBTSTAT : fm = New fmHelpNBTSTAT
            Case sender Is mnHelpNicDetails : fm = New fmHelpNicDetails
            Case sender Is mnHelpNetstat : fm = New fmHelpNetstat
            Case Else
                ' Only mnAbout reaches Case Else, and it opens as a modal dialog, unlike the other
                ' windows.
                fm = New fmAbout
                fm.ShowDialog()
                Exit Sub
        End Select
        ' Modeless, so several of these windows can be open beside the main window.
        fm.Show()
    End Sub

    Private Sub mnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExit.Click
        Me.Close()
    End Sub
End Class

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Die Form überschreibt Dispose, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnScanWindow As System.Windows.Forms.MenuItem
    Friend WithEvents mnNetSendMulti As System.Windows.Forms.MenuItem
    Friend WithEvents mnRunAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelpWMIC As System.Windows.Forms.MenuItem
    Friend WithEvents mnHostfile As System.Windows.Forms.MenuItem
    Friend WithEvents mnMultiPing As System.Windows.Forms.MenuItem
    Friend WithEvents mnNICDumpHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnAutoStartHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnAutostartHelpLM As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelpNBTSTAT As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelpNicDetails As System.Windows.Forms.MenuItem
    Friend WithEvents mnHelpNetstat As System.Windows.Forms.MenuItem
    Friend WithEvents mnAbout As System.Windows.Forms.MenuItem
    Friend WithEvents txtSubnet As System.Windows.Forms.TextBox
    Friend WithEvents btnXScan As System.Windows.Forms.Button
    Friend WithEvents btnRoleScan As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents listv As System.Windows.Forms.ListView
    Friend WithEvents PBAR As System.Windows.Forms.ProgressBar
    Friend WithEvents rtf As System.Windows.Forms.RichTextBox
    Friend WithEvents sbar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnFile = New System.Windows.Forms.MenuItem
        Me.mnExit = New System.Windows.Forms.MenuItem
        Me.mnTools = New System.Windows.Forms.MenuItem
        Me.mnScanWindow = New System.Windows.Forms.MenuItem
        Me.mnNetSendMulti = New System.Windows.Forms.MenuItem
        Me.mnRunAs = New System.Windows.Forms.MenuItem
        Me.mnSettings = New System.Windows.Forms.MenuItem
        Me.mnReport = New System.Windows.Forms.MenuItem
        Me.mnHelpMenu = New System.Windows.Forms.MenuItem
        Me.mnHelp = New System.Windows.Forms.MenuItem
        Me.mnHelpWMIC = New System.Windows.Forms.MenuItem
        Me.mnHostfile = New System.Windows.Forms.MenuItem
        Me.mnMultiPing = New System.Windows.Forms.MenuItem
        Me.mnNICDumpHelp = New System.Windows.Forms.MenuItem
        Me.mnAutoStartHelp = New System.Windows.Forms.MenuItem
        Me.mnAutostartHelpLM = New System.Windows.Forms.MenuItem
        Me.mnHelpNBTSTAT = New System.Windows.Forms.MenuItem
        Me.mnHelpNicDetails = New System.Windows.Forms.MenuItem
        Me.mnHelpNetstat = New System.Windows.Forms.MenuItem
        Me.mnAbout = New System.Windows.Forms.MenuItem
        Me.txtSubnet = New System.Windows.Forms.TextBox
        Me.btnXScan = New System.Windows.Forms.Button
        Me.btnRoleScan = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.listv = New System.Windows.Forms.ListView
        Me.PBAR = New System.Windows.Forms.ProgressBar
        Me.rtf = New System.Windows.Forms.RichTextBox
        Me.sbar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnFile, Me.mnTools, Me.mnHelpMenu})
        '
        'mnFile
        '
        Me.mnFile.Index = 0
        Me.mnFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnExit})
        Me.mnFile.Text = "File"
        '
        'mnExit
        '
        Me.mnExit.Index = 0
        Me.mnExit.Text = "Exit"
        '
        'mnTools
        '
        Me.mnTools.Index = 1
        Me.mnTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnScanWindow, Me.mnNetSendMulti, Me.mnRunAs, Me.mnSettings, Me.mnReport})
        Me.mnTools.Text = "Tools"
        '
        'mnScanWindow
        '
        Me.mnScanWindow.Index = 0
        Me.mnScanWindow.Text = "Network Scan..."
        '
        'mnNetSendMulti
        '
        Me.mnNetSendMulti.Index = 1
        Me.mnNetSendMulti.Text = "Multiple Recipients..."
        '
        'mnRunAs
        '
        Me.mnRunAs.Index = 2
        Me.mnRunAs.Text = "Run as..."
        '
        'mnSettings
        '
        Me.mnSettings.Index = 3
        Me.mnSettings.Text = "Settings..."
        '
        'mnReport
        '
        Me.mnReport.Index = 4
        Me.mnReport.Text = "Report..."
        '
        'mnHelpMenu
        '
        Me.mnHelpMenu.Index = 2
        Me.mnHelpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnHelp, Me.mnHelpWMIC, Me.mnHostfile, Me.mnMultiPing, Me.mnNICDumpHelp, Me.mnAutoStartHelp, Me.mnAutostartHelpLM, Me.mnHelpNBTSTAT, Me.mnHelpNicDetails, Me.mnHelpNetstat, Me.mnAbout})
        Me.mnHelpMenu.Text = "?"
        '
        'mnHelp
        '
        Me.mnHelp.Index = 0
        Me.mnHelp.Text = "Help"
        '
        'mnHelpWMIC
        '
        Me.mnHelpWMIC.Index = 1
        Me.mnHelpWMIC.Text = "WMIC"
        '
        'mnHostfile
        '
        Me.mnHostfile.Index = 2
        Me.mnHostfile.Text = "Hostfile"
        '
        'mnMultiPing
        '
        Me.mnMultiPing.Index = 3
        Me.mnMultiPing.Text = "Multi Ping"
        '
        'mnNICDumpHelp
        '
        Me.mnNICDumpHelp.Index = 4
        Me.mnNICDumpHelp.Text = "NIC Dump"
        '
        'mnAutoStartHelp
        '
        Me.mnAutoStartHelp.Index = 5
        Me.mnAutoStartHelp.Text = "Autostart (Current User)"
        '
        'mnAutostartHelpLM
        '
        Me.mnAutostartHelpLM.Index = 6
        Me.mnAutostartHelpLM.Text = "Autostart (Local Machine)"
        '
        'mnHelpNBTSTAT
        '
        Me.mnHelpNBTSTAT.Index = 7
        Me.mnHelpNBTSTAT.Text = "NBTSTAT"
        '
        'mnHelpNicDetails
        '
        Me.mnHelpNicDetails.Index = 8
        Me.mnHelpNicDetails.Text = "NIC Details"
        '
        'mnHelpNetstat
        '
        Me.mnHelpNetstat.Index = 9
        Me.mnHelpNetstat.Text = "NETSTAT"
        '
        'mnAbout
        '
        Me.mnAbout.Index = 10
        Me.mnAbout.Text = "About"
        '
        'txtSubnet
        '
        Me.txtSubnet.Location = New System.Drawing.Point(8, 8)
        Me.txtSubnet.Name = "txtSubnet"
        Me.txtSubnet.Size = New System.Drawing.Size(136, 20)
        Me.txtSubnet.TabIndex = 0
        Me.txtSubnet.Text = ""
        '
        'btnXScan
        '
        Me.btnXScan.Location = New System.Drawing.Point(152, 6)
        Me.btnXScan.Name = "btnXScan"
        Me.btnXScan.Size = New System.Drawing.Size(112, 24)
        Me.btnXScan.TabIndex = 1
        Me.btnXScan.Text = "Enhanced Scan"
        '
        'btnRoleScan
        '
        Me.btnRoleScan.Location = New System.Drawing.Point(272, 6)
        Me.btnRoleScan.Name = "btnRoleScan"
        Me.btnRoleScan.Size = New System.Drawing.Size(112, 24)
        Me.btnRoleScan.TabIndex = 2
        Me.btnRoleScan.Text = "Role Scan"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(392, 6)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 24)
        Me.btnStop.TabIndex = 3
        Me.btnStop.Text = "Stop"
        '
        'listv
        '
        Me.listv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listv.FullRowSelect = True
        Me.listv.Location = New System.Drawing.Point(8, 40)
        Me.listv.Name = "listv"
        Me.listv.Size = New System.Drawing.Size(776, 320)
        Me.listv.TabIndex = 4
        Me.listv.View = System.Windows.Forms.View.Details
        '
        'PBAR
        '
        Me.PBAR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBAR.Location = New System.Drawing.Point(8, 368)
        Me.PBAR.Name = "PBAR"
        Me.PBAR.Size = New System.Drawing.Size(776, 16)
        Me.PBAR.TabIndex = 5
        Me.PBAR.Visible = False
        '
        'rtf
        '
        Me.rtf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtf.Location = New System.Drawing.Point(8, 392)
        Me.rtf.Name = "rtf"
        Me.rtf.Size = New System.Drawing.Size(776, 96)
        Me.rtf.TabIndex = 6
        Me.rtf.Text = ""
        '
        'sbar
        '
        Me.sbar.Location = New System.Drawing.Point(0, 496)
        Me.sbar.Name = "sbar"
        Me.sbar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.sbar.ShowPanels = True
        Me.sbar.Size = New System.Drawing.Size(792, 22)
        Me.sbar.TabIndex = 7
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Text = "-"
        Me.StatusBarPanel1.Width = 776
        '
        'frmMAIN
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.rtf)
        Me.Controls.Add(Me.PBAR)
        Me.Controls.Add(Me.listv)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnRoleScan)
        Me.Controls.Add(Me.btnXScan)
        Me.Controls.Add(Me.txtSubnet)
        Me.Controls.Add(Me.sbar)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CALVALIN"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class

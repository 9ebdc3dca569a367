Partial Class fmGetMACAdress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnStartSearch As System.Windows.Forms.Button
    Friend WithEvents txtVLAN As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMainPing As System.Windows.Forms.Button
    Friend WithEvents txtOwnIP As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnAddToFile As System.Windows.Forms.Button
    Friend WithEvents btnAddToHostfile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents btnNetSendSingle As System.Windows.Forms.Button
    Friend WithEvents btnNetSendMulti As System.Windows.Forms.Button
    Friend WithEvents PrcPingLog As System.Diagnostics.Process
    Friend WithEvents rbEmptyMAC As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Process2 As System.Diagnostics.Process
    Friend WithEvents txtdialog As System.Windows.Forms.TextBox
    Friend WithEvents listv As DemoControls.PRNListView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fmGetMACAdress))
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.btnNetSendSingle = New System.Windows.Forms.Button
        Me.btnNetSendMulti = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnAddToFile = New System.Windows.Forms.Button
        Me.btnAddToHostfile = New System.Windows.Forms.Button
        Me.btnStartSearch = New System.Windows.Forms.Button
        Me.txtVLAN = New System.Windows.Forms.TextBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.btnMainPing = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtOwnIP = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.SBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Process1 = New System.Diagnostics.Process
        Me.PrcPingLog = New System.Diagnostics.Process
        Me.rbEmptyMAC = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Process2 = New System.Diagnostics.Process
        Me.txtdialog = New System.Windows.Forms.TextBox
        Me.listv = New DemoControls.PRNListView
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox30
        '
        Me.GroupBox30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox30.Controls.Add(Me.PictureBox4)
        Me.GroupBox30.Controls.Add(Me.btnNetSendSingle)
        Me.GroupBox30.Controls.Add(Me.btnNetSendMulti)
        Me.GroupBox30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox30.Location = New System.Drawing.Point(381, 565)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(243, 48)
        Me.GroupBox30.TabIndex = 19
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Send Message"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(208, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'btnNetSendSingle
        '
        Me.btnNetSendSingle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNetSendSingle.Location = New System.Drawing.Point(7, 20)
        Me.btnNetSendSingle.Name = "btnNetSendSingle"
        Me.btnNetSendSingle.Size = New System.Drawing.Size(89, 21)
        Me.btnNetSendSingle.TabIndex = 13
        Me.btnNetSendSingle.Text = "Single Recipient"
        '
        'btnNetSendMulti
        '
        Me.btnNetSendMulti.Enabled = False
        Me.btnNetSendMulti.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNetSendMulti.Location = New System.Drawing.Point(97, 20)
        Me.btnNetSendMulti.Name = "btnNetSendMulti"
        Me.btnNetSendMulti.Size = New System.Drawing.Size(105, 21)
        Me.btnNetSendMulti.TabIndex = 12
        Me.btnNetSendMulti.Text = "Multiple Recipients"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.btnAddToFile)
        Me.GroupBox2.Controls.Add(Me.btnAddToHostfile)
        Me.GroupBox2.Controls.Add(Me.btnStartSearch)
        Me.GroupBox2.Controls.Add(Me.txtVLAN)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 53)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter Network to scan"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(357, 24)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 15
        Me.PictureBox5.TabStop = False
        '
        'btnAddToFile
        '
        Me.btnAddToFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddToFile.Location = New System.Drawing.Point(189, 25)
        Me.btnAddToFile.Name = "btnAddToFile"
        Me.btnAddToFile.Size = New System.Drawing.Size(72, 21)
        Me.btnAddToFile.TabIndex = 8
        Me.btnAddToFile.Text = "Save to File"
        '
        'btnAddToHostfile
        '
        Me.btnAddToHostfile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddToHostfile.Location = New System.Drawing.Point(261, 25)
        Me.btnAddToHostfile.Name = "btnAddToHostfile"
        Me.btnAddToHostfile.Size = New System.Drawing.Size(90, 21)
        Me.btnAddToHostfile.TabIndex = 7
        Me.btnAddToHostfile.Text = "Add to Hostfile"
        '
        'btnStartSearch
        '
        Me.btnStartSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStartSearch.Location = New System.Drawing.Point(117, 25)
        Me.btnStartSearch.Name = "btnStartSearch"
        Me.btnStartSearch.Size = New System.Drawing.Size(64, 21)
        Me.btnStartSearch.TabIndex = 4
        Me.btnStartSearch.Text = "SCAN"
        '
        'txtVLAN
        '
        Me.txtVLAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVLAN.Location = New System.Drawing.Point(8, 25)
        Me.txtVLAN.Name = "txtVLAN"
        Me.txtVLAN.Size = New System.Drawing.Size(104, 20)
        Me.txtVLAN.TabIndex = 0
        Me.txtVLAN.Text = "192.168.0.0"
        Me.txtVLAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox31
        '
        Me.GroupBox31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox31.Controls.Add(Me.btnMainPing)
        Me.GroupBox31.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox31.Location = New System.Drawing.Point(393, 8)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(103, 53)
        Me.GroupBox31.TabIndex = 20
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Ping "
        '
        'btnMainPing
        '
        Me.btnMainPing.Enabled = False
        Me.btnMainPing.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMainPing.Location = New System.Drawing.Point(13, 26)
        Me.btnMainPing.Name = "btnMainPing"
        Me.btnMainPing.Size = New System.Drawing.Size(80, 18)
        Me.btnMainPing.TabIndex = 0
        Me.btnMainPing.Text = "Start Ping"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'txtOwnIP
        '
        Me.txtOwnIP.Enabled = False
        Me.txtOwnIP.Location = New System.Drawing.Point(224, 232)
        Me.txtOwnIP.Name = "txtOwnIP"
        Me.txtOwnIP.Size = New System.Drawing.Size(112, 20)
        Me.txtOwnIP.TabIndex = 9
        Me.txtOwnIP.Text = ""
        Me.txtOwnIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(136, 144)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(80, 104)
        Me.RichTextBox1.TabIndex = 25
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'SBar
        '
        Me.SBar.Dock = System.Windows.Forms.DockStyle.None
        Me.SBar.Location = New System.Drawing.Point(104, 336)
        Me.SBar.Name = "SBar"
        Me.SBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.SBar.Size = New System.Drawing.Size(320, 16)
        Me.SBar.TabIndex = 26
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.MinWidth = 190
        Me.StatusBarPanel1.Width = 190
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel2.Width = 362
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Width = 150
        '
        'Process1
        '
        Me.Process1.StartInfo.FileName = "Notepad"
        Me.Process1.SynchronizingObject = Me
        '
        'PrcPingLog
        '
        Me.PrcPingLog.StartInfo.FileName = "Notepad"
        Me.PrcPingLog.SynchronizingObject = Me
        '
        'rbEmptyMAC
        '
        Me.rbEmptyMAC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbEmptyMAC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbEmptyMAC.Location = New System.Drawing.Point(8, 21)
        Me.rbEmptyMAC.Name = "rbEmptyMAC"
        Me.rbEmptyMAC.Size = New System.Drawing.Size(152, 16)
        Me.rbEmptyMAC.TabIndex = 30
        Me.rbEmptyMAC.Text = "Show only OnLine Systems"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.PictureBox6)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.rbEmptyMAC)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 565)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(232, 48)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Multi Ping"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(376, 18)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 15
        Me.PictureBox6.TabStop = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(168, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 20)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Print"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(496, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(328, 53)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sessions "
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(13, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(187, 18)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Close all for selected System "
        '
        'Process2
        '
        Me.Process2.StartInfo.CreateNoWindow = True
        Me.Process2.StartInfo.ErrorDialog = True
        Me.Process2.StartInfo.FileName = "Net.exe"
        Me.Process2.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
        Me.Process2.SynchronizingObject = Me
        '
        'txtdialog
        '
        Me.txtdialog.Location = New System.Drawing.Point(192, 120)
        Me.txtdialog.Name = "txtdialog"
        Me.txtdialog.Size = New System.Drawing.Size(72, 20)
        Me.txtdialog.TabIndex = 35
        Me.txtdialog.Text = ""
        '
        'listv
        '
        Me.listv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.listv.ForeColor = System.Drawing.Color.DarkGreen
        Me.listv.FullRowSelect = True
        Me.listv.LargeImageList = Me.ImageList1
        Me.listv.Location = New System.Drawing.Point(8, 72)
        Me.listv.Name = "listv"
        Me.listv.PrintBorderColor = System.Drawing.Color.LightCyan
        Me.listv.PrintColumnPadding = 5
        Me.listv.PrintMaxCellLines = 2
        Me.listv.PrintPageNumbers = True
        Me.listv.PrintReportDate = True
        Me.listv.PrintReportTitle = ""
        Me.listv.PrintTitlelargeFont = New System.Drawing.Font("Arial", 14.0!)
        Me.listv.PrintTitlesColor = System.Drawing.Color.DarkBlue
        Me.listv.PrintTitleSmallFont = New System.Drawing.Font("Arial", 8.0!)
        Me.listv.Size = New System.Drawing.Size(812, 490)
        Me.listv.SmallImageList = Me.ImageList1
        Me.listv.StateImageList = Me.ImageList1
        Me.listv.TabIndex = 32
        Me.listv.View = System.Windows.Forms.View.Details
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "Text-Files|*.txt"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(694, 565)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 48)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(8, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 21)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Close"
        '
        'fmGetMACAdress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(826, 618)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.listv)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox30)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox31)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.txtOwnIP)
        Me.Controls.Add(Me.SBar)
        Me.Controls.Add(Me.txtdialog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmGetMACAdress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

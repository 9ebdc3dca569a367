''' <summary>
''' Example of DemoControls: a PRNListView and a PRNTextBox, each with rows or text for two pages.
''' </summary>
Public Class fmExample
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvHosts As DemoControls.PRNListView
    Friend WithEvents txtNotes As DemoControls.PRNTextBox
    Friend WithEvents btnListPrint As System.Windows.Forms.Button
    Friend WithEvents btnTextPreview As System.Windows.Forms.Button
    Friend WithEvents btnTextPrint As System.Windows.Forms.Button

    ''' <summary>
    ''' Entry point; the example form runs its own message loop.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New fmExample)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Three columns of 150 each are added in code because the designer part sets only the view
        ' and the print options.
        For Each c As String In New String() {"IP-Address", "MAC-Address", "System Name"}
            lvHosts.Columns.Add(c, 150, HorizontalAlignment.Left)
        Next
        For i As Integer = 1 To 120
            ' 120 rows; Hex(i).PadLeft gives two hex digits, for example i = 10 gives "0A" and i =
            ' 120 gives "78", next to the address 127.0.0.120.
            lvHosts.Items.Add(New ListViewItem(New String() {"127.0.0." & i, "00:00:00:00:00:" & Hex(i).PadLeft(2, "0"c), "host" & i}))
        Next
        Dim lines As New System.Text.StringBuilder
        ' 120 lines of text, so printing goes over more than one page.
        For i As Integer = 1 To 120
            lines.AppendLine("Zeile / line " & i & ": PRNTextBox prints wrapped and unwrapped text over several pages.")
        Next
        txtNotes.Text = lines.ToString
    End Sub

    Private Sub InitializeComponent()
        Me.lvHosts = New DemoControls.PRNListView
        Me.txtNotes = New DemoControls.PRNTextBox
        Me.btnListPrint = New System.Windows.Forms.Button
        Me.btnTextPreview = New System.Windows.Forms.Button
        Me.btnTextPrint = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvHosts
        '
        Me.lvHosts.Location = New System.Drawing.Point(8, 8)
        Me.lvHosts.Name = "lvHosts"
        Me.lvHosts.Size = New System.Drawing.Size(472, 200)
        Me.lvHosts.View = System.Windows.Forms.View.Details
        Me.lvHosts.PrintReportTitle = "IP- and MAC-Addresses"
        Me.lvHosts.PrintReportDate = True
        Me.lvHosts.PrintPageNumbers = True
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(8, 216)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNotes.Size = New System.Drawing.Size(472, 160)
        '
        'btnListPrint
        '
        Me.btnListPrint.Location = New System.Drawing.Point(8, 384)
        Me.btnListPrint.Name = "btnListPrint"
        Me.btnListPrint.Size = New System.Drawing.Size(150, 24)
        Me.btnListPrint.Text = "PRNListView.Print"
        '
        'btnTextPreview
        '
        Me.btnTextPreview.Location = New System.Drawing.Point(168, 384)
        Me.btnTextPreview.Name = "btnTextPreview"
        Me.btnTextPreview.Size = New System.Drawing.Size(150, 24)
        Me.btnTextPreview.Text = "PRNTextBox.PrintPreview"
        '
        'btnTextPrint
        '
        Me.btnTextPrint.Location = New System.Drawing.Point(328, 384)
        Me.btnTextPrint.Name = "btnTextPrint"
        Me.btnTextPrint.Size = New System.Drawing.Size(150, 24)
        Me.btnTextPrint.Text = "PRNTextBox.Print"
        '
        'fmExample
        '
        Me.ClientSize = New System.Drawing.Size(488, 416)
        Me.Controls.Add(Me.lvHosts)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.btnListPrint)
        Me.Controls.Add(Me.btnTextPreview)
        Me.Controls.Add(Me.btnTextPrint)
        Me.Name = "fmExample"
        Me.Text = "DemoControls"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub btnListPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListPrint.Click
        ' Printing is done by the control itself, using the title, date and page-number settings
        ' from InitializeComponent.
        lvHosts.Print()
    End Sub

    Private Sub btnTextPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextPreview.Click
        txtNotes.PrintPreview()
    End Sub

    Private Sub btnTextPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextPrint.Click
        txtNotes.Print()
    End Sub
End Class

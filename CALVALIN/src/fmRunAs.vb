' Dialog that fills in this program's own path, the Administrator account and the current domain
' on load, then hands the entered fields to RunAs.Run with c:\ as the start folder.
Imports System.Windows.Forms

Partial Public Class fmRunAs

    Public Sub New()

        InitializeComponent()

        '
        ' Fügen Sie den Konstruktorcode nach dem Aufruf von InitializeComponent hinzu
        '
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If ofd.ShowDialog() = DialogResult.OK Then
            txtCommand.Text = ofd.FileName
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            CALVALIN.RunAs.Run(txtUserName.Text, txtPassword.Text, txtDomain.Text, txtCommand.Text, "c:\")
            ' On success the form is disposed and End stops this whole application; on failure the
            ' message is shown and the form stays open for another try.
            Me.Dispose()
            End
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub fmRunAs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        Me.txtCommand.Text = Application.ExecutablePath
        Me.txtUserName.Text = "Administrator"
        Me.txtDomain.Text = System.Environment.UserDomainName
    End Sub

End Class

''' <summary>
''' Title, version, description, company and copyright of the program, read through AssemblyInfo.
''' </summary>
Public Class fmAbout

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub fmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim asmInfo As New AssemblyInfo
        Me.Text = "About " & asmInfo.Title
        lblTitle.Text = asmInfo.Title
        lblVersion.Text = "Version: " & asmInfo.Version
        lblDescription.Text = asmInfo.Description
        lblCompany.Text = asmInfo.Company
        lblCopyright.Text = asmInfo.Copyright
    End Sub
End Class

Public Class fmHelp

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    ''' <summary>
    ''' Title and text are both set on every load; the designer sets neither.
    ''' </summary>
    Private Sub fmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Helpfile"
        TextBox1.Text = "Das es sich hier um eine Freewareversion von QFELog handelt, " & _
        " haben wir keine weitere Dokumentation beigefügt. " & _
        vbCrLf & vbCrLf & "Bitte haben Sie Verständnis dafür."
    End Sub
End Class

''' <summary>
''' Help window for adding the selected address-list entry to the hosts file. After the designer
''' controls are built, Load sets the caption and fills TextBox1 with German text describing the
''' optional timestamped backup and how to restore it by renaming.
''' </summary>
Public Class fmHostfile

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub


    Private Sub fmHostfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption is in English while the body text is German.
        Me.Text = "Add item to Hostfile"
        TextBox1.Text = "Wenn Sie diese Option verwenden, können Sie den in der Adressliste aktiven Eintrag Ihrem Hostfile hinzufügen. Bei der Adressliste handelt es sich um die Liste,  in welcher Sie die IP- /MAC-Adressen sowie die DNS-Namen sehen.   " + vbCrLf + "Sie haben ausserdem die Möglichkeit, vor dem hinzufügen zum Hostfile, ein " & _
         vbCrLf + "BackUp dieser Datei zu erstellen. Diese befindet sich im selben Verzeichnis wie die Datei HOSTs und wird mit einem aktuellen Zeitstempel versehen. Sollten Sie bemerken, dass der Eintrag den Sie in der Datei HOSTs vorgenommen habenverkehrt war, wechseln Sie in das System32 Verzeichnis in den Ordner DRIVERS\etc, " & _
         " löschen die Datei HOSTs und benennen Ihr BackUp-File wieder in HOSTs um. "
    End Sub
End Class

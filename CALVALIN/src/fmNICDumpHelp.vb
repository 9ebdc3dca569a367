''' <summary>
''' Help window for saving and restoring network adapter settings as a text file. After the designer
''' controls are built, Load sets the caption and fills TextBox1 with a German and an English
''' description. The empty Catch means a failure while assigning the text shows nothing.
''' </summary>
Public Class fmNICDumpHelp

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmNICDumpHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "NIC - Dumpfiles"
        Try
            ' A line holding a single space separates the first German paragraph from the second.
            TextBox1.Text = "Create Config-File ermöglicht es Ihnen, die Einstellungen Ihres Netzwerkes in einer Textdatei zu speichern. Es werden IP-Adresse, Gateway, DNS-, Wins-, NETBios-Infos, etc. gespeichert. Diese können mit dem Befehl Restore Config nach einer Änderung wieder zurückgeladen werden. " & _
               vbCrLf & " " + vbCrLf & "Verwenden Sie an unterschiedlichen Orten unterschiedliche  Konfigurationen (z.B. Laptop zu Hause und im Büro), können  Sie auf Knopfdruck die richtige Konfiguration laden.  " & _
               vbCrLf & vbCrLf + "Create Config-File stores your current network-settings in a textfile. If you have to reconfigure your machine ´s network-settings  to reporpuse the machine or move it to a different part of the network. If you need to restore your settings later, click RESTORE CONFIG.       "
        Catch ex As Exception
        End Try
    End Sub
End Class

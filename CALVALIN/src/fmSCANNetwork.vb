''' <summary>
''' Help window for the network scan. After the designer controls are built, Load sets a German
''' caption and fills TextBox1 with instructions. These cover entering a network address, adding a
''' selected result to the hosts file after an automatic backup, and appending IP address, MAC
''' address and system name to a text file.
''' </summary>
Public Class fmSCANNetwork

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmSCANNetwork_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Scannen eines Netzwerkes"
        ' The sample address ends in .0, showing that a network rather than a single host is
        ' entered.
        TextBox1.Text = "Geben Sie die IP-Adresse des abzufragenden Netzes an." + _
         vbCrLf + vbCrLf + "z.B.: 192.168.0.0" + vbCrLf + vbCrLf + _
       "SRNC7 wird nun alle IP-Adressen abfragen und die entsprechenden MAC-Adressen und Systemnamen ermitteln." + vbCrLf + vbCrLf + _
      "Benötigen Sie die angaben für Ihre Datei ""Hosts"", können Sie diese in Ihre Hosts-Datei eintragen indem Sie in der Listendarstellung den entsprechenden Eintrag markieren und auf den Button ""Add to Hostfile"" klicken." & vbCrLf + _
    "Es wird - bevor der Eintrag hinzugefügt wird - ein BackUp Ihres Hostfiles angelegt." + vbCrLf + vbCrLf + _
    "Der Button ""Add Item to File"" erstellt eine Datei oder hängt die entsprechenden Informationen an eine Datei an. Es wird folgendes gelistet:  " + _
    vbCrLf + vbCrLf + "IP-Adresse, MAC-Adresse, Systemname " + vbCrLf + vbCrLf + "Diese Datei können Sie unter dem Menupunkt ""Textfiles / Open Textfile"" einsehen" + vbCrLf + vbCrLf + _
    "Durch einen Doppelklick in der Liste werden die Informationen ebenfalls in diese Datei eingetragen"
    End Sub
End Class

' Help window for the connection-statistics view. After the designer controls are built, Load
' fills TextBox1 with the German list of switches and a note that the auto-refresh interval is
' given in seconds. Load leaves the caption as the designer set it.
Imports System.Net.Sockets


Public Class fmHelpNetstat

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmHelpNetstat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tab characters inside the literals line up the switch descriptions in a column.
        TextBox1.Text = "Netstat: " & _
            vbCrLf & vbCrLf & "Zeigt Protokollstatistik und aktuelle TCP/IP-Netzwerkverbindungen an." & vbCrLf + "-a	Zeigt den Status aller Verbindungen an. " & vbCrLf & "	(Verbindungen des Servers werden normalerweise nicht angezeigt)." & vbCrLf + _
            "-e	Zeigt die Ethernetstatistik an." & vbCrLf + "-n	Zeigt Adressen und Portnummern numerisch an." & vbCrLf + "-o	Zeigt die mit jeder Verbindung verknüpfte, übergeordnete Prozesskennung an." & vbCrLf + "-p	zeigt die Verbindungen für das mit Proto angegebene Protokoll an" & vbCrLf + "-r	Zeigt den Inhalt der Routingtabelle an." & vbCrLf + "-s	Zeigt Statistik protokollweise an." & vbCrLf & _
            "-ano	Zeigt die Statistik mit Prozesskennung an." & vbCrLf & vbCrLf & "Sie können, wenn Sie ""Enable Auto-Refresh"" aktivieren ein Intervall eintragen, in welchem die Abfrage erneut ausgeführt wird." + "Der Eintrag wird in Sekunden angegeben."
    End Sub
End Class

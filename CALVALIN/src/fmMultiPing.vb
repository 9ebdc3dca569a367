''' <summary>
''' Help window for pinging several systems at once. After the designer controls are built, Load
''' sets a German caption and fills TextBox1 with the steps: enable the option, pick addresses in
''' the list, start the run, then open the log.
''' </summary>
Public Class fmMultiPing

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmMultiPing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Ping an mehrere Empfänger senden"
        ' The text says each packet waits up to one second; that figure is only displayed here and
        ' is not used by this code.
        TextBox1.Text = "Senden Sie ein ""Ping"" an mehrere Systeme." & _
        vbCrLf & vbCrLf & "Ping überprüft die Verbindungen mit Remotecomputern. Dazu sendet Ping ICMP-Echopakete (Internet Control Message Protocol, ICMP) an einen Computer und wartet auf entsprechende Antwortpakete. " + _
        vbCrLf & vbCrLf + "Ping wartet bis zu 1 Sekunde bei jedem gesendeten Paket und zeigt die Anzahl der übertragenen und empfangenen Pakete an.   " + _
        vbCrLf + vbCrLf + "Wollen Sie nun ein Ping an mehrere System senden, markieren Sie den Punkt  " + _
        vbCrLf + vbCrLf + " ""Enable MultiPing"" " + _
        vbCrLf + vbCrLf + "und klicken Sie in der Listbox auf jede IP-Adresse, für die das PING-Kommando durchgeführt werden soll. Klicken Sie anschliessend auf den Knopf ""PING MULTIPLE SYSTEMS "" Sie erhalten eine Rückmeldung, wenn das Kommando für die von Ihnen ausgewählten  Systeme durchgeführt wurde. Klicken Sie nun bitte auf den Knopf ""Show Log"". Die  " + _
        "Ergebnisdatei des soeben durchgeführten Ping Befehls wird angezeigt."
    End Sub
End Class

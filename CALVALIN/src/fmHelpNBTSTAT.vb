''' <summary>
''' Two help windows: one for the NetBIOS statistics tool's switches and one for the network adapter
''' details view. Each constructor builds the designer controls. Each Load handler sets the caption
''' and assigns a fixed text to TextBox1 inside a Try block with an empty Catch, so any failure
''' there leaves the box unfilled and shows no message.
''' </summary>
Public Class fmHelpNBTSTAT

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmHelpNBTSTAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "NBTSTAT"
        ' The German switch list comes first, then a blank line, then the English list.
        Try
            ' Switch letters are case-sensitive, so -a and -A, -r and -R, and -s and -S each
            ' appear as separate lines.
            TextBox1.Text = " -a   Zeigt die Namentabelle des mit Namen angegebenen Remotecomputers an." + vbCrLf + " -A   Zeigt die Namentabelle des mit IP-Adressen angegebenen Remotecomputers an." + vbCrLf + " -c   Zeigt Inhalt des Remotenamencache mit IP-Adressen an." + vbCrLf + " -n   Zeigt lokale NetBIOS-Namen an." + vbCrLf + " -r   Zeigt mit Broadcast und WINS aufgelöste Namen an." + vbCrLf + " -R   " & _
        "Lädt Remotecache-Namentabelle neu." + vbCrLf + " -S   Zeigt Sitzungstabelle mit den Ziel-IP-Adressen an." + vbCrLf + " -s   Zeigt Sitzungstabelle mit Computer NetBIOS-Namen an, die aus" + vbCrLf + "      den Ziel-IP-Adressen bestimmt wurden." + vbCrLf + "-RR   (ReleaseRefresh) Sendet Namensfreigabe-Pakete an WINS" + vbCrLf + vbCrLf + "" & _
         " -a   Lists the remotemaschines  Nametable by given name" + vbCrLf + " -A   Lists the remotemaschines  Nametable by given IP" + vbCrLf + " -c   Lists NBT´s cahce" + vbCrLf + " -n   Lists local NETBios Name" + vbCrLf + " -r   Lists names resolved by Broadcast and WINS" + vbCrLf + " -R   " & _
         "Purges and relods the remotecache Nametable" + vbCrLf + " -S   Lists sessiontable with destination IP-Address" + vbCrLf + " -s   Lists sessiontable converting desination IP-addresses" + vbCrLf + "      to Computer NETBios name" + vbCrLf + "-RR " & _
         "  (ReleaseRefresh)"
        Catch ex As Exception
        End Try
    End Sub
End Class


Public Class fmHelpNicDetails

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmHelpNicDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This caption is set outside the Try, so a failure here is not swallowed by the empty
        ' Catch.
        Me.Text = "NIC - Detaills"
        Try
            TextBox1.Text = "Mit ""Get Properties"" werden alle in Ihrem System vorhanden Netzwerkadapter angezeigt." + _
               vbCrLf & vbCrLf & "Sie erhalten einen detaillierten Überblick über alle Konfigurationsparameter." + _
              vbCrLf & vbCrLf & "Modify" + vbCrLf & vbCrLf & "Hier können Sie die Einstellungen Ihrer Netzwerkkarten ändern" & vbCrLf & vbCrLf & "Save Report" & vbCrLf & vbCrLf & "Speichert die angezeigten Werte in einer Textdatei ab"
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Help window for the single- and multi-recipient message form. The constructor builds the
''' designer controls, then Load sets a bilingual caption and fills TextBox1 with German
''' instructions. These cover naming one target by host name or IP address, or listing many targets
''' one per line in a text file. That file can be edited, swapped through the browse button, or
''' filled by double-clicking scan results.
''' </summary>
Public Class fmHelpSRec

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmHelpSRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption pairs the English option name with its German translation.
        Me.Text = "Single Recipient - Einzelner Empfänger"
        ' Compared with the network-message help, this text adds manual entry of a target, the
        ' status field, and the choice of another recipient file.
        TextBox1.Text = "Single Recipient " & _
      vbCrLf & vbCrLf & "Wenn Sie diese Option verwenden, können Sie an einen Empfänger ein Nachricht senden. Diese wird direkt auf den Bildschirm des Empfängers gesendet. Sie setzt sich über alle aktiven Fenster. Das heisst, der Empfänger muss die Nachricht zur Kenntnis nehmen." + vbCrLf + _
        "Wie bestimmen Sie den Empfänger?" + vbCrLf + "Tragen Sie den Namen des Systems - z.B. ""PC-BUERO01"" in das Empfängerfeld ein. Tragen Sie die IP-Adresse des Systems - z.B. ""192.168.0.1"" in das Empfängerfeld ein. Verwenden Sie ""Scan Network for availeble Reciients"" und wählen Sie aus der n.g. Liste einen Empfänger indem Sie das Zielsystem durch einen einfachen Mausklick anwählen. " + vbCrLf + _
        "Schreiben Sie in das Message-Feld Ihre Nachricht und drücken Sie ""Send"". Die Nachricht wird sofort zugestellt.Aus dem Statusfeld können Sie entnehmen, ob die Nachricht zugestellt wurde. " & vbCrLf & _
        vbCrLf + "Mulit. Recipient " + vbCrLf & vbCrLf + "Wenn Sie diese Option verwenden, können Sie an mehrere Empfänger ein Nachricht senden. Diese wird direkt auf den Bildschirm der Empfänger gesendet. Sie setzt sich über alle aktiven Fenster. Das heisst, die Empfänger muessen dieser Nachricht ihre Aufmerksamkeit widmen." + _
        vbCrLf + vbCrLf + "Wie bestimmen Sie die Empfänger?" + vbCrLf + "Die Empfängern werden in einem Textfile gespeichert. Pro Empfänger darf nur eine eine Textzeile verwendet werden. Die Datei befindet sich im Anwendungsverzeichnis im Ordner ""Files"" und heisst: ""ScannedHosts.txt"". Sie können diese " & vbCrLf + _
        "Datei mit jedem beliebigen Editor bearbeiten.Sie können auch ein anderes Textfile verwenden. Verwenden Sie den Button ""..."" um eine andere Empfängerdatei zu verwenden" + vbCrLf & _
        vbCrLf + "Sie können diese Datei auch automatisch füllen. Scannen Sie Ihr Netzwerk, und klicken Sie auf jeden Eintrag der Liste - an den Sie eine Nachricht senden möchten - doppelt. Für jeden Doppelklick wird der enstprechende Eintrag in Ihrer Empfängerliste angelegt."
    End Sub
End Class

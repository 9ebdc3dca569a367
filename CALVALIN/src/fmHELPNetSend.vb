''' <summary>
''' Help window for the network-message feature. The constructor builds the designer controls, then
''' Load sets a German caption and fills TextBox1 with instructions for sending to one recipient, or
''' to many recipients listed in a text file.
''' </summary>
Public Class fmHELPNetSend

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    ''' <summary>
    ''' Runs when the form is first shown, after the constructor, so TextBox1 already exists.
    ''' </summary>
    Private Sub fmHELPNetSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "NETZWERKNACHRICHTEN"
        ' The text is one String expression joined with & and +. A doubled quote inside a literal
        ' yields a single quote mark, so the displayed button names appear in quotes.
        TextBox1.Text = "Single Recipient " & _
      vbCrLf & vbCrLf & "Wenn Sie diese Option verwenden, können Sie an einen Empfänger ein Nachricht senden. Diese wird direkt auf den Bildschirm des empfängers gesendet. Sie setzt sich über alle aktiven Fenster. Das heisst, der Empfänger muss die Nachricht zur Kenntnis nehmen." + vbCrLf + _
        "Wie bestimmen Sie den Empfänger?" + vbCrLf + "Wählen Sie aus der u.g. Liste einen Empfänger indem Sie das Zielsystem durch einen einfachen Mausklick anwählen. " + vbCrLf + "Drücken Sie anschliessend  ""Single Recipient"", schreiben Sie in dem nun angezeigten Formular Ihre Nachricht und drücken Sie auf ""Send"". Die Nachricht wird sofort zugestellt." & vbCrLf & _
        vbCrLf + "Mulit. Recipient " + vbCrLf & vbCrLf + "Wenn Sie diese Option verwenden, können Sie an mehrere Empfänger ein Nachricht senden. Diese wird direkt auf den Bildschirm der Empfänger gesendet. Sie setzt sich über alle aktiven Fenster. Das heisst, die Empfänger muessen dieser Nachricht ihre Aufmerksamkeit widmen." + _
        vbCrLf + vbCrLf + "Wie bestimmen Sie die Empfänger?" + vbCrLf + "Die Empfängern werden in einem Textfile gespeichert. Pro Empfänger darf nur eine eine Textzeile verwendet werden. Die Datei befindet sich im Anwendungsverzeichnis im Ordner ""Files"" und heisst: ""ScannedHosts.txt"". Sie können diese " & vbCrLf + _
        "Datei mit jedem beliebigen Editor bearbeiten." + vbCrLf & _
        vbCrLf + "Sie können diese Datei auch automatisch füllen. Scannen Sie Ihr Netzwerk, und klicken Sie auf jeden Eintrag der Liste - an den Sie eine Nachricht senden möchten - doppelt. Für jeden Doppelklick wird der enstprechende Eintrag in Ihrer Empfängerliste angelegt."
    End Sub
End Class

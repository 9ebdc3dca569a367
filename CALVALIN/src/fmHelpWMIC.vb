''' <summary>
''' Help window for the management-instrumentation command-line features. After the designer
''' controls are built, Load puts the machine name in the caption and fills TextBox1 with German,
''' then English, instructions. They say to press the enable button first and to install the
''' services if that button is disabled.
''' </summary>
Public Class fmHelpWMIC

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmHelpWMIC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption shows Environment.MachineName, read when the form loads.
        Me.Text = "WMIC:    " + System.Environment.MachineName
        ' A line of hyphens separates the German block from the English one.
        TextBox1.Text = "Bevor Sie die hier gelisteten Funktionen verwenden können, müssen Sie WMIC auf Ihrem System aktivieren. " + vbCrLf + _
            "Clicken Sie hierzu bitte auf den Knopf ""Enable WMIC ""  " + _
            vbCrLf + vbCrLf + "Ist der Knopf ""Enable WMIC"" deaktiviert, ist WMI auf Ihrem System nicht installiert. Bitte installieren Sie diese Services nach. Lesen Sie die Hilfetexte Ihres Systems für weitere Information " + _
             vbCrLf + "WMI = Windows Management Instrumentation " + _
             vbCrLf + "oder das Schweizer Offiziersmesser für ambitionierte Administratoren" + _
           vbCrLf + "WMIC wird ab Windows XP unterstützt!" + _
           vbCrLf + "-------------------------------------------------------------------------------------------" + _
           vbCrLf + vbCrLf + "First you need to enable ""WMIC"".  " + vbCrLf + vbCrLf + _
        "Please press ""Enable WMIC""  " + vbCrLf + vbCrLf + "WMI = Windows Management Instrumentation " + _
             vbCrLf + "WMIC is supported by Windows XP/2003" + _
           vbCrLf + vbCrLf + "If the button ""Enable WMIC"" is disabled, WMI is not available on your system. Please install WMI Services"

    End Sub
End Class

' Two designer-backed help windows for the autostart view. Each constructor builds its controls
' through InitializeComponent, and each Load handler then sets the caption and fills TextBox1 with
' fixed German instructions. fmAutoStartHelp covers programs started for the signed-in user and
' puts that user's name in the caption. fmAutostartHelpLM covers programs started for all users
' and puts the machine name there instead. The Load handlers only assign text.
Imports System.Net.Sockets



Public Class fmAutoStartHelp

    ''' <summary>
    ''' InitializeComponent must run before Load touches TextBox1, because the designer code is what
    ''' creates that control.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmAutoStartHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Environment.UserName is read on each load, so the caption names the account running the
        ' process.
        Me.Text = "Autostart / Startup for User:    " + System.Environment.UserName
        ' Both + and & concatenate here because every operand is a String. The vbCrLf breaks only
        ' show up if TextBox1 is multiline.
        TextBox1.Text = "Hier sehen Sie Programme, die beim Systemstart ausgeführt werden. Im oberen Fenster sehen sie die Anwendungen, die der zur Zeit angemeldetet,  Benutzer beim Systemstart bzw. nach der Anmeldung ausführt. Diese Programme müssen nicht unter Autostart liegen. Der Eintrag in der  Registry führt dazu, dass automatisch die zugehörige Application " & vbCrLf + _
            "ausgeführt wird. Wenn Sie im oberen Fenster auf ein Symbol klicken,  " & vbCrLf + _
            "sehen Sie unter ""Exe-Path"" die zu startende Application mit ihren Startparametern.                                                                   " & vbCrLf + _
            "Wollen Sie, dass der zur Zeit angemeldete Benutzer eine Anwendung unmittelbar nach der Anmeldung ausführt (ausführen muss), so tragen Sie unter ""Key"" einen Namen ein. Zum Beispiel: ""Virus Check"". Verwenden Sie anschliessend den Durchsuchen Knopf "" ..."" um den Anwendungspfad festzulegen ((klicken Sie die *.exe Datei an). Drücken Sie nun auf ""ADD""." & vbCrLf & vbCrLf & _
            "Wollen Sie, dass eine Anwendung nicht mehr automatisch startet, so markieren Sie diese bitte mit dem Cursor und drücken Sie auf ""DELETE""."

    End Sub
End Class


Public Class fmAutostartHelpLM

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub fmAutostartHelpLM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Environment.MachineName makes the caption name the computer rather than the user, which
        ' matches this form's all-users scope.
        Me.Text = "Autostart / Startup for System:    " + System.Environment.MachineName
        TextBox1.Text = "Hier sehen Sie Programme, die beim Systemstart von allen Usern ausgeführt werden. Im unteren Fenster sehen sie die Anwendungen, die alle Benutzer beim Systemstart bzw. nach der Anmeldung ausführen. Diese Programme müssen nicht unter Autostart liegen. Der Eintrag in der  Registry führt dazu, dass automatisch die zugehörige Application " & vbCrLf + _
            "ausgeführt wird. Wenn Sie im oberen Fenster auf ein Symbol klicken,  " & vbCrLf + _
            "sehen Sie unter ""Exe-Path"" die zu startende Application mit ihren Startparametern.                                                                   " & vbCrLf + _
            "Wollen Sie, dass der zur Zeit angemeldete Benutzer eine Anwendung unmittelbar nach der Anmeldung ausführt (ausführen muss), so tragen Sie unter ""Key"" einen Namen ein. Zum Beispiel: ""Virus Check"". Verwenden Sie anschliessend den Durchsuchen Knopf "" ..."" um den Anwendungspfad festzulegen ((klicken Sie die *.exe Datei an). Drücken Sie nun auf ""ADD""." & vbCrLf & vbCrLf & _
            "Wollen Sie, dass eine Anwendung nicht mehr automatisch startet, so markieren Sie diese bitte mit dem Cursor und drücken Sie auf ""DELETE""."
    End Sub
End Class

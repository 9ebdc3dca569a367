Imports System.Management
Imports System.Drawing
Imports System.DirectoryServices
Imports System.Security.AccessControl
Imports System.text
Imports System.Diagnostics
Imports PingUtility

Partial Public Class fmCreditCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only calls the base Form constructor and then InitializeComponent, which builds the four key
    ''' boxes, the owner and company boxes, Label1 and btnActivate that the handlers below use.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs the activation in this order: validate, store, offer the notification mail, check
    ''' plausibility, then end the process. The program exits on every path through the method
    ''' unless the final message box throws.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        ' Supplies Title, Version and Product for the mail text and the restart message.
        Dim asmbly As New AssemblyInfo()

        ' The four blocks are joined with no separators, so IsValid checks the whole key as one
        ' digit string. RegLic stores the key joined the same way.
        Dim strLic As String = TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text

        If IsValid(strLic) = True Then

            TextBox1.BackColor = Color.GreenYellow
            TextBox2.BackColor = Color.GreenYellow
            TextBox3.BackColor = Color.GreenYellow
            TextBox4.BackColor = Color.GreenYellow

            RegLic()
            Me.Label1.Text = "Ihr Produkt wurde aktiviert"
            Dim strOwner As String
            Dim strOrg As String

            ' Owner and company are read in separate Try blocks, so a failure in one still lets
            ' the other be read. A value that fails to read stays Nothing in the mail.
            Try
                strOwner = CStr(regKeys.readRegOwner)

            Catch ex As Exception

            End Try

            Try
                strOrg = CStr(regKeys.readRegOrg)

            Catch ex As Exception

            End Try

            Try
                Dim strText As String = "Es wird nun eine E-Mail generiert welche die " & vbCrLf & _
                                        "Aktivierungsdaten an OBSATIA sendet. " & vbCrLf & _
                                        "Dies ermöglicht uns, Sie über Updates von IKFpro zu Informieren. Alle an OBSATIA zu übermittelnden Daten " & vbCrLf & _
                                        "werden Ihnen angezeigt. "

                ' In a mailto body, %0A is the URL-encoded line feed. The serial is shown with a
                ' fixed "xxxxxx-" prefix and its blocks separated by " - ".
                Dim details As String = "User: " & TextBox5.Text & "%0AFirma: " & TextBox6.Text & "%0AAktiviert durch: " & _
                                         System.Environment.UserName.ToString() & "%0AProduct: SRNC  %0ASeriennummer: xxxxxx-" & _
                                         TextBox1.Text & " - " & TextBox2.Text & " - " & TextBox3.Text & " - " & TextBox4.Text

                Dim mailtext As String = "Bitte ergänzen Sie Ihre Adressdaten %0APlease enter your adress:%0A%0A%0A" & _
                                          "Product: " & asmbly.Title & " %0AVersion: " & asmbly.Version & "%0A%0A" & _
                                          "Details: " & details & "%0A%0A" & _
                                        "User: " & Environment.UserName & "%0A%0AOS-Platform: " & _
                                        Environment.OSVersion.Platform.ToString() & "%0AOS-Version: " & _
                                        Environment.OSVersion.Version.ToString & "%0A%0AOwner:   " & _
                                        strOwner & "%0ACompany: " & strOrg & "%0A%0A" & _
                                        "Adresse (Adress):%0A%0APLZ (ZIP-Code):%0A%0AOrt (City):%0A%0ATelefon (Phone):" & _
                                        "%0A%0AE-Mail:" & _
                                        "%0A%0AWürden Sie gerne weitere Informationen erhalten?" & _
                                        "%0AWould you like to recieve informations about new products?"

                ' The mail client is opened only if the user answers Yes. Me.Close raises the
                ' Closing handler, and execution then continues to CharCheck below.
                If MessageBox.Show(strText, "Vielen Dank", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Process.Start("mailto:updates@vendor.example?Subject=CALVALIN Aktivierung&body=" & mailtext)
                    Me.Close()
                End If

            Catch ex As Exception

            End Try

        Else

            ' On an invalid key, all four boxes turn red, two messages are shown, and End stops
            ' the program at once. The key is not stored.
            TextBox1.BackColor = Color.OrangeRed
            TextBox2.BackColor = Color.OrangeRed
            TextBox3.BackColor = Color.OrangeRed
            TextBox4.BackColor = Color.OrangeRed

            MessageBox.Show("Die von Ihnen eingetragene Produkt-Nummer ist falsch!", "Access denied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Das Programm wird nun beendet!", "Access denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            System.GC.Collect()
            End

        End If

        ' Runs only after a valid key has already been stored by RegLic. It changes only colours
        ' and Label1 and does not affect the restart message that follows.
        CharCheck()

        Try
            MessageBox.Show("You must restart " & asmbly.Product & " before changes take effekt" & vbCrLf & asmbly.Title & " will now be closed", _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            System.GC.Collect()
            End

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the Luhn checksum. Starting at the rightmost digit, digits are alternately
    ''' multiplied by 1 and 2. A two-digit product has its two digits added, for example 8*2=16
    ''' gives 1+6=7. The key passes when the total is a multiple of 10. For "18", the sum is 8*1 +
    ''' 1*2 = 10, so the result is True. An empty string skips the loop, leaves the sum at 0 and
    ''' returns True.
    ''' </summary>
    Function IsValid(ByVal strNumber As String) As Boolean
        Dim intX, intFac As Short
        Dim intProd, intSum As Integer

        intFac = 1

        For intX = Len(strNumber) To 1 Step -1
            intProd = CShort(Mid(strNumber, intX, 1)) * intFac

            ' The largest possible product is 9*2=18, so taking only the first and second
            ' characters covers every two-digit case.
            If intProd >= 10 Then
                intSum = intSum + (CShort(Mid(CStr(intProd), 1, 1)) + _
                         CShort(Mid(CStr(intProd), 2, 1)))
            Else
                intSum = intSum + intProd
            End If

            If intFac = 2 Then
                intFac = 1
            Else
                intFac = 2
            End If
        Next

        If intSum Mod 10 = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' A plausibility check on top of the checksum. If block 1 equals block 2, or block 3 equals
    ''' block 4, all boxes turn red and Label1 explains why. If both pairs match, the second message
    ''' overwrites the first.
    ''' </summary>
    Function CharCheck()

        If TextBox1.Text = TextBox2.Text Then
            TextBox1.BackColor = Color.OrangeRed
            TextBox2.BackColor = Color.OrangeRed
            TextBox3.BackColor = Color.OrangeRed
            TextBox4.BackColor = Color.OrangeRed
            Me.Label1.Text = "Die von Ihnen eingetragene Produkt-Nummer hat die Plausibilitätsprüfung nicht bestanden!" & vbCrLf & _
                             "Aus diesem Grunde wird das Produkt nicht aktiviert!"
        End If

        If TextBox3.Text = TextBox4.Text Then
            TextBox1.BackColor = Color.OrangeRed
            TextBox2.BackColor = Color.OrangeRed
            TextBox3.BackColor = Color.OrangeRed
            TextBox4.BackColor = Color.OrangeRed
            Me.Label1.Text = "Die von Ihnen eingetragene Produkt-Nummer hat die Plausibilitätsprüfung nicht bestanden!" & vbCrLf & _
                             "Aus diesem Grunde wird die Aktivierung nicht akzeptiert !"
        End If
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pre-fills owner and company from the registry readers. Any failure is swallowed, leaving the
    ''' boxes as the designer set them.
    ''' </summary>
    Private Sub fmCreditCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            TextBox5.Text = CStr(regKeys.readRegOwner)
            TextBox6.Text = CStr(regKeys.readRegOrg)

        Catch ex As Exception

        End Try

        Try
            Label1.Text = "Bitte tragen Sie den Produktaktivierungskey ein. " & _
                          "Diesen finden Sie entweder auf der CD oder er wurde Ihnen via E-Mail übermittelt." & vbCrLf & vbCrLf & _
                          "Please enter your License-Key. You ´ll find the Key at the back of the cd or the key has been sent to you via e-mail."

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the concatenated key under the setting name LicKey by way of a temporary fmSettings
    ''' form. Its key and value boxes are filled before UpDateSettings and SaveSettings are called.
    ''' Any exception is swallowed, so a failed save is not reported to the caller.
    ''' </summary>
    Function RegLic()
        Dim m As New fmSettings
        Const strSet As String = "LicKey"

        Dim strLicNum As String = TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text

        Try
            m.Show()
            m.txtSettingKey.Text = strSet
            m.txtSettingValue.Text = strLicNum
            m.UpDateSettings()
            m.SaveSettings()
            m.Close()
            ' Repaints this form after the settings form has been closed.
            Me.Refresh()

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Only dot, digits, carriage return and backspace pass. InStr returns 0 for any other
    ''' character, which is then rejected with a hint. The same filter is repeated for all four key
    ''' boxes.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim strValidChars As String

        'Alle zu unterstützenden Zeichen
        strValidChars = ".1234567890" & vbCr & vbBack
        If InStr(strValidChars, e.KeyChar) = 0 Then

            'Hinweis, falls ein ungültiges Zeichen gedrückt wurde
            MessageBox.Show("Der Produkt-Key besteht ausschließlich aus numerischen Werten!", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If


        ' Enter is vbCr, so it passes the filter above and is handled here. Focus moves to the
        ' next block, and the activate button stays disabled until Enter is pressed in the last
        ' box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Spring zum nächsten Feld
            TextBox2.Focus()
            btnActivate.Enabled = False
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim strValidChars As String

        'Alle zu unterstützenden Zeichen
        strValidChars = ".1234567890" & vbCr & vbBack
        If InStr(strValidChars, e.KeyChar) = 0 Then

            'Hinweis, falls ein ungültiges Zeichen gedrückt wurde
            MessageBox.Show("Der Produkt-Key besteht ausschließlich aus numerischen Werten!", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If


        If e.KeyChar = ChrW(Keys.Enter) Then
            'Spring zum nächsten Feld
            TextBox3.Focus()
            btnActivate.Enabled = False
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim strValidChars As String

        'Alle zu unterstützenden Zeichen
        strValidChars = ".1234567890" & vbCr & vbBack
        If InStr(strValidChars, e.KeyChar) = 0 Then

            'Hinweis, falls ein ungültiges Zeichen gedrückt wurde
            MessageBox.Show("Der Produkt-Key besteht ausschließlich aus numerischen Werten!", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If


        If e.KeyChar = ChrW(Keys.Enter) Then
            'Spring zum nächsten Feld
            TextBox4.Focus()
            btnActivate.Enabled = False
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim strValidChars As String

        'Alle zu unterstützenden Zeichen
        strValidChars = ".1234567890" & vbCr & vbBack
        If InStr(strValidChars, e.KeyChar) = 0 Then

            'Hinweis, falls ein ungültiges Zeichen gedrückt wurde
            MessageBox.Show("Der Produkt-Key besteht ausschließlich aus numerischen Werten!", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If


        ' Only in the last box does Enter enable the activate button and give it focus.
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Spring zum nächsten Feld
            btnActivate.Enabled = True
            btnActivate.Focus()
            'Zeichen wird nicht übergeben
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit of the last key box. The button is enabled only when TextBox7 holds
    ''' exactly this literal text; otherwise its state is left unchanged.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If TextBox7.Text = "911619" Then
            btnActivate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' If any key block is empty when the form closes, End terminates the whole program. The form
    ''' therefore cannot be dismissed without all four fields filled.
    ''' </summary>
    Private Sub fmCreditCard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

            ' The four checks are independent, but the first empty box found ends the process, so
            ' the later checks never run.
            If TextBox1.Text = "" Then
                End
            End If

            If TextBox2.Text = "" Then
                End
            End If

            If TextBox3.Text = "" Then
                End
            End If

            If TextBox4.Text = "" Then
                End
            End If


        Catch ex As Exception

        End Try

    End Sub

End Class

Imports System.Drawing.Text
Imports System.Drawing.Printing
Public Class fmHelpNBT

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Page setup, print and preview share this one document, so chosen settings apply to all
    ''' three.
    ''' </summary>
    Private WithEvents pdoc As New System.Drawing.Printing.PrintDocument
    Private Sub mnpageSetUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPageSetup.Click
        Dim objDlg As New PageSetupDialog

        With objDlg
            .Document = pdoc
            .PageSettings = pdoc.DefaultPageSettings
        End With

        If objDlg.ShowDialog() = DialogResult.OK Then
            ' Settings are kept only on OK, so Cancel leaves the previous page setup.
            pdoc.DefaultPageSettings = objDlg.PageSettings
        End If
    End Sub
    Private Sub mnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPrint.Click

        Dim objDlg As New PrintDialog


        objDlg.Document = pdoc

        If objDlg.ShowDialog() = DialogResult.OK Then
            pdoc.Print()
        End If
    End Sub
    Private Sub mnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPreview.Click
        Dim objDlg As New PrintPreviewDialog

        Try
            objDlg.Document = pdoc
            objDlg.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("An error occurred while trying to load the document for Print Preview. Make sure you currently have access to a printer. A printer must be connected and accessible for Print Preview to work.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objDlg.Dispose()
    End Sub
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles pdoc.PrintPage
        ' Holds the character offset into the print text across PrintPage calls, so each page
        ' continues where the last one stopped.
        Static charsPrinted As Int32
        Dim printFont As Font = New Font("Courier New", 10)
        'figure out how many lines can fit on 1 page.  since font is 
        'monospaced, this is the height of the rectangle divided by font height
        'rect. is PaperSize-Margins
        Dim ps As PageSettings = pdoc.DefaultPageSettings
        Dim linesPerPage As Int32
        Dim h, w, l, t As Int32
        With ps
            ' Printable area in hundredths of an inch. For example, Letter paper (850 x 1100) with
            ' 100 margins gives h = 900 and w = 650.
            h = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            w = .PaperSize.Width - .Margins.Left - .Margins.Right
            l = .Margins.Left
            t = .Margins.Top
        End With

        ' PaperSize reports portrait dimensions, so landscape swaps the printable height and
        ' width.
        If pdoc.DefaultPageSettings.Landscape Then
            Dim temp As Int32
            temp = h
            h = w
            w = temp
        End If
        'figure out how many lines can fit on 1 page
        linesPerPage = CInt(h / printFont.Height)
        Dim rpp As RectangleF = New RectangleF(l, t, w, h)

        Dim charsFitted As Int32
        Dim lineCnt As Int32
        'get the lines we'll be printing for this page.
        Dim sf As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
        Dim ausdruckdat As String
        Dim benutzerdat As String
        Dim Dokuname As String
        ausdruckdat = "SSNC6" & vbCrLf & vbCrLf & vbCrLf
        benutzerdat = "Ausdruck angefordert von:      " & Environment.UserName & "    am: " & Now & vbCrLf
        Dokuname = "Hilfe über: " & Me.Text & vbCrLf & vbCrLf & vbCrLf & Me.TextBox1.Text & vbCrLf & vbCrLf


        Dim lines As String = ausdruckdat & vbCrLf & benutzerdat & vbCrLf & Dokuname
        'measure the text we have given our dimensions
        e.Graphics.MeasureString( _
                            Mid(lines, charsPrinted + 1), printFont, _
                            New SizeF(w, h), _
                            sf, _
                            charsFitted, lineCnt)

        'ok, now draw it
        e.Graphics.DrawString(Mid(lines, charsPrinted + 1), printFont, Brushes.Black, rpp, sf)
        'increment the cursor so it points to the next page to print
        charsPrinted += charsFitted
        ' Once charsPrinted reaches the text length, it is reset to 0 so the next print or preview
        ' starts at the first character.
        If charsPrinted < lines.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            charsPrinted = 0
        End If
        printFont.Dispose()
        sf.Dispose()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim frm As System.Windows.Forms.Form
        frm = New fmAbout
        Try
            frm.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub
End Class

''' <summary>
''' Gives a print window for the text in TextBox1. The page setup, print and preview menu handlers
''' all work on the one PrintDocument pdoc. Its PrintPage handler lays out a fixed header, the user
''' name, the current time, the window title and the box text, page by page. Page setup changes
''' pdoc.DefaultPageSettings, which the page handler reads afresh on every page, so a new paper size
''' or margin takes effect on the next print or preview.
''' </summary>
Public Class frmRTF
    Dim WithEvents pdoc As New Printing.PrintDocument

    Private Sub mnpageSetUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnPageSetup.Click

        Dim dlgPageSetup As New PageSetupDialog
        With dlgPageSetup
            .Document = pdoc
            .PageSettings = pdoc.DefaultPageSettings
        End With
        If dlgPageSetup.ShowDialog = DialogResult.OK Then
            ' Settings are copied back only on OK, so Cancel keeps the previous page layout.
            pdoc.DefaultPageSettings = dlgPageSetup.PageSettings
        End If
    End Sub

    Private Sub mnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnPrint.Click
        Dim dlgPrint As New PrintDialog
        With dlgPrint
            .Document = pdoc
            If .ShowDialog() = DialogResult.OK Then
                ' Print raises PrintPage once per page until a handler sets HasMorePages to False.
                pdoc.Print()
            End If
        End With
    End Sub

    Private Sub mnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnPreview.Click
        Const NoPrinterAvailable_1 As String = "An error occurred while trying to load the document for Print" _
        & " Preview. Make sure you currently have access to a printer. A printer must be connected and" _
        & " accessible for Print Preview to work."
        Dim prndialog As New PrintPreviewDialog
        Try
            prndialog.Document = pdoc
            prndialog.ShowDialog()
        Catch ex As Exception
            ' Any exception while loading the preview is shown as the no-printer message.
            MessageBox.Show(NoPrinterAvailable_1, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        prndialog.Dispose()
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        ' Static, so the count of characters already drawn survives between the PrintPage calls of
        ' one job; it goes back to 0 on the last page so the next print or preview starts at the
        ' beginning.
        Static CharsPrinted As Integer
        Dim FontPrint As New Font("Arial", 10)
        Dim MaxLines As Integer
        Dim BoundsRectangle As RectangleF
        Dim StrFmt As StringFormat
        Dim CharsFitted As Integer
        Dim LinesFilled As Integer
        Dim PrintableHeight As Integer
        Dim PrintableWidth As Integer
        Dim LeftMargin As Integer
        Dim TopMargin As Integer
        Dim stringtoprint As String
        Dim iheader1 As String
        Dim header1 As String
        Dim iheader2 As String

        With pdoc.DefaultPageSettings
            PrintableHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            PrintableWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            LeftMargin = .Margins.Left
            TopMargin = .Margins.Top
        End With
        ' In landscape the paper is turned, so printable width and height swap.
        If pdoc.DefaultPageSettings.Landscape Then
            Dim tmp As Integer = PrintableHeight
            PrintableHeight = PrintableWidth
            PrintableWidth = tmp
        End If
        MaxLines = PrintableHeight / FontPrint.Height
        BoundsRectangle = New RectangleF(LeftMargin, TopMargin, PrintableWidth, PrintableHeight)
        StrFmt = New StringFormat(StringFormatFlags.LineLimit)


        iheader1 = "Enhanced network Scan" + vbCrLf + vbCrLf + vbCrLf
        header1 = "Ausdruck angefordert von: " & "     " & Environment.UserName & "    " & "am: " & Now & vbCr & vbLf
        iheader2 = " " + Me.Text + vbCr & vbLf + vbCr & vbLf + vbCr & vbLf + Me.TextBox1.Text + vbCr & vbLf + vbCr & vbLf
        stringtoprint = iheader1 + vbCrLf + header1 + vbCrLf + iheader2
        ' Mid is 1-based, so CharsPrinted + 1 starts at the first character not yet drawn: if page
        ' 1 fits 1500 characters, page 2 starts at character 1501.
        e.Graphics.MeasureString(Mid(stringtoprint, CharsPrinted + 1), FontPrint, New SizeF(PrintableWidth, PrintableHeight), StrFmt, CharsFitted, LinesFilled)
        e.Graphics.DrawString(Mid(stringtoprint, CharsPrinted + 1), FontPrint, Brushes.Black, BoundsRectangle, StrFmt)
        CharsPrinted += CharsFitted
        If CharsPrinted < stringtoprint.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            CharsPrinted = 0
        End If
        FontPrint.Dispose()
        StrFmt.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim f As New fmAbout
        Try
            f.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
End Class

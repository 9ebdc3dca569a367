' Adds page-setup, print preview and printing to a text box control, drawing its Text or Lines
' onto each page inside a blue frame at the margins. Print and PrintPreview each create a new
' PrintDocument, hand its default page settings to the page setup dialog, and go on only when the
' dialog returns OK. PD_PrintPage then runs once per page, keeping its position in static counters
' between calls and resetting them after the last page so the next job starts from the top. With
' WordWrap off it prints whole lines; with it on it measures how much text fits and breaks the
' page at a space or line feed.
Imports System.Drawing.Printing

Public Class PRNTextBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend WithEvents PD As PrintDocument
    Friend PPView As New PrintPreviewDialog
    Friend PSetup As New PageSetupDialog

    Public Sub PrintPreview()
        PD = New PrintDocument
        PSetup.PageSettings = PD.DefaultPageSettings
        ' The dialog edits PD's own default page settings, so choices made here reach
        ' PD_PrintPage; Cancel prints and previews nothing.
        If PSetup.ShowDialog = DialogResult.OK Then
            PPView.Document = PD
            PPView.ShowDialog()
        End If
    End Sub

    Public Sub Print()
        PD = New PrintDocument
        PSetup.PageSettings = PD.DefaultPageSettings
        If PSetup.ShowDialog = DialogResult.OK Then

            PD.Print()
        End If
    End Sub

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        ' These statics carry the position from one page to the next.
        Static LinesPrinted As Integer
        Static CharCounter As Integer
        Dim F As Font = Me.Font
        Dim LineNo, LinesPerPage As Integer
        Dim X, Y As Integer

        With PD.DefaultPageSettings
            Dim ph As Integer = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            Dim pw As Integer = .PaperSize.Width - .Margins.Left - .Margins.Right
            X = PD.DefaultPageSettings.Margins.Left
            Y = PD.DefaultPageSettings.Margins.Top
            ' PaperSize is given in portrait orientation, so landscape swaps the printable height
            ' and width.
            If PD.DefaultPageSettings.Landscape Then
                Dim sp As Integer = ph
                ph = pw
                pw = sp
            End If
            e.Graphics.DrawRectangle(Pens.Blue, New Rectangle(X, Y, pw, ph))
            ' With ph 900 and a font height of 15 this gives 60 - 1 = 59 lines.
            LinesPerPage = CInt(Fix(ph / F.Height)) - 1


            Dim SF As StringFormat
            Dim PageRect As New RectangleF(X, Y, pw, ph)
            If Not Me.WordWrap Then
                SF = New StringFormat(StringFormatFlags.NoWrap)
                SF.Trimming = StringTrimming.EllipsisWord
                For LineNo = LinesPrinted To Math.Min(LinesPrinted + LinesPerPage - 1, Lines.Length - 1)
                    e.Graphics.DrawString(Lines(LineNo), F, Brushes.Black, New RectangleF(X, Y + F.Height * (LineNo - LinesPrinted), pw, F.Height), SF)
                Next
                LinesPrinted = LinesPrinted + LinesPerPage
                ' After the loop LineNo is one past the last printed index; with 10 lines the loop
                ' covers 0 to 9 and leaves LineNo 10, which ends the job.
                If LineNo >= Me.Lines.Length Then
                    e.HasMorePages = False
                    LinesPrinted = 0
                Else
                    e.HasMorePages = True
                End If

            Else
                SF = New StringFormat(StringFormatFlags.LineLimit)
                Dim IndexFirstCharForPage As Integer
                ' Mid is 1-based, hence CharCounter + 1; this returns how many characters fit the
                ' page and how many lines they fill.
                e.Graphics.MeasureString(Mid(Me.Text, CharCounter + 1), F, New SizeF(pw, ph), SF, IndexFirstCharForPage, LineNo)
                ' On a full page cut mid-word, step back to the previous space or line feed and
                ' start the next page just after it.
                If LineNo = LinesPerPage AndAlso CharCounter + IndexFirstCharForPage < Me.Text.Length Then
                    If (Not Me.Text.Substring(CharCounter + IndexFirstCharForPage, 1) = " ") And (Not Me.Text.Substring(CharCounter + IndexFirstCharForPage, 1) = vbLf) Then
                        While IndexFirstCharForPage > 0 AndAlso Me.Text.Substring(CharCounter + IndexFirstCharForPage, 1) <> " " AndAlso Me.Text.Substring(CharCounter + IndexFirstCharForPage, 1) <> vbLf
                            IndexFirstCharForPage -= 1
                        End While
                        IndexFirstCharForPage += 1
                    End If
                End If
                e.Graphics.DrawString(Me.Text.Substring(CharCounter, IndexFirstCharForPage), F, Brushes.Black, PageRect, SF)
                CharCounter += IndexFirstCharForPage
                If CharCounter < Me.Text.Length Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    CharCounter = 0
                End If
            End If

        End With
    End Sub

End Class

Imports System.Drawing.Printing

''' <summary>Preview and print on the cups-pdf printer: report, help and the DemoControls example.</summary>
<Collection("ui")>
Public Class PrintTests
    ''' <summary>
    ''' Confirms page setup with OK and keeps the pages a preview holds, drawn through the
    ''' document's own PrintPage, as often as runs says (a second run is a print from the preview);
    ''' then closes the preview.
    ''' </summary>
    Private Shared Function Answer(ByVal renders As List(Of PreviewPageInfo()), Optional ByVal runs As Integer = 1) As Func(Of Form, Boolean)
        Return Function(f)
                   If TypeOf f Is PrintPreviewDialog Then
                       For n = 1 To runs
                           Dim controller As New PreviewPrintController
                           Dim doc = CType(f, PrintPreviewDialog).Document
                           doc.PrintController = controller
                           doc.Print()
                           renders.Add(controller.GetPreviewPageInfo())
                       Next
                       f.Close()
                       Return True
                   End If
                   If f.GetType().Name <> "MessageBoxForm" Then f.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' The band under the top margin, where date, page number and title stand (or the band from
    ''' top on, of the height given), a row of text a row of pixels, each an Ink.
    ''' </summary>
    Private Shared Function Header(ByVal page As PreviewPageInfo, Optional ByVal top As Integer = 100, Optional ByVal height As Integer = 40) As String()
        Dim b = CType(page.Image, Drawing.Bitmap)
        Return Enumerable.Range(top, height).Select(Function(y) String.Concat(Enumerable.Range(0, b.Width).Select(Function(x) Ink(b.GetPixel(x, y))))).ToArray()
    End Function

    ''' <summary>B blue, G gray, o other ink, blank for paper.</summary>
    Private Shared Function Ink(ByVal c As Drawing.Color) As Char
        If CInt(c.B) - c.R > 80 Then Return "B"c
        If c.R = c.G AndAlso c.G = c.B AndAlso c.R < 230 Then Return "G"c
        Return If(c.R < 250, "o"c, " "c)
    End Function

    ''' <summary>The preview's pages of the example's list with the first n of the rows given.</summary>
    Private Shared Function ListPages(ByVal fm As DemoControlsExample.fmExample, ByVal rows As ListViewItem(), ByVal n As Integer) As PreviewPageInfo()
        fm.lvHosts.Items.Clear()
        fm.lvHosts.Items.AddRange(rows.Take(n).ToArray())
        Dim renders As New List(Of PreviewPageInfo())
        Ui.Run(AddressOf fm.btnListPrint.PerformClick, Answer(renders))
        Return renders(0)
    End Function

    Private Shared Function CompletedJobs() As Integer
        Dim psi As New Diagnostics.ProcessStartInfo("lpstat", "-W completed -o") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Diagnostics.Process.Start(psi)
            Dim lines = p.StandardOutput.ReadToEnd().Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            p.WaitForExit()
            Return lines.Length
        End Using
    End Function

    <Fact>
    Public Sub ExamplePrintsListAndTextOverSeveralPages()
        Dim fm As New DemoControlsExample.fmExample
        fm.Show()
        Dim renders As New List(Of PreviewPageInfo())
        Ui.Run(AddressOf fm.btnListPrint.PerformClick, Answer(renders, 2))
        fm.txtNotes.WordWrap = True
        Ui.Run(AddressOf fm.btnTextPreview.PerformClick, Answer(renders))
        fm.txtNotes.WordWrap = False
        Ui.Run(AddressOf fm.btnTextPreview.PerformClick, Answer(renders))
        Assert.Equal(4, renders.Count)
        Assert.All(renders, Sub(pages) Assert.True(pages.Length >= 2))

        ' The list's pages: the date on the left, the page number on the right, the title in blue;
        ' only the page number differs from page to page, and a print from the preview starts at 1.
        Dim first = Header(renders(0)(0))
        Assert.Contains(first, Function(row) row.IndexOf("G"c) >= 0 AndAlso row.IndexOf("G"c) < first(0).Length \ 4)
        Assert.Contains(first, Function(row) row.LastIndexOf("G"c) > first(0).Length * 3 \ 4)
        Assert.Contains(first, Function(row) row.Contains("B"))
        Assert.NotEqual(first, Header(renders(0)(1)))
        Assert.Equal(first, Header(renders(1)(0)))

        Dim before = CompletedJobs()
        Ui.Run(AddressOf fm.btnTextPrint.PerformClick, Answer(renders))
        Assert.True(Ui.WaitFor(Function() CompletedJobs() > before, 60))

        ' The shortest list that takes two pages: its second page holds its last row, not the
        ' headings alone, as the list without rows shows them.
        Dim rows = fm.lvHosts.Items.Cast(Of ListViewItem).ToArray()
        Dim onePage = 1, twoPages = rows.Length
        While twoPages - onePage > 1
            Dim n = (onePage + twoPages) \ 2
            If ListPages(fm, rows, n).Length > 1 Then twoPages = n Else onePage = n
        End While
        Assert.NotEqual(Header(ListPages(fm, rows, 0)(0), 140, 300), Header(ListPages(fm, rows, twoPages)(1), 140, 300))
        fm.Close()
    End Sub

    <Fact>
    Public Sub HelpAndReportWindowsPreviewTheirText()
        Dim nbt As New fmHelpNBTSTAT
        Dim report As New frmRTF
        nbt.Show()
        report.Show()
        report.TextBox1.Text = String.Join(vbCrLf, Enumerable.Range(1, 200).Select(Function(i) "IP-Adresse:127.0.0." & i))
        Dim renders As New List(Of PreviewPageInfo())
        Ui.Run(AddressOf nbt.mnPreview.PerformClick, Answer(renders))
        Ui.Run(AddressOf report.mnPreview.PerformClick, Answer(renders))
        Assert.Equal(2, renders.Count)
        Assert.True(renders(0).Length >= 1)
        Assert.True(renders(1).Length >= 2)
        nbt.Close()
        report.Close()
    End Sub
End Class

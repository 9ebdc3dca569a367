Imports System.Drawing.Printing

''' <summary>Jobs 10, 11, 13 and 14: preview and print on the cups-pdf printer.</summary>
<Collection("ui")>
Public Class PrintTests
    ''' <summary>
    ''' Confirms page setup with OK and counts the pages a preview holds, drawn through the
    ''' document's own PrintPage; then closes the preview.
    ''' </summary>
    Private Shared Function Answer(ByVal pages As List(Of Integer)) As Func(Of Form, Boolean)
        Return Function(f)
                   If TypeOf f Is PrintPreviewDialog Then
                       Dim controller As New PreviewPrintController
                       Dim doc = CType(f, PrintPreviewDialog).Document
                       doc.PrintController = controller
                       doc.Print()
                       pages.Add(controller.GetPreviewPageInfo().Length)
                       f.Close()
                       Return True
                   End If
                   If f.GetType().Name <> "MessageBoxForm" Then f.DialogResult = DialogResult.OK
                   Return True
               End Function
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
        Dim pages As New List(Of Integer)
        Ui.Run(AddressOf fm.btnListPrint.PerformClick, Answer(pages))
        fm.txtNotes.WordWrap = True
        Ui.Run(AddressOf fm.btnTextPreview.PerformClick, Answer(pages))
        fm.txtNotes.WordWrap = False
        Ui.Run(AddressOf fm.btnTextPreview.PerformClick, Answer(pages))
        Assert.Equal(3, pages.Count)
        Assert.All(pages, Sub(n) Assert.True(n >= 2))

        Dim before = CompletedJobs()
        Ui.Run(AddressOf fm.btnTextPrint.PerformClick, Answer(pages))
        Assert.True(Ui.WaitFor(Function() CompletedJobs() > before, 60))
        fm.Close()
    End Sub

    <Fact>
    Public Sub HelpAndReportWindowsPreviewTheirText()
        Dim nbt As New fmHelpNBTSTAT
        Dim report As New frmRTF
        nbt.Show()
        report.Show()
        report.TextBox1.Text = String.Join(vbCrLf, Enumerable.Range(1, 200).Select(Function(i) "IP-Adresse:127.0.0." & i))
        Dim pages As New List(Of Integer)
        Ui.Run(AddressOf nbt.mnPreview.PerformClick, Answer(pages))
        Ui.Run(AddressOf report.mnPreview.PerformClick, Answer(pages))
        Assert.Equal(2, pages.Count)
        Assert.True(pages(0) >= 1)
        Assert.True(pages(1) >= 2)
        nbt.Close()
        report.Close()
    End Sub
End Class

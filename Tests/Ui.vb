''' <summary>
''' Runs a step of the program on this thread while a timer hands every window it opens to a
''' handler, so message boxes and dialogs are read and closed the way a person would.
''' </summary>
Public Module Ui
    Public Boxes As New List(Of String)

    ''' <summary>Caption and text of a message box, "caption|text".</summary>
    Public Function BoxText(ByVal f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fi Is Nothing Then Return f.Text & "|"
        Return f.Text & "|" & CStr(fi.GetValue(f))
    End Function

    ''' <summary>
    ''' Each window newly open is given to handler once; message boxes the handler leaves open
    ''' are recorded in Boxes and answered with answer.
    ''' </summary>
    Public Sub Run(ByVal action As Action, Optional ByVal handler As Func(Of Form, Boolean) = Nothing, Optional ByVal answer As DialogResult = DialogResult.OK)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Visible OrElse Not seen.Add(f) Then Continue For
                                   If handler IsNot Nothing AndAlso handler(f) Then Continue For
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Boxes.Add(BoxText(f))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Pumps messages until done is true or the time is up.</summary>
    Public Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return done()
    End Function
End Module

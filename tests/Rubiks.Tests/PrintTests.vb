''' <summary>
''' Needs the stand-in printer of stubs/pdf-printer.sh: pages printed land as PDF files under ~/PDF
''' and are read back with pdftotext. Mono draws the page's hundredths of an inch as points, so
''' what lies right of or below 72% of the page ("Page N", line ends and the foot of each column)
''' is cut off at the page edge; the steps are checked as far as they show.
''' </summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintGivesTheNumberedStepsUnderTheWindowsTitle()
        Ui.Run(Sub()
                   Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
                   Dim before As Integer = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "*.pdf").Length, 0)
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 29, 40)
                   Ui.Solve(frm)
                   Dim listed() As String = Nothing
                   Dim messages As List(Of Form) = Nothing
                   Ui.Answer(Sub() frm.cmdStepsToCompletion.PerformClick(),
                             Sub(dlg As Form)
                                 Dim steps As frmSolutionSteps = CType(dlg, frmSolutionSteps)
                                 listed = steps.txtSteps.Text.Split({Environment.NewLine}, StringSplitOptions.None)
                                 messages = Ui.Answer(Sub() steps.cmdPrint.PerformClick())
                                 steps.cmdClose.PerformClick()
                             End Sub)
                   frm.Close()
                   Assert.Empty(messages.Select(AddressOf Ui.MessageText))

                   Dim pdf As String = Nothing
                   For wait As Integer = 1 To 100
                       If IO.Directory.Exists(folder) AndAlso IO.Directory.GetFiles(folder, "*.pdf").Length > before Then
                           pdf = IO.Directory.GetFiles(folder, "*.pdf").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
                           Exit For
                       End If
                       Threading.Thread.Sleep(200)
                   Next
                   Assert.NotNull(pdf)
                   Threading.Thread.Sleep(500)
                   Dim text As String = PdfText(pdf)
                   Assert.Contains("Rubiks - Steps to Completion", text)
                   Dim printed As Integer = 0
                   For Each line As String In text.Split(ControlChars.Lf)
                       Dim dot As Integer = line.IndexOf(". ")
                       Dim number As Integer
                       If dot < 1 OrElse Not Integer.TryParse(line.Substring(0, dot), number) Then Continue For
                       If printed = 0 Then Assert.Equal(1, number)
                       Assert.True(number > printed, "steps printed in the window's order")
                       Assert.StartsWith(line, number & ". " & listed(number - 1))
                       printed = number
                   Next
                   Assert.True(printed > 60, "the second column printed")
               End Sub)
    End Sub

    Private Shared Function PdfText(ByVal pdf As String) As String
        Dim info As New ProcessStartInfo("pdftotext", """" & pdf & """ -")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using run As Process = Process.Start(info)
            Dim text As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return text
        End Using
    End Function
End Class

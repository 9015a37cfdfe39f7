''' <summary>
''' Needs the stand-in printer of stubs/pdf-printer.sh: pages printed land as PDF files under ~/PDF
''' and are read back with pdftotext, one page a form feed.
''' </summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintGivesEveryNumberedStepWholeOnNumberedPages()
        Ui.Run(Sub()
                   Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
                   ' PDFs already present are counted so that a new one can be told apart.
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
                                 ' Printing should show no message; Ui.Answer records any form
                                 ' seen.
                                 messages = Ui.Answer(Sub() steps.cmdPrint.PerformClick())
                                 steps.cmdClose.PerformClick()
                             End Sub)
                   frm.Close()
                   ' Each form seen is turned into its text, so a failure shows the message
                   ' itself.
                   Assert.Empty(messages.Select(AddressOf Ui.MessageText))

                   Dim pdf As String = Nothing
                   ' Polls up to 100 times at 200 ms, about 20 seconds, then takes the newest PDF
                   ' by write time.
                   For wait As Integer = 1 To 100
                       If IO.Directory.Exists(folder) AndAlso IO.Directory.GetFiles(folder, "*.pdf").Length > before Then
                           pdf = IO.Directory.GetFiles(folder, "*.pdf").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
                           Exit For
                       End If
                       Threading.Thread.Sleep(200)
                   Next
                   Assert.NotNull(pdf)
                   ' A short pause gives the file time to be fully written before it is read.
                   Threading.Thread.Sleep(500)
                   Dim pages() As String = PdfText(pdf).Split({ControlChars.FormFeed}, StringSplitOptions.RemoveEmptyEntries)
                   Assert.True(pages.Length > 1, "a list longer than two columns goes on to page 2")
                   Dim printed As New List(Of String)
                   For page As Integer = 1 To pages.Length
                       Dim lines() As String = pages(page - 1).Split(ControlChars.Lf)
                       Assert.Contains("Rubiks - Steps to Completion", lines)
                       Assert.Contains("Page " & page, lines)
                       ' Only numbered step lines contain ". ", so headers and page numbers are
                       ' left out.
                       printed.AddRange(lines.Where(Function(line) line.Contains(". ")))
                   Next
                   ' Step i must appear as its number i + 1, a full stop and its text, in order,
                   ' so "1. " comes first and no step is split or lost across pages.
                   Assert.Equal(listed.Select(Function(text, i) (i + 1) & ". " & text), printed)
               End Sub)
    End Sub

    Private Shared Function PdfText(ByVal pdf As String) As String
        ' With "-" as the output name, pdftotext writes the text to standard output, which is read
        ' to the end before waiting for the process to exit.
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

''' <summary>
''' Checks the Help menu: About opens one frmAbout that its OK button closes, and Instructions opens
''' an frmInstructions window that is still open after the click returns.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub AboutOpensAndCloses()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim seen = Ui.Answer(Sub() frm.mnuHelpAbout.PerformClick(),
                                        Sub(about As Form) CType(about, frmAbout).cmdOK.PerformClick())
                   Assert.IsType(Of frmAbout)(Assert.Single(seen))
                   ' Closing with OK must also dispose the form, which ShowDialog does not do by
                   ' itself.
                   Assert.True(seen(0).IsDisposed)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub InstructionsShowTheTextOfInstructionsRtf()
        Ui.Run(Sub()
                   ' The working directory is set to the test binaries' folder before the main
                   ' form starts.
                   Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                   Dim frm As frmRubiks = Ui.StartMain()
                   Assert.True(frm.mnuHelpInstructions.Enabled)
                   frm.mnuHelpInstructions.PerformClick()
                   Dim help As frmInstructions = Application.OpenForms.OfType(Of frmInstructions)().Single()
                   Assert.StartsWith("Rubiks Instructions", help.rtxInstructions.Text)
                   Assert.Contains("One Step shows the next step", help.rtxInstructions.Text)
                   ' No RTF control word such as \par may appear, so the file is shown as rich
                   ' text and not as raw markup.
                   Assert.DoesNotContain("\par", help.rtxInstructions.Text)
                   help.Close()
                   frm.Close()
               End Sub)
    End Sub
End Class

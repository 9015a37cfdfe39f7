''' <summary>
''' Checks the first view after start: the Front side, with Top, Left, Right and Bottom as its edge
''' labels.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsFrontSideOfSolvedCube()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Assert.Equal("Front Side", frm.lblMain.Text)
                   Assert.Equal("Top", frm.lblNorth.Text)
                   Assert.Equal("Left", frm.lblWest.Text)
                   Assert.Equal("Right", frm.lblEast.Text)
                   Assert.Equal("Bottom", frm.lblSouth.Text)
                   For Each btn As Button In Ui.Squares(frm)
                       Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE3).ToArgb(), btn.BackColor.ToArgb())
                       ' Every square must show the third default colour, which this assert also
                       ' fixes as RGB 0, 0, &HC0.
                       Assert.Equal(Color.FromArgb(0, 0, &HC0).ToArgb(), btn.BackColor.ToArgb())
                   Next
                   frm.Close()
               End Sub)
    End Sub
End Class

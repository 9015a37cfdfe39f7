Public Class SolveTests
    ''' <summary>
    ''' Seeded scrambles made with Side > Turn and Cube > Rotate, enough of them to meet every
    ''' bottom-edge case of the solver, the flip of two opposite edges among them.
    ''' </summary>
    <Fact>
    Public Sub SolveThenOneStepToTheEndSolvesScrambledCubes()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   For seed As Integer = 1 To 40
                       Ui.Scramble(frm, seed, 30)
                       Assert.Empty(Ui.Solve(frm))
                       Ui.StepToEnd(frm)
                       Assert.True(Ui.Solved(Ui.Cube(frm)), "seed " & seed)
                       frm.cmdClear.PerformClick()
                   Next
                   frm.Close()
               End Sub)
    End Sub
End Class

''' <summary>
''' Runs the solver through the main form: seeded scrambles are solved and stepped to the end, a
''' solved cube is refused, the layout is saved before solving, and each shown step must match the
''' move it makes. Apply replays a step's text on a model clsCube by word position, so the wording
''' of steps is part of what these tests check. ListedSteps opens a step list window, copies its
''' text and closes it. Ui.Solve enters solution mode and Clear leaves it, turning Solve and the
''' square buttons back on.
''' </summary>
Public Class SolveTests
    ''' <summary>
    ''' Seeded scrambles made with Side > Turn and Cube > Rotate, enough of them to meet every
    ''' bottom-edge case of the solver, the flip of two opposite edges among them.
    ''' </summary>
    <Fact>
    Public Sub SolveThenOneStepToTheEndSolvesScrambledCubes()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   ' Forty seeds of 30 moves each; the seed is named in the failure message.
                   For seed As Integer = 1 To 40
                       Ui.Scramble(frm, seed, 30)
                       Assert.Empty(Ui.Solve(frm))
                       Ui.StepToEnd(frm)
                       Assert.True(Ui.Solved(Ui.Cube(frm)), "seed " & seed)
                       ' Clear returns to setup before the next scramble.
                       frm.cmdClear.PerformClick()
                   Next
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SolveSavesTheLayoutFirstAndRefusesASolvedCube()
        Ui.Run(Sub()
                   Dim saved As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Ralvivia Solutions", "Rubiks", "SaveLast.cub")
                   ' The file is deleted first, so the file checked below must come from this
                   ' solve.
                   IO.File.Delete(saved)
                   Dim frm As frmRubiks = Ui.StartMain()
                   ' A solved cube gives this single message, and One Step stays off.
                   Assert.Equal({"Cube is already complete"}, Ui.Solve(frm))
                   Assert.False(frm.cmdOneStep.Enabled)
                   Ui.Scramble(frm, 5, 20)
                   Dim layout() As Short = Ui.Layout(Ui.Cube(frm))
                   Assert.Empty(Ui.Solve(frm))
                   ' The file holds the layout as it was before solving.
                   Assert.Equal(layout, Ui.CubFile(saved))
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>Does what a step's text says to a copy of the cube.</summary>
    Private Shared Sub Apply(ByVal cube As clsCube, ByVal text As String)
        Dim words() As String = text.Split(" "c)
        ' A rotation has its direction in the third word; a turn has the face in the second word,
        ' put into proper case to match Ui.Faces, and the way in the fourth.
        If words(0) = "Rotate" Then
            Select Case words(2)
                Case "up" : cube.RotateUp()
                Case "down" : cube.RotateDown()
                Case "left" : cube.RotateLeft()
                Case "right" : cube.RotateRight()
            End Select
        Else
            Dim side As clsSide = cube(CShort(Array.IndexOf(Ui.Faces, StrConv(words(1), VbStrConv.ProperCase))))
            Select Case words(3)
                Case "clockwise" : side.RotateClockwise()
                Case "counterclockwise" : side.RotateCounterclockwise()
                Case "twice" : side.RotateDouble()
            End Select
        End If
    End Sub

    <Fact>
    Public Sub OneStepShowsEachStepAndDoesItThenClearStepsReturnsToSetup()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 9, 25)
                   Ui.Solve(frm)
                   Assert.False(frm.mnuCubeSolve.Enabled)
                   Assert.False(Ui.Squares(frm)(0).Enabled)
                   ' In solution mode the solution box takes the window colour.
                   Assert.Equal(SystemColors.Window.ToArgb(), frm.txtSolution.BackColor.ToArgb())
                   ' The model copy is advanced by Apply beside the form, and after every step
                   ' both must be equal.
                   Dim expected As clsCube = Ui.Cube(frm).Copy()
                   Do
                       frm.cmdOneStep.PerformClick()
                       Apply(expected, frm.txtSolution.Text)
                       Assert.Equal(Ui.Layout(expected), Ui.Layout(Ui.Cube(frm)))
                   Loop While frm.cmdStepsToCompletion.Enabled
                   Assert.True(Ui.Solved(Ui.Cube(frm)))
                   Assert.True(frm.cmdPreviousSteps.Enabled)

                   frm.cmdClear.PerformClick()
                   Assert.True(frm.mnuCubeSolve.Enabled)
                   Assert.True(Ui.Squares(frm)(0).Enabled)
                   Assert.False(frm.cmdOneStep.Enabled)
                   Assert.Equal("", frm.txtSolution.Text)
                   frm.Close()
               End Sub)
    End Sub

    Private Shared Function ListedSteps(ByVal frm As frmRubiks, ByVal button As Button) As String()
        Dim listed As String = Nothing
        Ui.Answer(Sub() button.PerformClick(),
                  Sub(dlg As Form)
                      listed = CType(dlg, frmSolutionSteps).txtSteps.Text
                      CType(dlg, frmSolutionSteps).cmdClose.PerformClick()
                  End Sub)
        ' RemoveEmptyEntries drops the empty entry that a trailing newline would leave.
        Return listed.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub StepListsShowStepsDoneAndToComeAndKeepThePlace()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 13, 25)
                   Ui.Solve(frm)
                   Dim done As New List(Of String)
                   For i As Integer = 1 To 3
                       frm.cmdOneStep.PerformClick()
                       done.Add(frm.txtSolution.Text)
                   Next
                   Dim toCome() As String = ListedSteps(frm, frm.cmdStepsToCompletion)
                   ' Previous Steps must list exactly the three steps done, in order.
                   Assert.Equal(done, ListedSteps(frm, frm.cmdPreviousSteps))
                   ' Ui.StepToEnd returns the texts of the steps it takes; they must match the
                   ' list of steps to come, so opening the lists did not move the place.
                   Assert.Equal(toCome, Ui.StepToEnd(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheListedStepsToATextFile()
        Ui.Run(Sub()
                   Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 17, 20)
                   Ui.Solve(frm)
                   Dim listed As String = Nothing
                   Ui.Answer(Sub() frm.cmdStepsToCompletion.PerformClick(),
                             Sub(dlg As Form)
                                 Dim steps As frmSolutionSteps = CType(dlg, frmSolutionSteps)
                                 listed = steps.txtSteps.Text
                                 Ui.Answer(Sub() steps.cmdSave.PerformClick(), Ui.ChooseFile(CType(Ui.Member(steps, "dlgSave"), FileDialog), path))
                                 steps.cmdClose.PerformClick()
                             End Sub)
                   ' The saved file is the listed text followed by one newline.
                   Assert.Equal(listed & Environment.NewLine, IO.File.ReadAllText(path))
                   IO.File.Delete(path)
                   frm.Close()
               End Sub)
    End Sub
End Class

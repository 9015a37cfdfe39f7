''' <summary>
''' Checks moving between sides and the moves of the Side and Cube menus against a model clsCube.
''' SideNamed turns a label's text into a side index through Ui.Faces, and EdgeTo picks the three
''' squares of a side that lie along its border with a named neighbour, so a turn is checked by
''' which colours arrive on those rows. Menu items are found by names built from Ui.Faces, such as
''' mnuSideShow plus a face name, so face names and menu names must match.
''' </summary>
Public Class SideTests
    ''' <summary>The side a label names, e.g. "Back" for Back Side.</summary>
    Private Shared Function SideNamed(ByVal name As String) As Short
        ' A name missing from Ui.Faces gives -1.
        Return CShort(Array.IndexOf(Ui.Faces, name))
    End Function

    ''' <summary>The squares of a side along the edge that meets the named side.</summary>
    Private Shared Function EdgeTo(ByVal cube As clsCube, ByVal side As Short, ByVal other As String) As Short()
        ' Squares are numbered row by row from 0 to 8: the north row is 0 to 2, the south row 6 to
        ' 8, the west column 0, 3, 6 and the east column 2, 5, 8.
        If cube(side).NorthLabel = other Then Return {0, 1, 2}
        If cube(side).SouthLabel = other Then Return {6, 7, 8}
        If cube(side).WestLabel = other Then Return {0, 3, 6}
        If cube(side).EastLabel = other Then Return {2, 5, 8}
        ' Reached for the side itself or for the side opposite it, which share no edge.
        Throw New ArgumentException(other & " does not meet side " & side)
    End Function

    ''' <summary>
    ''' Every side is reached by its Show menu and by the toolbar, and each edge label, when
    ''' clicked, leads to the side it names.
    ''' </summary>
    <Fact>
    Public Sub ShowMenusToolbarAndEdgeLabelsLeadToTheSideNamed()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   For side As Integer = 0 To MAX_SIDE_INDEX
                       Ui.Menu(frm, "mnuSideShow" & Ui.Faces(side)).PerformClick()
                       Assert.Equal(Ui.Faces(side) & " Side", frm.lblMain.Text)
                       Ui.Toolbar(frm, If(side = FRONT_SIDE, 2, 4))
                       ' Button 2 + side shows that side; a press of button 4 for Front, or 2 for
                       ' the others, comes first.
                       Ui.Toolbar(frm, 2 + side)
                       Assert.Equal(Ui.Faces(side) & " Side", frm.lblMain.Text)
                       ' The centre square's Tag holds the colour code of the shown side's centre.
                       Assert.Equal(Ui.Cube(frm)(side)(CENTER_SQUARE).ColorIndex, CShort(Ui.Squares(frm)(CENTER_SQUARE).Tag))
                       For Each edge As Label In {frm.lblNorth, frm.lblWest, frm.lblEast, frm.lblSouth}
                           ' The side is shown again before each label, so each label is read and
                           ' clicked from that side's view.
                           Ui.Menu(frm, "mnuSideShow" & Ui.Faces(side)).PerformClick()
                           Dim target As String = edge.Text
                           Ui.Click(edge)
                           Assert.Equal(target & " Side", frm.lblMain.Text)
                       Next
                   Next
                   frm.mnuSideShowTop.PerformClick()
                   ' From Top, north is Back; from Back, west leads to Right, as seen from behind
                   ' a real cube.
                   Assert.Equal("Back", frm.lblNorth.Text)
                   frm.mnuSideShowBack.PerformClick()
                   Ui.Click(frm.lblWest)
                   Assert.Equal("Right Side", frm.lblMain.Text)
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' On a solved cube a quarter turn clockwise moves each neighbour's edge row to the next
    ''' neighbour round the face: west to north, north to east, east to south, south to west.
    ''' </summary>
    <Fact>
    Public Sub TurnMovesTheNeighboursEdgeRows()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   ' Way w makes w + 1 quarter turns clockwise, so clockwise is 1, twice is 2 and
                   ' counterclockwise is 3.
                   Dim ways() As String = {"Clockwise", "Twice", "Counterclockwise"}
                   For face As Short = 0 To MAX_SIDE_INDEX
                       For way As Integer = 0 To 2
                           frm.mnuFileNewConfiguration.PerformClick()
                           Dim solved As New clsCube()
                           Ui.Menu(frm, "mnuSideTurn" & Ui.Faces(face) & ways(way)).PerformClick()
                           Dim cube As clsCube = Ui.Cube(frm)
                           ' The four neighbours are listed clockwise: north, east, south, west.
                           Dim ring() As String = {solved(face).NorthLabel, solved(face).EastLabel, solved(face).SouthLabel, solved(face).WestLabel}
                           Dim moved As Integer = 0
                           For i As Integer = 0 To 3
                               Dim side As Short = SideNamed(ring(i))
                               ' Neighbour i receives the row of the neighbour w + 1 places back
                               ' round the ring; for a clockwise turn north (i = 0) takes from (0
                               ' + 3 - 0) Mod 4 = 3, the west.
                               Dim from As Short = SideNamed(ring((i + 3 - way) Mod 4))
                               For Each square As Short In EdgeTo(cube, side, Ui.Faces(face))
                                   ' On a solved cube each moved row carries its source side's
                                   ' centre colour.
                                   Assert.Equal(solved(from)(CENTER_SQUARE).ColorIndex, cube(side)(square).ColorIndex)
                               Next
                           Next
                           For side As Short = 0 To MAX_SIDE_INDEX
                               For square As Short = 0 To MAX_SQUARE_INDEX
                                   If cube(side)(square).ColorIndex <> solved(side)(square).ColorIndex Then moved += 1
                               Next
                           Next
                           ' Four rows of three squares move, so exactly 12 squares change; the
                           ' turned face stays one colour.
                           Assert.Equal(12, moved)
                       Next
                   Next

                   ' On a scrambled cube, clockwise then counterclockwise, and four clockwise
                   ' turns, must each give back the layout.
                   Ui.Scramble(frm, 7, 20)
                   Dim before() As Short = Ui.Layout(Ui.Cube(frm))
                   For Each face As String In Ui.Faces
                       Ui.Menu(frm, "mnuSideTurn" & face & "Clockwise").PerformClick()
                       Assert.NotEqual(before, Ui.Layout(Ui.Cube(frm)))
                       Ui.Menu(frm, "mnuSideTurn" & face & "Counterclockwise").PerformClick()
                       Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))
                       For i As Integer = 1 To 4
                           Ui.Menu(frm, "mnuSideTurn" & face & "Clockwise").PerformClick()
                       Next
                       Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))
                   Next
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RotateMovesTheFrontWhereTheMenuSaysAndIsUndoneByItsOpposite()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim rotations() As String = {"Left", "Right", "Up", "Down"}
                   Dim opposite() As String = {"Right", "Left", "Down", "Up"}
                   ' Rotate Left sends the front to the left side, and so on in order, and a
                   ' solved cube stays solved.
                   Dim becomes() As Short = {LEFT_SIDE, RIGHT_SIDE, TOP_SIDE, BOTTOM_SIDE}
                   For i As Integer = 0 To 3
                       ' The front's colour is read again each time because the rotations add up.
                       Dim front As Short = Ui.Cube(frm)(FRONT_SIDE)(CENTER_SQUARE).ColorIndex
                       Ui.Menu(frm, "mnuCubeRotate" & rotations(i)).PerformClick()
                       Assert.True(Ui.Solved(Ui.Cube(frm)))
                       Assert.Equal(front, Ui.Cube(frm)(becomes(i))(CENTER_SQUARE).ColorIndex)
                   Next

                   Ui.Scramble(frm, 3, 20)
                   Dim before() As Short = Ui.Layout(Ui.Cube(frm))
                   For i As Integer = 0 To 3
                       Ui.Menu(frm, "mnuCubeRotate" & rotations(i)).PerformClick()
                       Assert.NotEqual(before, Ui.Layout(Ui.Cube(frm)))
                       ' Each rotation is undone by its opposite.
                       Ui.Menu(frm, "mnuCubeRotate" & opposite(i)).PerformClick()
                       Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))
                   Next
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub NewConfigurationGivesOneColourASideAlsoFromSolutionMode()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 11, 20)
                   Ui.Solve(frm)
                   ' One step puts the form partway through a solution; New Configuration must
                   ' still give a solved cube and leave solution mode, with Solve on, One Step off
                   ' and the squares clickable.
                   frm.cmdOneStep.PerformClick()
                   frm.mnuFileNewConfiguration.PerformClick()
                   Assert.Equal(Ui.Layout(New clsCube()), Ui.Layout(Ui.Cube(frm)))
                   Assert.True(frm.mnuCubeSolve.Enabled)
                   Assert.False(frm.cmdOneStep.Enabled)
                   Assert.True(Ui.Squares(frm)(0).Enabled)
                   frm.Close()
               End Sub)
    End Sub
End Class

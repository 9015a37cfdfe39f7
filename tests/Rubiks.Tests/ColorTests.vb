''' <summary>
''' Drives the main window through the Define Colors dialog, the colour picker that a square click
''' opens, and a layout entered square by square, then checks the cube and the squares' colours.
''' Each test runs inside Ui.Run, starts the main form with Ui.StartMain and closes it at the end.
''' Modal dialogs are handled by Ui.Answer, which takes the action that opens a dialog and a handler
''' that answers it. Swatch, PickColor and Pick build those handlers by finding private controls by
''' name through Ui.Member, so renaming a control such as _picColor3, dlgColor or cmdOK breaks them.
''' </summary>
Public Class ColorTests
    ''' <summary>
    ''' Colours are compared through ToArgb throughout, because Color equality also compares how a
    ''' colour was made, not only its channel values.
    ''' </summary>
    Private Shared ReadOnly Purple As Color = Color.FromArgb(128, 0, 128)

    Private Shared Function Swatch(ByVal dlg As frmDefineColors, ByVal index As Integer) As PictureBox
        ' The swatch name is _picColor followed by the colour index, so index 2 finds _picColor2.
        Return CType(Ui.Member(dlg, "_picColor" & index), PictureBox)
    End Function

    ''' <summary>Answers the colour dialog of frmDefineColors with the given colour.</summary>
    Private Shared Function PickColor(ByVal owner As frmDefineColors, ByVal value As Color) As Action(Of Form)
        ' Runs while the colour dialog opened from a swatch is up: it puts value into the owner's
        ' dlgColor and presses OK, so the owner reads value as the user's choice.
        Return Sub(frm As Form)
                   CType(Ui.Member(owner, "dlgColor"), ColorDialog).Color = value
                   Ui.Ok(frm)
               End Sub
    End Function

    ''' <summary>
    ''' Reads the six starting colours, turns the third to purple and confirms, then checks that the
    ''' Front squares change, that the choice survives a restart, and that the Top side keeps its
    ''' own colour.
    ''' </summary>
    <Fact>
    Public Sub DefineColorsRecoloursSquaresAndIsKeptAfterRestart()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim shown As New List(Of Integer)
                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 ' Colour indices run 0 to MAX_COLOR_INDEX, and the values read
                                 ' must equal the six defaults in that order.
                                 For i As Short = 0 To MAX_COLOR_INDEX
                                     shown.Add(define.Color(i))
                                 Next
                                 ' This nested Answer finishes with the colour dialog closed
                                 ' before OK is pressed on Define Colors.
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 define.cmdOK.PerformClick()
                             End Sub)
                   Assert.Equal({COLOR_VALUE1, COLOR_VALUE2, COLOR_VALUE3, COLOR_VALUE4, COLOR_VALUE5, COLOR_VALUE6}, shown)
                   ' The first view is the Front side, whose squares carry COLOR3, so every one of
                   ' them must now show purple.
                   For Each btn As Button In Ui.Squares(frm)
                       Assert.Equal(Purple.ToArgb(), btn.BackColor.ToArgb())
                   Next
                   frm.Close()

                   ' A new main form must read the changed colour back, not the default.
                   frm = Ui.StartMain()
                   Assert.Equal(Purple.ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.mnuSideShowTop.PerformClick()
                   ' Top squares show the first colour, which was not changed, so they still show
                   ' COLOR_VALUE1.
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE1).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' A colour already used by another index is refused with a message and the swatch keeps its
    ''' value; Cancel discards a pending pick, and Defaults before OK brings the default colours
    ''' back.
    ''' </summary>
    <Fact>
    Public Sub DefineColorsRefusesDuplicatesAndCancelAndDefaultsRestore()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim messages As New List(Of Form)
                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 ' Ui.Answer returns the forms it saw, the colour dialog first and
                                 ' then the message box, which AddressOf Ui.Ok dismisses; this is
                                 ' why the message is read from messages(1).
                                 messages.AddRange(Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)),
                                                             PickColor(define, ColorTranslator.FromOle(COLOR_VALUE1)),
                                                             AddressOf Ui.Ok))
                                 ' COLOR_VALUE1 already belongs to another index, so index COLOR3
                                 ' keeps its old value.
                                 Assert.Equal(COLOR_VALUE3, define.Color(COLOR3))
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 ' Cancel follows a valid pick, so the purple choice must not
                                 ' reach the squares.
                                 define.cmdCancel.PerformClick()
                             End Sub)
                   Assert.Equal("All colors must be unique", Ui.MessageText(messages(1)))
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE3).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())

                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 ' Defaults undoes the purple pick before OK, so the Front squares
                                 ' stay at COLOR_VALUE3.
                                 define.cmdDefaults.PerformClick()
                                 define.cmdOK.PerformClick()
                             End Sub)
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE3).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>Answers the palette of frmPickColor: a click on colour index, then OK.</summary>
    Private Shared Function Pick(ByVal index As Short) As Action(Of Form)
        ' Clicking the swatch selects its colour and cmdOK confirms it; both controls are found by
        ' name.
        Return Sub(frm As Form)
                   Ui.Click(CType(Ui.Member(frm, "_picColor" & index), PictureBox))
                   CType(Ui.Member(frm, "cmdOK"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A mouse-down on one Top square opens the picker; OK, a double-click on a swatch, and Cancel
    ''' are each checked to change that square and no other.
    ''' </summary>
    <Fact>
    Public Sub ClickingASquareSetsJustThatSquare()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   frm.mnuSideShowTop.PerformClick()
                   ' Ui.Layout flattens the cube with index side * 9 + square, so side 2, square 8
                   ' would be entry 26.
                   Dim before() As Short = Ui.Layout(Ui.Cube(frm))
                   Dim index As Short = -1
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(SOUTHEAST_SQUARE)),
                             Sub(dlg As Form)
                                 ' The picker's Index is read before it is answered; on the solved
                                 ' Top side it must be that side's colour, COLOR1.
                                 index = CShort(Ui.Member(dlg, "Index"))
                                 Pick(COLOR4)(dlg)
                             End Sub)
                   Assert.Equal(COLOR1, index)
                   ' Only that single layout entry is expected to change.
                   before(TOP_SIDE * 9 + SOUTHEAST_SQUARE) = COLOR4
                   Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE4).ToArgb(), Ui.Squares(frm)(SOUTHEAST_SQUARE).BackColor.ToArgb())

                   ' A double-click on a swatch by itself must both choose the colour and close
                   ' the picker.
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(NORTH_SQUARE)),
                             Sub(dlg As Form) Ui.DoubleClick(CType(Ui.Member(dlg, "_picColor" & COLOR6), PictureBox)))
                   before(TOP_SIDE * 9 + NORTH_SQUARE) = COLOR6
                   Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))

                   ' After a click on a swatch, Cancel must leave the layout as it was.
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(WEST_SQUARE)),
                             Sub(dlg As Form)
                                 Ui.Click(CType(Ui.Member(dlg, "_picColor" & COLOR2), PictureBox))
                                 CType(Ui.Member(dlg, "cmdCancel"), Button).PerformClick()
                             End Sub)
                   Assert.Equal(before, Ui.Layout(Ui.Cube(frm)))
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' A real cube's layout, entered square by square, is solved; the same layout with one corner
    ''' square changed is refused, and so is a solved cube with two edges exchanged.
    ''' </summary>
    <Fact>
    Public Sub LayoutEnteredBySquaresIsSolvedAndBadLayoutsAreRefused()
        Ui.Run(Sub()
                   ' The layout comes from face turns on a model clsCube, so it is one a real cube
                   ' can reach.
                   Dim real As New clsCube()
                   real(FRONT_SIDE).RotateClockwise()
                   real(TOP_SIDE).RotateCounterclockwise()
                   real(RIGHT_SIDE).RotateDouble()
                   real(BOTTOM_SIDE).RotateClockwise()
                   Dim frm As frmRubiks = Ui.StartMain()
                   ' Each side is shown through its menu, and only squares whose colour differs
                   ' from the model get a pick.
                   For side As Short = 0 To MAX_SIDE_INDEX
                       Ui.Menu(frm, "mnuSideShow" & Ui.Faces(side)).PerformClick()
                       For square As Short = 0 To MAX_SQUARE_INDEX
                           Dim code As Short = real(side)(square).ColorIndex
                           Dim button As Button = Ui.Squares(frm)(square)
                           If Ui.Cube(frm)(side)(square).ColorIndex <> code Then
                               Ui.Answer(Sub() Ui.MouseDown(button), Pick(code))
                           End If
                       Next
                   Next
                   Assert.Equal(Ui.Layout(real), Ui.Layout(Ui.Cube(frm)))
                   ' Ui.Solve returns the texts of any messages shown, so an empty result means
                   ' the layout was accepted.
                   Assert.Empty(Ui.Solve(frm))
                   Ui.StepToEnd(frm)
                   Assert.True(Ui.Solved(Ui.Cube(frm)))

                   ' After the steps the cube is solved; Clear makes the squares editable again,
                   ' and one recoloured Front corner must be refused.
                   frm.cmdClear.PerformClick()
                   frm.mnuSideShowFront.PerformClick()
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(NORTHWEST_SQUARE)), Pick(COLOR4))
                   Assert.Equal({"Invalid Cube Configuration"}, Ui.Solve(frm))
                   ' A refused layout leaves Solve available for another try.
                   Assert.True(frm.mnuCubeSolve.Enabled)

                   ' New Configuration gives a solved cube again as the start of the
                   ' exchanged-edges case.
                   frm.mnuFileNewConfiguration.PerformClick()
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(NORTH_SQUARE)), Pick(COLOR6))
                   frm.mnuSideShowRight.PerformClick()
                   Ui.Answer(Sub() Ui.MouseDown(Ui.Squares(frm)(NORTH_SQUARE)), Pick(COLOR3))
                   Assert.Equal({"Invalid Cube Configuration"}, Ui.Solve(frm))
                   frm.Close()
               End Sub)
    End Sub
End Class

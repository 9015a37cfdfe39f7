''' <summary>
''' Solves a copy of a cube layer by layer and records the face turns as integer codes, which
''' callers then step through like a cursor over a record set. Solve caches the centre colours,
''' checks that every piece exists, then places top edges, top corners, middle edges, bottom corners
''' and bottom edges in that order; each stage turns cubTemp and passes the same turn to AddStep.
''' AddStep does not store whole-cube turns; it folds them into intVirtualFront, so stored codes
''' stay relative to the starting front. OptimizeSolution then merges or cancels adjacent turns of
''' one face by marking slots invalid, and the navigation methods skip those slots.
''' </summary>
Public Class clsSolver

    '----- PRIVATE VARIABLES -----
    Private cubTemp As clsCube

    ''' <summary>
    ''' Colour index of the centre now at each side, cached by SetSideColors. Every search and
    ''' pattern test compares stickers against these six values, so they must be read again after
    ''' each whole-cube turn, which moves different centres onto the side indices.
    ''' </summary>
    Private intFrontColorIndex As Short
    Private intBackColorIndex As Short
    Private intTopColorIndex As Short
    Private intBottomColorIndex As Short
    Private intLeftColorIndex As Short
    Private intRightColorIndex As Short

    ''' <summary>
    ''' Recorded move codes. The array always has one more slot than there are recorded moves: the
    ''' slot at intSolutionLast is an unused trailing entry that ReDim Preserve fills with 0 and
    ''' that is marked valid, and that valid flag is what stops the forward skip in MoveNext.
    ''' </summary>
    Private intSolution() As Integer
    ''' <summary>
    ''' Index of the first step still valid. OptimizeSolution moves it forward when it drops leading
    ''' steps, so it can be above 0, and it is kept on a valid slot so that MovePrevious has a
    ''' floor.
    ''' </summary>
    Private intSolutionFirst As Integer
    ''' <summary>
    ''' Cursor shared by the navigation methods and by OptimizeSolution. It holds raw array
    ''' positions, so after optimization successive positions can jump over hidden slots.
    ''' </summary>
    Private intSolutionCurrent As Integer
    ''' <summary>
    ''' Count of moves appended so far, and also the index of the trailing slot; EndOfFile compares
    ''' the cursor with it.
    ''' </summary>
    Private intSolutionLast As Integer
    ''' <summary>
    ''' Raw cursor position stored by SaveBookMark and written back as is by RestoreBookMark.
    ''' </summary>
    Private intBookMark As Integer

    ''' <summary>
    ''' Net whole-cube turn, 0 to 3, kept by AddStep: CUBE_RIGHT adds 1 and CUBE_LEFT subtracts 1,
    ''' both wrapping modulo 4. Side-face codes are shifted by 3 for each unit, so they stay
    ''' relative to the starting front.
    ''' </summary>
    Private intVirtualFront As Integer

    ''' <summary>
    ''' Runs parallel to intSolution. False marks a step removed by OptimizeSolution, which keeps
    ''' the array length and only hides the slot from MoveNext and MovePrevious.
    ''' </summary>
    Private blnValidStep() As Boolean
    ''' <summary>
    ''' Deferral flag for the L' R and L R' pairs that bracket each OrientBottomEdges sequence. When
    ''' False, cubTemp has had a trailing L R' applied that was not recorded. The next leading L' R
    ''' then undoes it on cubTemp alone, so neither pair reaches the solution. Code that must break
    ''' the chain, such as a whole-cube turn, first records the pending L R' and sets this back to
    ''' True.
    ''' </summary>
    Private blnUseFirstTwoSteps As Boolean
    ''' <summary>
    ''' When True, OrientBottomEdges records its trailing L R' and does not leave it pending. Only
    ''' the adjacent-flip branch of FixBottomMiddleEdges sets it.
    ''' </summary>
    Private blnUseLastTwoSteps As Boolean

    '----- PRIVATE CONSTANTS ----- 
    Private Const OrientForward As Short = 0
    ''' <summary>
    ''' Direction argument for OrientBottomCorners and OrientBottomEdges. In each method the reverse
    ''' sequence undoes the forward one, turn for turn.
    ''' </summary>
    Private Const OrientReverse As Short = 1

    '----- PUBLIC PROPERITES -----
    Public ReadOnly Property Index() As Integer
        Get
            ' Raw array position, not a count of visible steps, so callers can see gaps after
            ' optimization.
            Return intSolutionCurrent
        End Get
    End Property
    Public ReadOnly Property CurrentStep() As Integer
        Get
            ' At EndOfFile this reads the trailing slot, which holds the 0 left by ReDim Preserve
            ' and not a recorded move.
            Return intSolution(intSolutionCurrent)
        End Get
    End Property
    '----- PUBLIC FUNCTIONS -----
    Public Sub ClearSolution()
        ' Leaves one slot, the trailing entry, with first, current and last all 0. BOF and
        ' EndOfFile are then both True, and MoveNext and MovePrevious do nothing until a step is
        ' added.
        ReDim intSolution(0)
        intSolutionFirst = 0
        intSolutionCurrent = 0
        intSolutionLast = 0

        ' Every code recorded afterwards is relative to the front the cube has at this point.
        intVirtualFront = 0

        ' The trailing slot must be valid, or the skip loop in MoveNext would run past the end of
        ' the array.
        ReDim blnValidStep(0)
        blnValidStep(0) = True

        ' True means no L R' pair is pending, so the first OrientBottomEdges call records its
        ' leading L' R. False for the second flag leaves each trailing L R' pending for the next
        ' call to cancel.
        blnUseFirstTwoSteps = True
        blnUseLastTwoSteps = False
    End Sub
    Public Function BOF() As Boolean
        ' Compares with intSolutionFirst, not 0, so leading steps dropped by OptimizeSolution are
        ' never reached going backwards.
        If (intSolutionCurrent = intSolutionFirst) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function EndOfFile() As Boolean
        ' True at the trailing slot, which holds no recorded move.
        If (intSolutionCurrent = intSolutionLast) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub MoveFirst()
        ' intSolutionFirst is kept on a valid slot, so no skip is needed here.
        intSolutionCurrent = intSolutionFirst
    End Sub
    Public Sub MoveNext()
        ' Forward search for the next valid slot. It always stops at or before intSolutionLast,
        ' because that slot is valid.
        If (Not EndOfFile()) Then
            intSolutionCurrent += 1
            While (True)
                If (blnValidStep(intSolutionCurrent)) Then
                    Exit While
                Else
                    intSolutionCurrent += 1
                End If
            End While
        End If
    End Sub
    Public Sub MovePrevious()
        ' The backward search depends on intSolutionFirst being valid and not above the cursor.
        ' The BOF test keeps it from starting at the first step, so it cannot go below it.
        If (Not BOF()) Then
            intSolutionCurrent -= 1
            While (True)
                If (blnValidStep(intSolutionCurrent)) Then
                    Exit While
                Else
                    intSolutionCurrent -= 1
                End If
            End While
        End If
    End Sub
    Public Sub SaveBookMark()
        intBookMark = intSolutionCurrent
    End Sub
    Public Sub RestoreBookMark()
        intSolutionCurrent = intBookMark
    End Sub
    ''' <summary>
    ''' Returns False if a piece is missing or a bottom stage meets a pattern it has no case for.
    ''' The steps recorded up to that point stay in the array, but OptimizeSolution is not run on
    ''' them.
    ''' </summary>
    Public Function Solve(ByVal cubRubiks As clsCube) As Boolean
        ClearSolution()
        ' All turns the stages make go to cubTemp, and every stage re-reads positions from it
        ' after each move.
        cubTemp = cubRubiks.Copy
        ' Valid reads the cached centre colours, so they must be set first.
        SetSideColors()

        If (Not Valid()) Then Return False

        ' Each stage is written for the state the one before it leaves. FixBottomCorners, for
        ' example, tests only bottom-layer positions, so these calls cannot be put in another
        ' order.
        FixTopMiddleEdges()
        FixTopCorners()
        FixVerticalMiddleEdges()

        If (Not FixBottomCorners()) Then Return False
        If (Not FixBottomMiddleEdges()) Then Return False

        ' Runs once over the finished list and leaves the cursor on the first valid step.
        OptimizeSolution()

        Return True
    End Function
    '----- PRIVATE FUNCTIONS -----
    Private Sub AddStep(ByVal intStep As Integer)
        ' Whole-cube turns only change intVirtualFront and are never stored. Turning the physical
        ' cube is replaced by renaming the sides in the codes recorded after it.
        If (intStep = CUBE_RIGHT) Then
            intVirtualFront += 1
            intVirtualFront = intVirtualFront Mod 4
        ElseIf (intStep = CUBE_LEFT) Then
            If (intVirtualFront = 0) Then
                intVirtualFront = 3
            Else
                intVirtualFront -= 1
            End If
        Else
            ' Codes from 0 to RIGHT_DOUBLE_TURN are shifted by 3 for each quarter of whole-cube
            ' turn, modulo 12. Because 12 is a multiple of 3, code Mod 3, the degree that
            ' OptimizeSolution reads, is kept. For example, with intVirtualFront 3 a code of 10
            ' becomes (10 + 9) Mod 12 = 7. Larger codes are stored as given.
            If (intStep <= RIGHT_DOUBLE_TURN) Then
                intStep += (3 * intVirtualFront)
                intStep = intStep Mod 12
            End If

            ' Writes into the trailing slot, then grows both arrays by one so that a fresh
            ' trailing slot exists. The new flag is set to True because ReDim Preserve leaves new
            ' Boolean slots False.
            intSolution(intSolutionLast) = intStep
            intSolutionLast += 1
            ReDim Preserve intSolution(intSolutionLast)
            ReDim Preserve blnValidStep(intSolutionLast)
            blnValidStep(intSolutionLast) = True
        End If
    End Sub

    '----- PRIVATE FUNCTIONS-----
    Public Sub New()
        ' Sets up the one-slot arrays, so the navigation members work before any Solve.
        ClearSolution()
    End Sub
    ''' <summary>
    ''' Puts the four bottom corners into their slots, then twists them until the bottom colour
    ''' faces down. It returns False only from the twisting loop, when the 12-character sticker
    ''' pattern matches none of its cases.
    ''' </summary>
    Private Function FixBottomCorners() As Boolean
        Dim blnOKToRotate As Boolean
        Dim locTemp As Location
        ' One digit per slot, with '0' until a piece is found there. Digit position 1 is the
        ' front-bottom-left slot, 2 the front-bottom-right slot and 3 the back-bottom-right slot;
        ' the back-bottom-left slot is implied. The digit names the piece by its home: 1
        ' front-bottom-left, 2 front-right-bottom, 3 back-bottom-right, 4 back-left-bottom.
        Dim strCornerPattern As String = "000"


        SetSideColors()

        ' GetCornerPosition reports only where the first colour sits. Each slot test therefore
        ' lists all three stickers of that slot, so it matches the piece whatever its twist.
        locTemp = GetCornerPosition(intFrontColorIndex, intBottomColorIndex, intLeftColorIndex)
        If ((locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
            (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
            (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then
            strCornerPattern = "1" + strCornerPattern.Substring(1, 2)
        ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 1) + "1" + strCornerPattern.Substring(2, 1)
        ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 2) + "1"
        End If

        ' The same three slot tests as above, run for the front-right-bottom piece.
        locTemp = GetCornerPosition(intFrontColorIndex, intRightColorIndex, intBottomColorIndex)
        If ((locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
            (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
            (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then
            strCornerPattern = "2" + strCornerPattern.Substring(1, 2)
        ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 1) + "2" + strCornerPattern.Substring(2, 1)
        ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 2) + "2"
        End If

        locTemp = GetCornerPosition(intBackColorIndex, intBottomColorIndex, intRightColorIndex)
        If ((locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
            (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
            (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then
            strCornerPattern = "3" + strCornerPattern.Substring(1, 2)
        ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 1) + "3" + strCornerPattern.Substring(2, 1)
        ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 2) + "3"
        End If

        locTemp = GetCornerPosition(intBackColorIndex, intLeftColorIndex, intBottomColorIndex)
        If ((locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
            (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
            (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then
            strCornerPattern = "4" + strCornerPattern.Substring(1, 2)
        ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 1) + "4" + strCornerPattern.Substring(2, 1)
        ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                (locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
            strCornerPattern = strCornerPattern.Substring(0, 2) + "4"
        End If

        ' '123' means every corner is home, because the fourth piece must then sit in the fourth
        ' slot. Of the 24 strings of three different digits from 1 to 4, each has its own case
        ' except '213', which Case Else sends straight to Final_Steps.
        Select Case strCornerPattern
            Case "123"

            ' '412', '234' and '341' keep the cyclic order 1, 2, 3, 4 around the layer, only
            ' shifted, so a single bottom turn completes the placement.
            Case "412"
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
            Case "234"
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
            Case "341"
                AddStep(BOTTOM_DOUBLE_TURN)
                cubTemp(BOTTOM_SIDE).RotateDouble()
            ' In '143' and '321' one diagonal pair of corners is exchanged; in '214' and '432'
            ' both pairs of neighbours are exchanged. Each gets one setup move, except '321', then
            ' the seven-turn sequence, and then goes on to Orient_Corners without Final_Steps.
            Case "143", "321", "214", "432"
                If (strCornerPattern = "143") Then
                    AddStep(CUBE_RIGHT)
                    cubTemp.RotateRight()
                ElseIf (strCornerPattern = "432") Then
                    AddStep(BOTTOM_COUNTER_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                ElseIf (strCornerPattern = "214") Then
                    AddStep(BOTTOM_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateClockwise()
                End If
                AddStep(FRONT_COUNTER_CLOCKWISE)
                cubTemp(FRONT_SIDE).RotateCounterclockwise()
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_COUNTER_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
                AddStep(FRONT_CLOCKWISE)
                cubTemp(FRONT_SIDE).RotateClockwise()
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
            ' The remaining orders get whole-cube or bottom setup turns followed by the shared
            ' Final_Steps sequence. The order is not read again afterwards.
            Case "124"
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "132"
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
                GoTo Final_Steps

            Case "134"
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
                GoTo Final_Steps

            Case "142"
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "413"
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
                GoTo Final_Steps

            Case "421"
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                GoTo Final_Steps

            Case "423"
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "431"
                AddStep(BOTTOM_DOUBLE_TURN)
                cubTemp(BOTTOM_SIDE).RotateDouble()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "231"
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "241"
                AddStep(BOTTOM_DOUBLE_TURN)
                cubTemp(BOTTOM_SIDE).RotateDouble()
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
                GoTo Final_Steps

            Case "243"
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "314"
                AddStep(BOTTOM_DOUBLE_TURN)
                cubTemp(BOTTOM_SIDE).RotateDouble()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "312"
                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                GoTo Final_Steps

            Case "324"
                AddStep(BOTTOM_CLOCKWISE)
                cubTemp(BOTTOM_SIDE).RotateClockwise()
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
                GoTo Final_Steps

            Case "342"
                AddStep(BOTTOM_DOUBLE_TURN)
                cubTemp(BOTTOM_SIDE).RotateDouble()
                GoTo Final_Steps

            Case Else
                GoTo Final_Steps
        End Select

        ' Reached only by '123' and the cases above that do not jump, so they skip Final_Steps.
        GoTo Orient_Corners

Final_Steps:
        ' Ten turns applied in one fixed orientation. The cases that jump here make their setup
        ' moves first, so the same turns serve every order they cover.
        AddStep(RIGHT_COUNTER_CLOCKWISE)
        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
        AddStep(BOTTOM_COUNTER_CLOCKWISE)
        cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
        AddStep(RIGHT_CLOCKWISE)
        cubTemp(RIGHT_SIDE).RotateClockwise()
        AddStep(FRONT_CLOCKWISE)
        cubTemp(FRONT_SIDE).RotateClockwise()

        AddStep(BOTTOM_CLOCKWISE)
        cubTemp(BOTTOM_SIDE).RotateClockwise()
        AddStep(FRONT_COUNTER_CLOCKWISE)
        cubTemp(FRONT_SIDE).RotateCounterclockwise()
        AddStep(RIGHT_COUNTER_CLOCKWISE)
        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
        AddStep(BOTTOM_CLOCKWISE)
        cubTemp(BOTTOM_SIDE).RotateClockwise()
        AddStep(RIGHT_CLOCKWISE)
        cubTemp(RIGHT_SIDE).RotateClockwise()
        AddStep(BOTTOM_DOUBLE_TURN)
        cubTemp(BOTTOM_SIDE).RotateDouble()

Orient_Corners:
        ' From here on only sticker orientation is tested. Each pass picks whole-cube turns and a
        ' direction from the pattern, applies one twisting sequence, then reads the pattern again.
        strCornerPattern = GetBottomCornerPattern()

        blnOKToRotate = True

        ' '000000001111' is the goal: no south corner square of a side shows the bottom colour,
        ' and all four bottom corner squares do. The loop ends there, or on the first pattern that
        ' none of the lists match.
        Do While (blnOKToRotate And (strCornerPattern <> "000000001111"))

            ' These patterns take the forward sequence in the current orientation. The next three
            ' lists do the same after one right, two right or one left whole-cube turn. A pattern
            ' that appears in two lists, such as '001100110000', is handled by the earlier list,
            ' because ElseIf stops at the first match.
            If (strCornerPattern = "010101001000" Or _
                strCornerPattern = "001011010000" Or _
                strCornerPattern = "100001000110" Or _
                strCornerPattern = "110000000011" Or _
                strCornerPattern = "100100000101" Or _
                strCornerPattern = "001100110000") Then

                OrientBottomCorners(OrientForward)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "010100010001" Or _
                    strCornerPattern = "101101000000" Or _
                    strCornerPattern = "000100101100" Or _
                    strCornerPattern = "000000110110" Or _
                    strCornerPattern = "010000101010" Or _
                    strCornerPattern = "110011000000") Then

                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()

                OrientBottomCorners(OrientForward)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "010001010010" Or _
                    strCornerPattern = "110100100000" Or _
                    strCornerPattern = "010010001001" Or _
                    strCornerPattern = "000011001100" Or _
                    strCornerPattern = "000010010101" Or _
                    strCornerPattern = "001100110000") Then

                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()

                OrientBottomCorners(OrientForward)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "000101010100" Or _
                    strCornerPattern = "010010110000" Or _
                    strCornerPattern = "001000010011" Or _
                    strCornerPattern = "001100001001" Or _
                    strCornerPattern = "001001001010" Or _
                    strCornerPattern = "110011000000") Then

                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()

                OrientBottomCorners(OrientForward)
                strCornerPattern = GetBottomCornerPattern()

            ElseIf (strCornerPattern = "001010101000") Then
                ' Single patterns that need the reverse sequence, tried at the same four
                ' whole-cube orientations.
                OrientBottomCorners(OrientReverse)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "101010000001") Then
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()

                OrientBottomCorners(OrientReverse)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "101000100010") Then
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()

                OrientBottomCorners(OrientReverse)
                strCornerPattern = GetBottomCornerPattern()
            ElseIf (strCornerPattern = "100010100100") Then
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()

                OrientBottomCorners(OrientReverse)
                strCornerPattern = GetBottomCornerPattern()
            Else
                blnOKToRotate = False
            End If
        Loop

        ' True only when the loop ended on the goal pattern.
        Return blnOKToRotate
    End Function
    ''' <summary>
    ''' Places the bottom edges with PlaceBottomEdges, then flips them according to
    ''' GetBottomEdgePattern. It returns False if placement fails or the pattern matches no branch,
    ''' for example a single flipped edge such as '10000111'.
    ''' </summary>
    Private Function FixBottomMiddleEdges() As Boolean
        Dim blnOKToContinue As Boolean
        Dim strPattern As String

        If (Not PlaceBottomEdges()) Then Return False

        strPattern = GetBottomEdgePattern()
        blnOKToContinue = True
        ' All four edges already show the bottom colour facing down. Only a pending L R' from the
        ' last OrientBottomEdges call is written out, so the recorded list matches cubTemp.
        If (strPattern = "00001111") Then
            If (Not blnUseFirstTwoSteps) Then
                AddStep(LEFT_CLOCKWISE)
                AddStep(RIGHT_COUNTER_CLOCKWISE)
                blnUseFirstTwoSteps = True
            End If
        ElseIf (strPattern = "11110000") Then
            ' All four edges are flipped. The leading L' R is recorded, or, when a pair is
            ' pending, applied to cubTemp only so that it cancels that pair.
            If (blnUseFirstTwoSteps) Then
                AddStep(LEFT_COUNTER_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
            Else
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                cubTemp(RIGHT_SIDE).RotateClockwise()
            End If

            AddStep(FRONT_DOUBLE_TURN)
            cubTemp(FRONT_SIDE).RotateDouble()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_DOUBLE_TURN)
            cubTemp(FRONT_SIDE).RotateDouble()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_COUNTER_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()


        ElseIf (strPattern = "10100101" Or strPattern = "01011010") Then
            If (strPattern = "01011010") Then
                ' A pending pair must be recorded before a whole-cube turn. After the turn, the
                ' next leading L' R acts on different faces of cubTemp and would not undo it.
                If (Not blnUseFirstTwoSteps) Then
                    AddStep(LEFT_CLOCKWISE)
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    blnUseFirstTwoSteps = True
                End If
                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
            End If

            ' The same choice as in the four-flip branch: record the leading pair, or let it
            ' cancel the pending one without recording either.
            If (blnUseFirstTwoSteps) Then
                AddStep(LEFT_COUNTER_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
            Else
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                cubTemp(RIGHT_SIDE).RotateClockwise()
            End If

            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()
            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_DOUBLE_TURN)
            cubTemp(FRONT_SIDE).RotateDouble()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()

            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()
            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()

        ElseIf (strPattern = "00111100" Or _
                strPattern = "10010110" Or _
                strPattern = "11000011" Or _
                strPattern = "01101001") Then

            If (strPattern = "10010110") Then
                If (Not blnUseFirstTwoSteps) Then
                    AddStep(LEFT_CLOCKWISE)
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    blnUseFirstTwoSteps = True
                End If

                AddStep(CUBE_LEFT)
                cubTemp.RotateLeft()
            ElseIf (strPattern = "11000011") Then
                If (Not blnUseFirstTwoSteps) Then
                    AddStep(LEFT_CLOCKWISE)
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    blnUseFirstTwoSteps = True
                End If
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()

                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
            ElseIf (strPattern = "01101001") Then
                If (Not blnUseFirstTwoSteps) Then
                    AddStep(LEFT_CLOCKWISE)
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    blnUseFirstTwoSteps = True
                End If
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
            End If

            If (blnUseFirstTwoSteps) Then
                AddStep(LEFT_COUNTER_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
            Else
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                cubTemp(RIGHT_SIDE).RotateClockwise()
            End If

            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()
            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_COUNTER_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_COUNTER_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateCounterclockwise()


            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_COUNTER_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_DOUBLE_TURN)
            cubTemp(FRONT_SIDE).RotateDouble()
            ' The closing L R' is applied to cubTemp without being recorded. The flags then mark
            ' it as pending and make any OrientBottomEdges call that follows record its own
            ' trailing pair.
            cubTemp(LEFT_SIDE).RotateClockwise()
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            blnUseFirstTwoSteps = False
            blnUseLastTwoSteps = True

            ' Placement runs again on the state this sequence leaves. Its return value is not
            ' used, so this branch returns True.
            PlaceBottomEdges()
        Else
            ' No case exists for this pattern, so the solve stops with False.
            blnOKToContinue = False
        End If

        Return blnOKToContinue
    End Function
    ''' <summary>
    ''' Puts the four top corners home one at a time, always working on the top-right-front slot and
    ''' turning the whole cube right between attempts. intCornerFixed counts the corners still to
    ''' place, and intRotate counts sides visited in a row since the last one was placed.
    ''' </summary>
    Private Sub FixTopCorners()
        Dim locTopFrontRight As Location
        Dim locTopFrontLeft As Location
        Dim locTopBackLeft As Location
        Dim locTopBackRight As Location
        Dim isCubeRotated As Boolean

        Dim locTemp As Location

        Dim intCornerFixed As Integer
        Dim intRotate As Integer

        SetSideColors()

        locTopFrontRight = GetCornerPosition(intTopColorIndex, intRightColorIndex, intFrontColorIndex)
        locTopFrontLeft = GetCornerPosition(intTopColorIndex, intFrontColorIndex, intLeftColorIndex)
        locTopBackLeft = GetCornerPosition(intTopColorIndex, intLeftColorIndex, intBackColorIndex)
        locTopBackRight = GetCornerPosition(intTopColorIndex, intBackColorIndex, intRightColorIndex)

        ' Already solved: nothing is recorded, not even whole-cube turns.
        If (locTopFrontRight.Side = TOP_SIDE And locTopFrontRight.Square = SOUTHEAST_SQUARE And _
            locTopFrontLeft.Side = TOP_SIDE And locTopFrontLeft.Square = SOUTHWEST_SQUARE And _
            locTopBackLeft.Side = TOP_SIDE And locTopBackLeft.Square = NORTHWEST_SQUARE And _
            locTopBackRight.Side = TOP_SIDE And locTopBackRight.Square = NORTHEAST_SQUARE) Then
            Exit Sub
        End If

        ' A Tag of "Done" on the front side stops a corner that is found in place from being
        ' counted again on a later visit.
        cubTemp(FRONT_SIDE).Tag = ""
        cubTemp(LEFT_SIDE).Tag = ""
        cubTemp(BACK_SIDE).Tag = ""
        cubTemp(RIGHT_SIDE).Tag = ""


        intCornerFixed = 4
        intRotate = 1
        Do While (intCornerFixed > 0)
            ' The target is the corner whose colours match the current top, right and front
            ' centres. It is home when the top colour sits on top SOUTHEAST.
            locTemp = GetCornerPosition(intTopColorIndex, intRightColorIndex, intFrontColorIndex)

            If (locTemp.Side = TOP_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
                If (cubTemp(FRONT_SIDE).Tag <> "Done") Then
                    cubTemp(FRONT_SIDE).Tag = "Done"
                    intCornerFixed -= 1
                    ' Any corner counted resets intRotate to 1, which restarts the count of sides
                    ' visited without progress.
                    intRotate = 1
                End If
            Else
                isCubeRotated = False

                ' The target is in the bottom layer: one bottom turn brings it to the group under
                ' the slot (bottom NORTHEAST, front SOUTHEAST, right SOUTHWEST), and it is placed
                ' at once.
                If ((locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
                    (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                    (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then

                    AddStep(BOTTOM_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateClockwise()
                    isCubeRotated = True
                ElseIf ((locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                    (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                    (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then

                    AddStep(BOTTOM_COUNTER_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                    isCubeRotated = True
                ElseIf ((locTemp.Side = BOTTOM_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                    (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                    (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTHEAST_SQUARE)) Then

                    AddStep(BOTTOM_DOUBLE_TURN)
                    cubTemp(BOTTOM_SIDE).RotateDouble()
                    isCubeRotated = True
                ElseIf ((locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Or _
                (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Or _
                (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE)) Then

                    ' Already under the slot, so no bottom turn is needed, but the flag still
                    ' sends it to the placing block.
                    isCubeRotated = True
                End If

                ' A corner stuck in a wrong top slot is left until intRotate equals
                ' intCornerFixed; only then is it pulled down. For example, with intCornerFixed 2,
                ' the first such visit raises intRotate from 1 to 2 and turns the cube. If the
                ' next side's corner is also stuck in the top layer, intRotate now equals 2 and
                ' that corner is pulled down.
                If (isCubeRotated = True Or intRotate = intCornerFixed) Then
                    If (isCubeRotated = False) Then
                        ' Each three-turn sequence turns a side, the bottom, and the side back,
                        ' which drops the corner from a wrong top slot into the bottom layer.
                        If (locTemp.Side = FRONT_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
                            (locTemp.Side = TOP_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Or _
                            (locTemp.Side = LEFT_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then

                            AddStep(LEFT_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateClockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(LEFT_COUNTER_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateCounterclockwise()
                        ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = NORTHEAST_SQUARE) Or _
                                (locTemp.Side = BACK_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
                                (locTemp.Side = TOP_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
                            AddStep(BACK_COUNTER_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_COUNTER_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            AddStep(BACK_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateClockwise()
                        ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = NORTHEAST_SQUARE) Or _
                                (locTemp.Side = LEFT_SIDE And locTemp.Square = NORTHWEST_SQUARE) Or _
                                (locTemp.Side = TOP_SIDE And locTemp.Square = NORTHWEST_SQUARE) Then
                            AddStep(LEFT_COUNTER_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_DOUBLE_TURN)
                            cubTemp(BOTTOM_SIDE).RotateDouble()
                            AddStep(LEFT_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateClockwise()
                        End If
                    End If
                    '---- Fix corner piece in proper position ----
                    locTemp = GetCornerPosition(intTopColorIndex, intRightColorIndex, intFrontColorIndex)

                    ' Five placements, chosen by where the top-colour sticker sits: two for a
                    ' corner twisted in its own slot (right NORTHWEST, front NORTHEAST) and three
                    ' for a corner under the slot.
                    If (locTemp.Side = RIGHT_SIDE And locTemp.Square = NORTHWEST_SQUARE) Then
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_DOUBLE_TURN)
                        cubTemp(BOTTOM_SIDE).RotateDouble()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_DOUBLE_TURN)
                        cubTemp(BOTTOM_SIDE).RotateDouble()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                    ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_DOUBLE_TURN)
                        cubTemp(BOTTOM_SIDE).RotateDouble()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_DOUBLE_TURN)
                        cubTemp(BOTTOM_SIDE).RotateDouble()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                    ElseIf (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTHEAST_SQUARE) Then
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_DOUBLE_TURN)
                        cubTemp(BOTTOM_SIDE).RotateDouble()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                    ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTHWEST_SQUARE) Then
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_COUNTER_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                    ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTHEAST_SQUARE) Then
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                    End If
                    ' Counted as done without reading the position again. The Tag then keeps the
                    ' in-place test at the top of the loop from counting it a second time.
                    intCornerFixed -= 1
                    cubTemp(FRONT_SIDE).Tag = "Done"
                    intRotate = 1
                Else
                    intRotate += 1
                End If
            End If

            'Rotate Cube
            If (intCornerFixed > 0) Then
                ' Turns the cube so the next side becomes the front. After the last corner the
                ' turn is skipped, so the cube keeps whichever side was front at that moment.
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
            End If

            ' The centres moved with the whole-cube turn, so the cached colours change, and with
            ' them the next target corner.
            SetSideColors()
        Loop
    End Sub
    ''' <summary>
    ''' Makes four passes, one per side. Each pass brings the edge with the top and current front
    ''' colours to top SOUTH with the top colour up, then turns the whole cube right, except after
    ''' the fourth pass. Every position the top-colour sticker can occupy has its own branch.
    ''' </summary>
    Private Sub FixTopMiddleEdges()
        Dim intRotation As Short
        Dim locTopFront As Location
        Dim locTopLeft As Location
        Dim locTopBack As Location
        Dim locTopRight As Location

        Dim locTemp As Location

        SetSideColors()

        '---- Check is pieces are already locate properly ----
        locTopFront = GetMiddleEdgePosition(intTopColorIndex, intFrontColorIndex)
        locTopLeft = GetMiddleEdgePosition(intTopColorIndex, intLeftColorIndex)
        locTopBack = GetMiddleEdgePosition(intTopColorIndex, intBackColorIndex)
        locTopRight = GetMiddleEdgePosition(intTopColorIndex, intRightColorIndex)

        ' Already solved: no passes and no recorded whole-cube turns.
        If (locTopFront.Side = TOP_SIDE And locTopFront.Square = SOUTH_SQUARE And _
            locTopLeft.Side = TOP_SIDE And locTopLeft.Square = WEST_SQUARE And _
            locTopBack.Side = TOP_SIDE And locTopBack.Square = NORTH_SQUARE And _
            locTopRight.Side = TOP_SIDE And locTopRight.Square = EAST_SQUARE) Then

            Exit Sub

        End If

        '---- Move top pieces to bottom ( who's opposit is already locate ----
        For intRotation = 1 To 4
            locTemp = GetMiddleEdgePosition(intTopColorIndex, intFrontColorIndex)

            ' Already in place: only the whole-cube turn at the end of the pass happens.
            If (Not (locTemp.Side = TOP_SIDE And locTemp.Square = SOUTH_SQUARE)) Then

                If (locTemp.Side = FRONT_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(FRONT_COUNTER_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateCounterclockwise()

                    ' The closing top turn is made on every pass and carries the new edge to the
                    ' front. The opening top turn comes only from the second pass on, when edges
                    ' placed earlier are in the top layer, so that they end where they started.
                    If (intRotation <> 1) Then
                        AddStep(TOP_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateClockwise()
                    End If

                    AddStep(LEFT_COUNTER_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateCounterclockwise()
                    AddStep(TOP_COUNTER_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateCounterclockwise()
                ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = WEST_SQUARE) Then
                    If (intRotation <> 1) Then
                        AddStep(TOP_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateClockwise()
                    End If
                    AddStep(LEFT_COUNTER_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateCounterclockwise()
                    AddStep(TOP_COUNTER_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateCounterclockwise()
                ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = EAST_SQUARE) Then
                    ' Top-colour sticker on the left's EAST square, beside the front: one front
                    ' turn lifts it into place.
                    AddStep(FRONT_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateClockwise()

                ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = EAST_SQUARE) Then

                    If (intRotation <> 1) Then
                        AddStep(TOP_COUNTER_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateCounterclockwise()
                    End If

                    AddStep(RIGHT_CLOCKWISE)
                    cubTemp(RIGHT_SIDE).RotateClockwise()
                    AddStep(TOP_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateClockwise()
                ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = WEST_SQUARE) Then
                    AddStep(FRONT_COUNTER_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateCounterclockwise()

                ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTH_SQUARE) Then
                    ' Top-colour sticker on the front of the bottom front edge: D', L' and F bring
                    ' it up. L' also moves the top-left slot. CUBE_RIGHT brings the left side to
                    ' the front, so only on the fourth pass does that slot hold a placed edge, the
                    ' one from the first pass; L puts it back only then.
                    AddStep(Constants.BOTTOM_COUNTER_CLOCKWISE)
                    cubTemp(Constants.BOTTOM_SIDE).RotateCounterclockwise()

                    AddStep(LEFT_COUNTER_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateCounterclockwise()
                    AddStep(FRONT_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateClockwise()
                    If (intRotation = 4) Then
                        AddStep(LEFT_CLOCKWISE)
                        cubTemp(LEFT_SIDE).RotateClockwise()
                    End If
                ElseIf (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(FRONT_DOUBLE_TURN)
                    cubTemp(FRONT_SIDE).RotateDouble()
                ElseIf (locTemp.Side = TOP_SIDE And locTemp.Square = WEST_SQUARE) Then
                    ' On the first pass the top layer holds no placed edges, so one top turn is
                    ' enough. Later a top turn would move them, so the edge goes down through the
                    ' left side and comes up through the front.
                    If (intRotation = 1) Then
                        AddStep(TOP_COUNTER_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateCounterclockwise()
                    Else
                        AddStep(LEFT_DOUBLE_TURN)
                        cubTemp(LEFT_SIDE).RotateDouble()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(FRONT_DOUBLE_TURN)
                        cubTemp(FRONT_SIDE).RotateDouble()
                    End If
                ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(LEFT_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateClockwise()
                    AddStep(FRONT_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateClockwise()
                ElseIf (locTemp.Side = TOP_SIDE And locTemp.Square = EAST_SQUARE) Then
                    AddStep(TOP_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateClockwise()
                ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                    AddStep(FRONT_COUNTER_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateCounterclockwise()
                ElseIf (locTemp.Side = BOTTOM_SIDE And locTemp.Square = WEST_SQUARE) Then
                    AddStep(BOTTOM_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateClockwise()
                    AddStep(FRONT_DOUBLE_TURN)
                    cubTemp(FRONT_SIDE).RotateDouble()
                ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTH_SQUARE) Then
                    AddStep(Constants.LEFT_COUNTER_CLOCKWISE)
                    cubTemp(Constants.LEFT_SIDE).RotateCounterclockwise()

                    AddStep(FRONT_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateClockwise()
                    If (intRotation = 4) Then
                        AddStep(Constants.LEFT_CLOCKWISE)
                        cubTemp(LEFT_SIDE).RotateClockwise()
                    End If
                ElseIf (locTemp.Side = BOTTOM_SIDE And locTemp.Square = EAST_SQUARE) Then
                    AddStep(BOTTOM_COUNTER_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                    AddStep(FRONT_DOUBLE_TURN)
                    cubTemp(FRONT_SIDE).RotateDouble()
                ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTH_SQUARE) Then
                    AddStep(RIGHT_CLOCKWISE)
                    cubTemp(RIGHT_SIDE).RotateClockwise()

                    AddStep(FRONT_COUNTER_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateCounterclockwise()
                    If (intRotation <> 1) Then
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                    End If
                ElseIf (locTemp.Side = TOP_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    ' Same pattern as the WEST case: a top half turn on the first pass, otherwise
                    ' down through the back and left and up through the front.
                    If (intRotation = 1) Then
                        AddStep(TOP_DOUBLE_TURN)
                        cubTemp(TOP_SIDE).RotateDouble()
                    Else
                        AddStep(BACK_CLOCKWISE)
                        cubTemp(BACK_SIDE).RotateClockwise()
                        AddStep(LEFT_DOUBLE_TURN)
                        cubTemp(LEFT_SIDE).RotateDouble()
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                    End If
                ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(BACK_CLOCKWISE)
                    cubTemp(BACK_SIDE).RotateClockwise()
                    If (intRotation <> 1) Then
                        AddStep(TOP_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateClockwise()
                    End If
                    AddStep(LEFT_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateClockwise()
                    AddStep(TOP_COUNTER_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateCounterclockwise()
                ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = WEST_SQUARE) Then
                    If (intRotation <> 1) Then
                        AddStep(TOP_DOUBLE_TURN)
                        cubTemp(TOP_SIDE).RotateDouble()
                    End If
                    AddStep(BACK_COUNTER_CLOCKWISE)
                    cubTemp(BACK_SIDE).RotateCounterclockwise()
                    AddStep(TOP_DOUBLE_TURN)
                    cubTemp(TOP_SIDE).RotateDouble()
                ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = EAST_SQUARE) Then
                    If (intRotation <> 1) Then
                        AddStep(TOP_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateClockwise()
                    End If
                    AddStep(LEFT_CLOCKWISE)
                    cubTemp(LEFT_SIDE).RotateClockwise()
                    AddStep(TOP_COUNTER_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateCounterclockwise()
                ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = EAST_SQUARE) Then
                    If (intRotation <> 1) Then
                        AddStep(TOP_DOUBLE_TURN)
                        cubTemp(TOP_SIDE).RotateDouble()
                    End If
                    AddStep(BACK_CLOCKWISE)
                    cubTemp(BACK_SIDE).RotateClockwise()
                    AddStep(TOP_DOUBLE_TURN)
                    cubTemp(TOP_SIDE).RotateDouble()
                ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = WEST_SQUARE) Then
                    If (intRotation <> 1) Then
                        AddStep(TOP_COUNTER_CLOCKWISE)
                        cubTemp(TOP_SIDE).RotateCounterclockwise()
                    End If
                    AddStep(RIGHT_COUNTER_CLOCKWISE)
                    cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                    AddStep(TOP_CLOCKWISE)
                    cubTemp(TOP_SIDE).RotateClockwise()
                ElseIf (locTemp.Side = Constants.BOTTOM_SIDE And locTemp.Square = Constants.SOUTH_SQUARE) Then
                    AddStep(Constants.BOTTOM_DOUBLE_TURN)
                    cubTemp(Constants.BOTTOM_SIDE).RotateDouble()

                    AddStep(Constants.FRONT_DOUBLE_TURN)
                    cubTemp(Constants.FRONT_SIDE).RotateDouble()

                ElseIf (locTemp.Side = Constants.BACK_SIDE And locTemp.Square = Constants.SOUTH_SQUARE) Then
                    AddStep(Constants.BOTTOM_CLOCKWISE)
                    cubTemp(Constants.BOTTOM_SIDE).RotateClockwise()

                    AddStep(Constants.LEFT_COUNTER_CLOCKWISE)
                    cubTemp(Constants.LEFT_SIDE).RotateCounterclockwise()

                    AddStep(FRONT_CLOCKWISE)
                    cubTemp(FRONT_SIDE).RotateClockwise()
                    If (intRotation = 4) Then
                        AddStep(LEFT_CLOCKWISE)
                        cubTemp(LEFT_SIDE).RotateClockwise()
                    End If
                End If
            End If

            '---- Rotate Cube ----
            If (intRotation <> 4) Then
                ' Three whole-cube turns over the four passes, so each side is front for exactly
                ' one pass and intVirtualFront ends three steps from where it started.
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
            End If
            ' Refreshed so that the next pass targets the colour of the new front.
            SetSideColors()
        Next intRotation


    End Sub
    ''' <summary>
    ''' Puts the four middle-layer edges home one at a time, using the same visiting scheme as
    ''' FixTopCorners. The target is the edge with the front and right colours, home when the front
    ''' colour is on front EAST. It is placed from the bottom layer, or pulled down from a wrong
    ''' middle slot once intRotate equals intPieceFixed.
    ''' </summary>
    Private Sub FixVerticalMiddleEdges()
        Dim locRightLeft As Location
        Dim locFrontLeft As Location
        Dim locLeftBack As Location
        Dim locBackRight As Location

        Dim locTemp As Location
        Dim intPieceFixed As Integer
        Dim intRotate As Integer
        Dim blnRotatedCube As Boolean

        SetSideColors()
        ' Each edge is located by its first colour, so in a solved layer each side shows its own
        ' colour on its WEST square, next to the edge it shares with the following side.
        locRightLeft = GetMiddleEdgePosition(intRightColorIndex, intFrontColorIndex)
        locFrontLeft = GetMiddleEdgePosition(intFrontColorIndex, intLeftColorIndex)
        locLeftBack = GetMiddleEdgePosition(intLeftColorIndex, intBackColorIndex)
        locBackRight = GetMiddleEdgePosition(intBackColorIndex, intRightColorIndex)

        If (locRightLeft.Side = RIGHT_SIDE And locRightLeft.Square = WEST_SQUARE And _
            locFrontLeft.Side = FRONT_SIDE And locFrontLeft.Square = WEST_SQUARE And _
            locLeftBack.Side = LEFT_SIDE And locLeftBack.Square = WEST_SQUARE And _
            locBackRight.Side = BACK_SIDE And locBackRight.Square = WEST_SQUARE) Then
            Exit Sub
        End If

        cubTemp(FRONT_SIDE).Tag = ""
        cubTemp(LEFT_SIDE).Tag = ""
        cubTemp(BACK_SIDE).Tag = ""
        cubTemp(RIGHT_SIDE).Tag = ""
        intPieceFixed = 4
        intRotate = 1
        Do While (intPieceFixed > 0)
            locTemp = GetMiddleEdgePosition(intFrontColorIndex, intRightColorIndex)
            If (locTemp.Side = FRONT_SIDE And locTemp.Square = EAST_SQUARE) Then
                If (cubTemp(FRONT_SIDE).Tag <> "Done") Then
                    cubTemp(FRONT_SIDE).Tag = "Done"
                    intPieceFixed -= 1
                    intRotate = 1
                End If
            Else
                blnRotatedCube = False
                ' Bottom turns bring the edge to the left SOUTH or bottom WEST pick-up position.
                ' Bottom WEST is listed both here and in the last test; this first test matches
                ' it, so it gets the counter-clockwise bottom turn.
                If (locTemp.Side = FRONT_SIDE And locTemp.Square = SOUTH_SQUARE) Or _
                    (locTemp.Side = BOTTOM_SIDE And locTemp.Square = WEST_SQUARE) Then
                    AddStep(BOTTOM_COUNTER_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                    blnRotatedCube = True
                ElseIf (locTemp.Side = BACK_SIDE And locTemp.Square = SOUTH_SQUARE) Or _
                        (locTemp.Side = BOTTOM_SIDE And locTemp.Square = EAST_SQUARE) Then
                    AddStep(BOTTOM_CLOCKWISE)
                    cubTemp(BOTTOM_SIDE).RotateClockwise()
                    blnRotatedCube = True
                ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = SOUTH_SQUARE) Or _
                        (locTemp.Side = BOTTOM_SIDE And locTemp.Square = NORTH_SQUARE) Then
                    AddStep(BOTTOM_DOUBLE_TURN)
                    cubTemp(BOTTOM_SIDE).RotateDouble()
                    blnRotatedCube = True
                ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTH_SQUARE) Or _
                        (locTemp.Side = BOTTOM_SIDE And locTemp.Square = WEST_SQUARE) Then
                    blnRotatedCube = True
                End If

                ' Same waiting rule as FixTopCorners: an edge in a wrong middle slot is pulled
                ' down only once intRotate reaches intPieceFixed.
                If (blnRotatedCube = True Or intRotate = intPieceFixed) Then
                    If (blnRotatedCube = False) Then
                        ' Each extraction runs an insertion sequence on the wrong slot, which
                        ' drops the edge into the bottom layer. A bottom turn chosen per starting
                        ' position then moves it to where the placing step expects it.
                        If (locTemp.Side = RIGHT_SIDE And locTemp.Square = WEST_SQUARE) Then
                            AddStep(RIGHT_COUNTER_CLOCKWISE)
                            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(RIGHT_CLOCKWISE)
                            cubTemp(RIGHT_SIDE).RotateClockwise()

                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(FRONT_CLOCKWISE)
                            cubTemp(FRONT_SIDE).RotateClockwise()
                            AddStep(BOTTOM_COUNTER_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            AddStep(FRONT_COUNTER_CLOCKWISE)
                            cubTemp(FRONT_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                        ElseIf (locTemp.Side = FRONT_SIDE And locTemp.Square = WEST_SQUARE) Or _
                                (locTemp.Side = LEFT_SIDE And locTemp.Square = EAST_SQUARE) Then
                            AddStep(FRONT_COUNTER_CLOCKWISE)
                            cubTemp(FRONT_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(FRONT_CLOCKWISE)
                            cubTemp(FRONT_SIDE).RotateClockwise()

                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(LEFT_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateClockwise()
                            AddStep(BOTTOM_COUNTER_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            AddStep(LEFT_COUNTER_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateCounterclockwise()

                            ' After extraction the edge ends in a different bottom spot depending
                            ' on where it came from, so the last bottom turn differs: a half turn
                            ' from front WEST, a clockwise turn from left EAST.
                            If (locTemp.Side = FRONT_SIDE And locTemp.Square = WEST_SQUARE) Then
                                AddStep(BOTTOM_DOUBLE_TURN)
                                cubTemp(BOTTOM_SIDE).RotateDouble()
                            Else
                                AddStep(BOTTOM_CLOCKWISE)
                                cubTemp(BOTTOM_SIDE).RotateClockwise()
                            End If
                        ElseIf (locTemp.Side = LEFT_SIDE And locTemp.Square = WEST_SQUARE) Or _
                                (locTemp.Side = BACK_SIDE And locTemp.Square = EAST_SQUARE) Then
                            AddStep(LEFT_COUNTER_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(LEFT_CLOCKWISE)
                            cubTemp(LEFT_SIDE).RotateClockwise()

                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(BACK_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateClockwise()
                            AddStep(BOTTOM_COUNTER_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            AddStep(BACK_COUNTER_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateCounterclockwise()
                            If (locTemp.Side = LEFT_SIDE And locTemp.Square = WEST_SQUARE) Then
                                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            Else
                                AddStep(BOTTOM_DOUBLE_TURN)
                                cubTemp(BOTTOM_SIDE).RotateDouble()
                            End If
                        ElseIf (locTemp.Side = RIGHT_SIDE And locTemp.Square = EAST_SQUARE) Or _
                                (locTemp.Side = BACK_SIDE And locTemp.Square = WEST_SQUARE) Then
                            AddStep(BACK_COUNTER_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateCounterclockwise()
                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(BACK_CLOCKWISE)
                            cubTemp(BACK_SIDE).RotateClockwise()

                            AddStep(BOTTOM_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateClockwise()
                            AddStep(RIGHT_CLOCKWISE)
                            cubTemp(RIGHT_SIDE).RotateClockwise()
                            AddStep(BOTTOM_COUNTER_CLOCKWISE)
                            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            AddStep(RIGHT_COUNTER_CLOCKWISE)
                            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                            ' From right EAST one more counter-clockwise bottom turn is needed;
                            ' from back WEST none is.
                            If (locTemp.Side = RIGHT_SIDE And locTemp.Square = EAST_SQUARE) Then
                                AddStep(BOTTOM_COUNTER_CLOCKWISE)
                                cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                            End If
                        End If
                    End If

                    '---- Fix edge piece in proper position ----
                    locTemp = GetMiddleEdgePosition(intFrontColorIndex, intRightColorIndex)

                    ' Two insert sequences, one for each way the edge can face in the bottom
                    ' layer. From left SOUTH it goes in with R' D R followed by D F D' F'. From
                    ' anywhere else the other-handed F D' F' followed by D' R' D R is used.
                    If (locTemp.Side = LEFT_SIDE And locTemp.Square = SOUTH_SQUARE) Then
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_COUNTER_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                    Else
                        AddStep(FRONT_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateClockwise()
                        AddStep(BOTTOM_COUNTER_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                        AddStep(FRONT_COUNTER_CLOCKWISE)
                        cubTemp(FRONT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_COUNTER_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateCounterclockwise()
                        AddStep(BOTTOM_CLOCKWISE)
                        cubTemp(BOTTOM_SIDE).RotateClockwise()
                        AddStep(RIGHT_CLOCKWISE)
                        cubTemp(RIGHT_SIDE).RotateClockwise()
                    End If
                    ' As in FixTopCorners, the piece is counted without reading its position
                    ' again.
                    intPieceFixed -= 1
                    cubTemp(FRONT_SIDE).Tag = "Done"
                    intRotate = 1
                Else
                    intRotate += 1
                End If
            End If

            '---- Rotate Cube ----
            If (intPieceFixed > 0) Then
                AddStep(CUBE_RIGHT)
                cubTemp.RotateRight()
            End If
            SetSideColors()
        Loop
    End Sub
    '---- Query Functions ----
    Private Function GetBottomCornerPattern() As String
        ' Twelve flags, one per sticker a bottom corner can show. Positions 1 to 8 are the
        ' SOUTHWEST and SOUTHEAST squares of front, right, back and left; 9 to 12 are bottom
        ' NORTHWEST, NORTHEAST, SOUTHEAST and SOUTHWEST. For example, if only front SOUTHWEST and
        ' bottom NORTHEAST, SOUTHEAST and SOUTHWEST show the bottom colour, the result is
        ' '100000000111'.
        Dim strPattern As String = "000000000000"
        ' Compares against the current bottom centre, so the pattern stays correct after
        ' whole-cube turns.
        SetSideColors()
        If (cubTemp(FRONT_SIDE)(SOUTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = "1" + strPattern.Substring(1, 11)
        End If
        If (cubTemp(FRONT_SIDE)(SOUTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 1) + "1" + strPattern.Substring(2, 10)
        End If
        If (cubTemp(Constants.RIGHT_SIDE)(SOUTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 2) + "1" + strPattern.Substring(3, 9)
        End If
        If (cubTemp(Constants.RIGHT_SIDE)(SOUTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 3) + "1" + strPattern.Substring(4, 8)
        End If
        If (cubTemp(Constants.BACK_SIDE)(SOUTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 4) + "1" + strPattern.Substring(5, 7)
        End If
        If (cubTemp(Constants.BACK_SIDE)(SOUTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 5) + "1" + strPattern.Substring(6, 6)
        End If
        If (cubTemp(Constants.LEFT_SIDE)(SOUTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 6) + "1" + strPattern.Substring(7, 5)
        End If
        If (cubTemp(Constants.LEFT_SIDE)(SOUTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 7) + "1" + strPattern.Substring(8, 4)
        End If

        If (cubTemp(Constants.BOTTOM_SIDE)(NORTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 8) + "1" + strPattern.Substring(9, 3)
        End If
        If (cubTemp(Constants.BOTTOM_SIDE)(NORTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 9) + "1" + strPattern.Substring(10, 2)
        End If
        If (cubTemp(Constants.BOTTOM_SIDE)(SOUTHEAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 10) + "1" + strPattern.Substring(11, 1)
        End If
        If (cubTemp(Constants.BOTTOM_SIDE)(SOUTHWEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 11) + "1"
        End If

        Return strPattern
    End Function
    Private Function GetBottomEdgePattern() As String
        ' Eight flags: the SOUTH squares of front, right, back and left, then bottom NORTH, EAST,
        ' SOUTH and WEST, each '1' when that sticker has the bottom colour. With all four edges
        ' facing down the result is '00001111', and '10100101' means front and back are flipped.
        Dim strPattern As String = "00000000"
        SetSideColors()
        If (cubTemp(FRONT_SIDE)(SOUTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = "1" + strPattern.Substring(1, 7)
        End If
        If (cubTemp(RIGHT_SIDE)(SOUTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 1) + "1" + strPattern.Substring(2, 6)
        End If
        If (cubTemp(BACK_SIDE)(SOUTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 2) + "1" + strPattern.Substring(3, 5)
        End If
        If (cubTemp(LEFT_SIDE)(SOUTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 3) + "1" + strPattern.Substring(4, 4)
        End If
        If (cubTemp(BOTTOM_SIDE)(NORTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 4) + "1" + strPattern.Substring(5, 3)
        End If
        If (cubTemp(BOTTOM_SIDE)(EAST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 5) + "1" + strPattern.Substring(6, 2)
        End If
        If (cubTemp(BOTTOM_SIDE)(SOUTH_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 6) + "1" + strPattern.Substring(7, 1)
        End If
        If (cubTemp(BOTTOM_SIDE)(WEST_SQUARE).ColorIndex = intBottomColorIndex) Then
            strPattern = strPattern.Substring(0, 7) + "1"
        End If

        Return strPattern
    End Function
    ''' <summary>
    ''' Found stays False when no centre has the colour.
    ''' </summary>
    Private Function GetCenterPosition(ByVal intColor As Short) As Location
        Dim intSide As Short
        Dim locReturnValue As New Location

        locReturnValue.Found = False

        ' Returns the first side, in index order, whose centre has the colour.
        For intSide = 0 To MAX_SIDE_INDEX
            If (cubTemp(intSide)(CENTER_SQUARE).ColorIndex = intColor) Then
                locReturnValue.Side = intSide
                locReturnValue.Square = CENTER_SQUARE
                locReturnValue.Found = True
                Exit For
            End If
        Next intSide

        Return locReturnValue
    End Function
    ''' <summary>
    ''' Finds the corner square that holds intColor1 with intColor2 and intColor3 on its two
    ''' neighbours, and returns the side and square of the intColor1 sticker. The neighbours are
    ''' always read in the same turning order: west then north, north then east, east then south,
    ''' south then west. The colours must therefore be passed in a consistent cyclic order, and a
    ''' corner whose stickers run the other way round is not found.
    ''' </summary>
    Private Function GetCornerPosition(ByVal intColor1 As Short, _
                                            ByVal intColor2 As Short, _
                                            ByVal intColor3 As Short) As Location
        Dim intSide As Short
        Dim locReturnValue As New Location

        locReturnValue.Found = False

        For intSide = 0 To MAX_SIDE_INDEX
            If (cubTemp(intSide)(NORTHWEST_SQUARE).ColorIndex = intColor1 And _
                cubTemp(intSide).NorthWestPtrToWest.ColorIndex = intColor2 And _
                cubTemp(intSide).NorthWestPtrToNorth.ColorIndex = intColor3) Then

                locReturnValue.Side = intSide
                locReturnValue.Square = NORTHWEST_SQUARE
                locReturnValue.Found = True
                Exit For
            ElseIf (cubTemp(intSide)(NORTHEAST_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).NorthEastPtrToNorth.ColorIndex = intColor2 And _
                    cubTemp(intSide).NorthEastPtrToEast.ColorIndex = intColor3) Then

                locReturnValue.Side = intSide
                locReturnValue.Square = NORTHEAST_SQUARE
                locReturnValue.Found = True
                Exit For
            ElseIf (cubTemp(intSide)(SOUTHEAST_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).SouthEastPtrToEast.ColorIndex = intColor2 And _
                    cubTemp(intSide).SouthEastPtrToSouth.ColorIndex = intColor3) Then

                locReturnValue.Side = intSide
                locReturnValue.Square = SOUTHEAST_SQUARE
                locReturnValue.Found = True
                Exit For

            ElseIf (cubTemp(intSide)(SOUTHWEST_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).SouthWestPtrToSouth.ColorIndex = intColor2 And _
                    cubTemp(intSide).SouthWestPtrToWest.ColorIndex = intColor3) Then

                locReturnValue.Side = intSide
                locReturnValue.Square = SOUTHWEST_SQUARE
                locReturnValue.Found = True
                Exit For
            End If
        Next intSide

        Return locReturnValue
    End Function
    ''' <summary>
    ''' Finds the edge square holding intColor1 whose neighbour across the edge, reached through
    ''' NorthPtr, EastPtr, SouthPtr or WestPtr, holds intColor2. The order matters, because swapping
    ''' the two colours reports the other sticker of the same edge. The first match in side order
    ''' wins, and Found stays False if there is none.
    ''' </summary>
    Private Function GetMiddleEdgePosition(ByVal intColor1 As Short, _
                                           ByVal intColor2 As Short) As Location
        Dim intSide As Short
        Dim locReturnValue As New Location

        locReturnValue.Found = False

        For intSide = 0 To MAX_SIDE_INDEX

            If (cubTemp(intSide)(NORTH_SQUARE).ColorIndex = intColor1 And _
                cubTemp(intSide).NorthPtr.ColorIndex = intColor2) Then
                locReturnValue.Side = intSide
                locReturnValue.Square = NORTH_SQUARE
                locReturnValue.Found = True
                Exit For
            ElseIf (cubTemp(intSide)(EAST_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).EastPtr.ColorIndex = intColor2) Then
                locReturnValue.Side = intSide
                locReturnValue.Square = EAST_SQUARE
                locReturnValue.Found = True
                Exit For
            ElseIf (cubTemp(intSide)(SOUTH_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).SouthPtr.ColorIndex = intColor2) Then
                locReturnValue.Side = intSide
                locReturnValue.Square = SOUTH_SQUARE
                locReturnValue.Found = True
                Exit For
            ElseIf (cubTemp(intSide)(WEST_SQUARE).ColorIndex = intColor1 And _
                    cubTemp(intSide).WestPtr.ColorIndex = intColor2) Then
                locReturnValue.Side = intSide
                locReturnValue.Square = WEST_SQUARE
                locReturnValue.Found = True
                Exit For
            End If
        Next intSide

        Return locReturnValue
    End Function

    '---- Optimization Functions ----
    Private Sub OptimizeSolution()
        Dim intCurrentPos1, intCurrentPos2 As Integer
        Dim intCurrentMove1, intCurrentMove2 As Integer
        Dim intDegree1, intDegree2 As Integer

        MoveFirst()
        While (True)
            intCurrentPos1 = Index
            MoveNext()
            intCurrentPos2 = Index

            ' Stops when either step of the pair is the trailing slot; an empty solution exits on
            ' the first test.
            If (intCurrentPos1 = intSolutionLast) Then Exit While
            If (intCurrentPos2 = intSolutionLast) Then Exit While

            intCurrentMove1 = intSolution(intCurrentPos1) \ 3
            intCurrentMove2 = intSolution(intCurrentPos2) \ 3

            If (intCurrentMove1 = intCurrentMove2) Then
                intDegree1 = intSolution(intCurrentPos1) Mod 3
                intDegree2 = intSolution(intCurrentPos2) Mod 3

                ' For example, codes 6 and 6 give face 2 with degree 0 twice: the first slot is
                ' hidden and the second becomes 2 * 3 + 2 = 8. The merged result stays in the
                ' second slot, so it is compared with the following step next, and three equal
                ' quarter turns end as one opposite quarter turn.
                If (intDegree1 = intDegree2 And (intDegree1 = 0 Or intDegree1 = 1)) Then
                    blnValidStep(intCurrentPos1) = False
                    ' intSolutionFirst must stay on a valid slot for BOF and MovePrevious, so it
                    ' follows the merge.
                    If (intCurrentPos1 = intSolutionFirst) Then
                        intSolutionFirst = intCurrentPos2
                    End If
                    intSolution(intCurrentPos2) = intCurrentMove2 * 3 + 2
                ElseIf ((intDegree1 = intDegree2 And intDegree1 = 2) Or (intDegree1 = 0 And intDegree2 = 1) Or (intDegree1 = 1 And intDegree2 = 0)) Then
                    ' Both steps cancel. The cursor moves to the next valid step, so
                    ' intSolutionFirst can be re-anchored, then back one valid step so that the
                    ' step before the removed pair is compared with the step after it. For
                    ' example, with codes 3, 0, 1, 5 the codes 0 and 1 cancel, and then 3 and 5
                    ' are compared and merged into 4.
                    blnValidStep(intCurrentPos1) = False
                    blnValidStep(intCurrentPos2) = False
                    MoveNext()
                    If (intCurrentPos1 = intSolutionFirst) Then
                        intSolutionFirst = Index
                    End If
                    MovePrevious()
                ElseIf ((intDegree1 = 0 And intDegree2 = 2) Or (intDegree1 = 2 And intDegree2 = 0)) Then
                    blnValidStep(intCurrentPos1) = False
                    If (intCurrentPos1 = intSolutionFirst) Then
                        intSolutionFirst = intCurrentPos2
                    End If
                    ' For example, degrees 0 then 2 on face 1, codes 3 and 5, become code 4, the
                    ' degree-1 turn.
                    intSolution(intCurrentPos2) = intCurrentMove2 * 3 + 1
                ElseIf ((intDegree1 = 2 And intDegree2 = 1) Or (intDegree1 = 1 And intDegree2 = 2)) Then
                    blnValidStep(intCurrentPos1) = False
                    If (intCurrentPos1 = intSolutionFirst) Then
                        intSolutionFirst = intCurrentPos2
                    End If
                    intSolution(intCurrentPos2) = intCurrentMove2 * 3 + 0
                End If
            End If
        End While

        ' Leaves the cursor on the first valid step for callers.
        MoveFirst()
    End Sub
    ''' <summary>
    ''' Forward is R' D' R D' R' D2 R D2 in the current orientation, with each turn applied to
    ''' cubTemp and recorded. FixBottomCorners reads the sticker pattern again after every call.
    ''' </summary>
    Private Sub OrientBottomCorners(ByVal intDirection As Short)
        If (intDirection = OrientReverse) Then
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateClockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
        Else
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_COUNTER_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(BOTTOM_COUNTER_CLOCKWISE)
            cubTemp(BOTTOM_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
        End If
    End Sub
    ''' <summary>
    ''' Cycles bottom edges with L' R, F, L R', D2, L' R, F, L R', using F' in both places for
    ''' reverse. The outer L' R and L R' pairs are recorded or applied silently according to the two
    ''' flags, so a trailing pair can cancel the next call's leading pair on cubTemp alone.
    ''' </summary>
    Private Sub OrientBottomEdges(ByVal intDirection As Short)
        If (intDirection = OrientReverse) Then
            If (blnUseFirstTwoSteps) Then
                AddStep(LEFT_COUNTER_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
            Else
                ' Undoes the pending L R' on cubTemp only; neither pair is recorded.
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                cubTemp(RIGHT_SIDE).RotateClockwise()
            End If
            AddStep(FRONT_COUNTER_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateCounterclockwise()
            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_COUNTER_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateCounterclockwise()
            If (blnUseLastTwoSteps) Then
                AddStep(LEFT_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateClockwise()
                AddStep(RIGHT_COUNTER_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            Else
                ' Applied but not recorded, so this pair is now pending for the next call, or for
                ' code that records it before a whole-cube turn.
                cubTemp(LEFT_SIDE).RotateClockwise()
                cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            End If
        Else
            If (blnUseFirstTwoSteps) Then
                AddStep(LEFT_COUNTER_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                AddStep(RIGHT_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateClockwise()
            Else
                cubTemp(LEFT_SIDE).RotateCounterclockwise()
                cubTemp(RIGHT_SIDE).RotateClockwise()
            End If
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()
            AddStep(LEFT_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateClockwise()
            AddStep(RIGHT_COUNTER_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            AddStep(BOTTOM_DOUBLE_TURN)
            cubTemp(BOTTOM_SIDE).RotateDouble()
            AddStep(LEFT_COUNTER_CLOCKWISE)
            cubTemp(LEFT_SIDE).RotateCounterclockwise()
            AddStep(RIGHT_CLOCKWISE)
            cubTemp(RIGHT_SIDE).RotateClockwise()
            AddStep(FRONT_CLOCKWISE)
            cubTemp(FRONT_SIDE).RotateClockwise()
            If (blnUseLastTwoSteps) Then
                AddStep(LEFT_CLOCKWISE)
                cubTemp(LEFT_SIDE).RotateClockwise()
                AddStep(RIGHT_COUNTER_CLOCKWISE)
                cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            Else
                cubTemp(LEFT_SIDE).RotateClockwise()
                cubTemp(RIGHT_SIDE).RotateCounterclockwise()
            End If
        End If

        ' Tells the next call, and the whole-cube turns in PlaceBottomEdges, to treat the trailing
        ' pair as pending.
        blnUseFirstTwoSteps = False
    End Sub
    ''' <summary>
    ''' Moves the four bottom edges into their own slots, either way round; flipping is left to
    ''' FixBottomMiddleEdges. A slot counts as filled when the side colour is at that side's SOUTH
    ''' square, or the bottom colour is at the matching bottom square. The inner loop runs until the
    ''' front edge is placed. If another edge is already home, the whole cube is turned to bring it
    ''' to the front; otherwise OrientBottomEdges cycles the edges. It returns False when only back
    ''' and right are exchanged, which no turn can fix: the squares were set up wrongly.
    ''' </summary>
    Private Function PlaceBottomEdges() As Boolean
        Dim locFrontBottom As Location
        Dim locLeftBottom As Location
        Dim locBackBottom As Location
        Dim locRightBottom As Location

        SetSideColors()

        ' Each edge is located by its side colour, so the side colour on that side's SOUTH square,
        ' or on the bottom square next to that side, both count as home.
        locFrontBottom = GetMiddleEdgePosition(intFrontColorIndex, intBottomColorIndex)
        locLeftBottom = GetMiddleEdgePosition(intLeftColorIndex, intBottomColorIndex)
        locBackBottom = GetMiddleEdgePosition(intBackColorIndex, intBottomColorIndex)
        locRightBottom = GetMiddleEdgePosition(intRightColorIndex, intBottomColorIndex)

        While ((Not (locFrontBottom.Side = FRONT_SIDE And locFrontBottom.Square = SOUTH_SQUARE)) And (Not (locFrontBottom.Side = BOTTOM_SIDE And locFrontBottom.Square = NORTH_SQUARE)) Or _
                (Not (locLeftBottom.Side = LEFT_SIDE And locLeftBottom.Square = SOUTH_SQUARE)) And (Not (locLeftBottom.Side = BOTTOM_SIDE And locLeftBottom.Square = WEST_SQUARE)) Or _
               (Not (locBackBottom.Side = BACK_SIDE And locBackBottom.Square = SOUTH_SQUARE)) And (Not (locBackBottom.Side = BOTTOM_SIDE And locBackBottom.Square = SOUTH_SQUARE)) Or _
               (Not (locRightBottom.Side = RIGHT_SIDE And locRightBottom.Square = SOUTH_SQUARE)) And (Not (locRightBottom.Side = BOTTOM_SIDE And locRightBottom.Square = EAST_SQUARE)))

            While ((Not (locFrontBottom.Side = FRONT_SIDE And locFrontBottom.Square = SOUTH_SQUARE)) And (Not (locFrontBottom.Side = BOTTOM_SIDE And locFrontBottom.Square = NORTH_SQUARE)))
                ' Before the whole-cube turn, any pending L R' is recorded, because it was applied
                ' in the old orientation and the next leading L' R would act on other faces.
                If ((locLeftBottom.Side = LEFT_SIDE And locLeftBottom.Square = SOUTH_SQUARE) Or (locLeftBottom.Side = BOTTOM_SIDE And locLeftBottom.Square = WEST_SQUARE)) Then
                    If (Not blnUseFirstTwoSteps) Then
                        AddStep(LEFT_CLOCKWISE)
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        blnUseFirstTwoSteps = True
                    End If
                    AddStep(CUBE_RIGHT)
                    cubTemp.RotateRight()
                ElseIf ((locBackBottom.Side = BACK_SIDE And locBackBottom.Square = SOUTH_SQUARE) Or (locBackBottom.Side = BOTTOM_SIDE And locBackBottom.Square = SOUTH_SQUARE)) Then
                    If (Not blnUseFirstTwoSteps) Then
                        AddStep(LEFT_CLOCKWISE)
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        blnUseFirstTwoSteps = True
                    End If
                    AddStep(CUBE_RIGHT)
                    cubTemp.RotateRight()
                    AddStep(CUBE_RIGHT)
                    cubTemp.RotateRight()
                ElseIf ((locRightBottom.Side = RIGHT_SIDE And locRightBottom.Square = SOUTH_SQUARE) Or (locRightBottom.Side = BOTTOM_SIDE And locRightBottom.Square = EAST_SQUARE)) Then
                    If (Not blnUseFirstTwoSteps) Then
                        AddStep(LEFT_CLOCKWISE)
                        AddStep(RIGHT_COUNTER_CLOCKWISE)
                        blnUseFirstTwoSteps = True
                    End If
                    AddStep(CUBE_LEFT)
                    cubTemp.RotateLeft()
                Else
                    ' No other edge is home either: one forward cycle, then every position is read
                    ' again.
                    OrientBottomEdges(OrientForward)
                End If
                ' Colours and positions are refreshed after every move, because both whole-cube
                ' turns and the cycle change them.
                SetSideColors()
                locFrontBottom = GetMiddleEdgePosition(intFrontColorIndex, intBottomColorIndex)
                locLeftBottom = GetMiddleEdgePosition(intLeftColorIndex, intBottomColorIndex)
                locBackBottom = GetMiddleEdgePosition(intBackColorIndex, intBottomColorIndex)
                locRightBottom = GetMiddleEdgePosition(intRightColorIndex, intBottomColorIndex)
            End While

            ' The front edge is home now. If the left edge sits in the back slot, one forward
            ' cycle is used; if it sits in the right slot, one reverse cycle. Otherwise the left
            ' edge is home, and when the back edge is home as well the outer test ends the loop.
            If ((locLeftBottom.Side = BACK_SIDE And locLeftBottom.Square = SOUTH_SQUARE) Or (locLeftBottom.Side = BOTTOM_SIDE And locLeftBottom.Square = SOUTH_SQUARE)) Then
                OrientBottomEdges(OrientForward)
            ElseIf ((locLeftBottom.Side = RIGHT_SIDE And locLeftBottom.Square = SOUTH_SQUARE) Or (locLeftBottom.Side = Constants.BOTTOM_SIDE And locLeftBottom.Square = Constants.EAST_SQUARE)) Then
                OrientBottomEdges(OrientReverse)
            ElseIf (Not ((locBackBottom.Side = BACK_SIDE And locBackBottom.Square = SOUTH_SQUARE) Or (locBackBottom.Side = BOTTOM_SIDE And locBackBottom.Square = SOUTH_SQUARE))) Then
                Return False
            End If
            SetSideColors()
            locFrontBottom = GetMiddleEdgePosition(intFrontColorIndex, intBottomColorIndex)
            locLeftBottom = GetMiddleEdgePosition(intLeftColorIndex, intBottomColorIndex)
            locBackBottom = GetMiddleEdgePosition(intBackColorIndex, intBottomColorIndex)
            locRightBottom = GetMiddleEdgePosition(intRightColorIndex, intBottomColorIndex)
        End While
        Return True
    End Function
    Private Sub SetSideColors()
        ' Reads the six centre colours. Face turns leave centres in place, but whole-cube turns
        ' move them, so every method that turns the whole cube calls this before its next search.
        intFrontColorIndex = cubTemp(FRONT_SIDE)(CENTER_SQUARE).ColorIndex
        intBackColorIndex = cubTemp(BACK_SIDE)(CENTER_SQUARE).ColorIndex
        intTopColorIndex = cubTemp(TOP_SIDE)(CENTER_SQUARE).ColorIndex
        intBottomColorIndex = cubTemp(BOTTOM_SIDE)(CENTER_SQUARE).ColorIndex
        intLeftColorIndex = cubTemp(LEFT_SIDE)(CENTER_SQUARE).ColorIndex
        intRightColorIndex = cubTemp(RIGHT_SIDE)(CENTER_SQUARE).ColorIndex
    End Sub
    ''' <summary>
    ''' Checks that all twelve edges and eight corners of a cube with these centre colours are
    ''' present, each with its stickers in the order the searches expect, and that each of the six
    ''' colour constants sits on some centre. It stops at the first piece not found.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim blnReturnValue As Boolean
        blnReturnValue = True


        ' Relies on the centre colours that Solve caches through SetSideColors just before.
        If (Not GetMiddleEdgePosition(intTopColorIndex, intFrontColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intTopColorIndex, intRightColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intTopColorIndex, intBackColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intTopColorIndex, intLeftColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intFrontColorIndex, intLeftColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intFrontColorIndex, intRightColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intBackColorIndex, intLeftColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intBackColorIndex, intRightColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intFrontColorIndex, intBottomColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intLeftColorIndex, intBottomColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intRightColorIndex, intBottomColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetMiddleEdgePosition(intBackColorIndex, intBottomColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intTopColorIndex, intRightColorIndex, intFrontColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intTopColorIndex, intFrontColorIndex, intLeftColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intTopColorIndex, intBackColorIndex, intRightColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intTopColorIndex, intLeftColorIndex, intBackColorIndex).Found) Then
            blnReturnValue = False

        ElseIf (Not GetCornerPosition(intBottomColorIndex, intRightColorIndex, intBackColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intBottomColorIndex, intBackColorIndex, intLeftColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intBottomColorIndex, intFrontColorIndex, intRightColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCornerPosition(intBottomColorIndex, intLeftColorIndex, intFrontColorIndex).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR1).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR2).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR3).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR4).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR5).Found) Then
            blnReturnValue = False
        ElseIf (Not GetCenterPosition(COLOR6).Found) Then
            blnReturnValue = False
        End If

        Return blnReturnValue
    End Function
End Class

' Models a cube puzzle as six clsSide objects held in one private array indexed by the side
' constants TOP_SIDE through RIGHT_SIDE. The constructor must run first. It creates the sides,
' paints each side one uniform color, names each side and the neighbours across its four edges,
' and wires each side's edge and corner pointers to the touching squares of its neighbours. The
' four whole-cube turns come in opposite pairs, RotateLeft/RotateRight and RotateUp/RotateDown.
' Each turn calls clsSide's own rotation on the two sides of its axis, then cycles the Tag strings
' and the middle row or column of color indices around the other four sides; the two methods of a
' pair run their cycles in opposite directions. Copy builds a fresh cube through the same
' constructor and carries over only color indices, while the default Item property hands out or
' replaces single sides.
Option Strict On
Option Explicit On 
Public Class clsCube

    '  Each object instance of a Rubiks cube must reference six
    '  clsSide objects.  Since there are Constants.MAX_SIDE_INDEX + 1 sides,
    '  this array can be easily dimensioned.  It is private so it
    '  encapsulates our implementation of the sides:  Only the clsCube
    '  object should be directly concerned with our side representation.
    Private m_sidSide(Constants.MAX_SIDE_INDEX) As clsSide

    '  This is the Class constructor.  Instanciates all six sides and
    '  performs other high-level initializations.
    Public Sub New()
        ' Both loops below use inclusive upper bounds, so with the array declared to
        ' MAX_SIDE_INDEX every slot from 0 to MAX_SIDE_INDEX gets a side, and every square index
        ' from 0 to MAX_SQUARE_INDEX gets a color.
        Dim shtSide, shtSqrIdx As Short


        '  Initialize m_sidSide array.
        For shtSide = 0 To Constants.MAX_SIDE_INDEX
            ' After the array declaration every slot is Nothing; all six sides must be created
            ' here before the color, label and pointer steps below, which index into them and
            ' would raise NullReferenceException on an empty slot.
            m_sidSide(shtSide) = New clsSide
        Next shtSide

        '  Assign each side a default color:
        For shtSqrIdx = 0 To Constants.MAX_SQUARE_INDEX
            ' Every square of a side gets that side's own constant, so a new cube starts solved:
            ' every square of the front side holds COLOR3 and every square of the right side
            ' COLOR6. These are the values the rotations and Copy later move around.
            m_sidSide(Constants.TOP_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR1
            m_sidSide(Constants.BOTTOM_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR2
            m_sidSide(Constants.FRONT_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR3
            m_sidSide(Constants.BACK_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR4
            m_sidSide(Constants.LEFT_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR5
            m_sidSide(Constants.RIGHT_SIDE)(shtSqrIdx).ColorIndex = Constants.COLOR6
        Next shtSqrIdx


        '  ***********************************************************
        '  ***  Assign names to all the sides and label all edges  ***
        '  ***********************************************************

        m_sidSide(Constants.TOP_SIDE).MainLabel = "Top Side"
        ' The four edge labels name the side met across each edge, and they agree with the pointer
        ' wiring below: the top side's NorthLabel is "Back" and its NorthPtr goes to the back
        ' side's NORTH_SQUARE.
        m_sidSide(Constants.TOP_SIDE).NorthLabel = "Back"
        m_sidSide(Constants.TOP_SIDE).WestLabel = "Left"
        m_sidSide(Constants.TOP_SIDE).EastLabel = "Right"
        m_sidSide(Constants.TOP_SIDE).SouthLabel = "Front"

        m_sidSide(Constants.BOTTOM_SIDE).MainLabel = "Bottom Side"
        m_sidSide(Constants.BOTTOM_SIDE).NorthLabel = "Front"
        m_sidSide(Constants.BOTTOM_SIDE).WestLabel = "Left"
        m_sidSide(Constants.BOTTOM_SIDE).EastLabel = "Right"
        m_sidSide(Constants.BOTTOM_SIDE).SouthLabel = "Back"

        m_sidSide(Constants.FRONT_SIDE).MainLabel = "Front Side"
        m_sidSide(Constants.FRONT_SIDE).NorthLabel = "Top"
        m_sidSide(Constants.FRONT_SIDE).WestLabel = "Left"
        m_sidSide(Constants.FRONT_SIDE).EastLabel = "Right"
        m_sidSide(Constants.FRONT_SIDE).SouthLabel = "Bottom"

        m_sidSide(Constants.BACK_SIDE).MainLabel = "Back Side"
        m_sidSide(Constants.BACK_SIDE).NorthLabel = "Top"
        ' West and east are mirrored on the back side: its west edge meets the right side and its
        ' east edge the left side, as its WestPtr and EastPtr below confirm. Its north still faces
        ' the top, while the top's north faces back, which is why RotateUp and RotateDown pair the
        ' back side's SOUTH_SQUARE with the top's and bottom's NORTH_SQUARE.
        m_sidSide(Constants.BACK_SIDE).WestLabel = "Right"
        m_sidSide(Constants.BACK_SIDE).EastLabel = "Left"
        m_sidSide(Constants.BACK_SIDE).SouthLabel = "Bottom"

        m_sidSide(Constants.LEFT_SIDE).MainLabel = "Left Side"
        m_sidSide(Constants.LEFT_SIDE).NorthLabel = "Top"
        m_sidSide(Constants.LEFT_SIDE).WestLabel = "Back"
        m_sidSide(Constants.LEFT_SIDE).EastLabel = "Front"
        m_sidSide(Constants.LEFT_SIDE).SouthLabel = "Bottom"

        m_sidSide(Constants.RIGHT_SIDE).MainLabel = "Right Side"
        m_sidSide(Constants.RIGHT_SIDE).NorthLabel = "Top"
        m_sidSide(Constants.RIGHT_SIDE).WestLabel = "Front"
        m_sidSide(Constants.RIGHT_SIDE).EastLabel = "Back"
        m_sidSide(Constants.RIGHT_SIDE).SouthLabel = "Bottom"


        '  ****************************************************************
        '  ***  Set up all of the pointers between adjacent clsSides.   ***
        '  ****************************************************************
        '  ****************************************************************
        '  ***                 Set up TOP SIDE pointers                 ***
        '  ****************************************************************
        m_sidSide(Constants.TOP_SIDE).NorthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.NORTHEAST_SQUARE)
        ' Each corner square has two pointers, one for each neighbouring side it touches, and each
        ' edge square has one, giving twelve pointers per side. For example, the top side's
        ' north-east corner meets the right side's NORTHEAST square and the back side's NORTHWEST
        ' square, because the back side's west edge lies against the right side.
        m_sidSide(Constants.TOP_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.BACK_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.BACK_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).NorthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).SouthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTHWEST_SQUARE)
        ' The top-front-left corner piece shows how corners tie together: the top's SouthWest
        ' pointers name the front's NORTHWEST and the left's NORTHEAST squares, and the front's
        ' and left's own corner pointers below name the other two squares of that same trio.
        ' Changing one pointer means changing its partners on the other two sides to match.
        m_sidSide(Constants.TOP_SIDE).SouthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.TOP_SIDE).EastPtr = m_sidSide(Constants.RIGHT_SIDE)(Constants.NORTH_SQUARE)
        m_sidSide(Constants.TOP_SIDE).NorthPtr = m_sidSide(Constants.BACK_SIDE)(Constants.NORTH_SQUARE)
        m_sidSide(Constants.TOP_SIDE).SouthPtr = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTH_SQUARE)
        m_sidSide(Constants.TOP_SIDE).WestPtr = m_sidSide(Constants.LEFT_SIDE)(Constants.NORTH_SQUARE)

        ' ****************************************************************
        ' ***                Set up BOTTOM SIDE pointers               ***
        '  ****************************************************************
        m_sidSide(Constants.BOTTOM_SIDE).NorthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.SOUTHWEST_SQUARE)
        ' The bottom side's north edge meets the front side, so its north-facing pointers target
        ' the front's SOUTH row, and its south edge meets the back side's SOUTH row.
        m_sidSide(Constants.BOTTOM_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).NorthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).SouthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).SouthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).EastPtr = m_sidSide(Constants.RIGHT_SIDE)(Constants.SOUTH_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).NorthPtr = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTH_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).SouthPtr = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTH_SQUARE)
        m_sidSide(Constants.BOTTOM_SIDE).WestPtr = m_sidSide(Constants.LEFT_SIDE)(Constants.SOUTH_SQUARE)

        '  ****************************************************************
        '  ***                   Set up FRONT SIDE pointers             ***
        '  ****************************************************************
        m_sidSide(Constants.FRONT_SIDE).NorthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.NORTHWEST_SQUARE)
        ' The front side's north pointers run to the top side's SOUTH row, matching the top side's
        ' SouthPtr and south corner pointers that point back to the front's NORTH row.
        m_sidSide(Constants.FRONT_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).NorthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).SouthEastPtrToEast = m_sidSide(Constants.RIGHT_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).SouthWestPtrToWest = m_sidSide(Constants.LEFT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).EastPtr = m_sidSide(Constants.RIGHT_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).NorthPtr = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTH_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).SouthPtr = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTH_SQUARE)
        m_sidSide(Constants.FRONT_SIDE).WestPtr = m_sidSide(Constants.LEFT_SIDE)(Constants.EAST_SQUARE)

        '  ****************************************************************
        '  ***                   Set up BACK SIDE pointers              ***
        '  ****************************************************************
        m_sidSide(Constants.BACK_SIDE).NorthEastPtrToEast = m_sidSide(Constants.LEFT_SIDE)(Constants.NORTHWEST_SQUARE)
        ' Because the back side is mirrored left to right, its north-east corner meets the top
        ' side's NORTHWEST square and its east-facing pointers go to the left side's WEST column.
        m_sidSide(Constants.BACK_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).NorthWestPtrToWest = m_sidSide(Constants.RIGHT_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).SouthEastPtrToEast = m_sidSide(Constants.LEFT_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).SouthWestPtrToWest = m_sidSide(Constants.RIGHT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).EastPtr = m_sidSide(Constants.LEFT_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.BACK_SIDE).NorthPtr = m_sidSide(Constants.TOP_SIDE)(Constants.NORTH_SQUARE)
        m_sidSide(Constants.BACK_SIDE).SouthPtr = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTH_SQUARE)
        m_sidSide(Constants.BACK_SIDE).WestPtr = m_sidSide(Constants.RIGHT_SIDE)(Constants.EAST_SQUARE)

        '  ****************************************************************
        '  ***                   Set up LEFT SIDE pointers             ***
        '  ****************************************************************
        m_sidSide(Constants.LEFT_SIDE).NorthEastPtrToEast = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTHWEST_SQUARE)
        ' The left side's east edge meets the front and its west edge the back; its north-east
        ' corner points to the top's SOUTHWEST square, the partner of the top side's
        ' SouthWestPtrToWest.
        m_sidSide(Constants.LEFT_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).NorthWestPtrToWest = m_sidSide(Constants.BACK_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).SouthEastPtrToEast = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTHWEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).SouthWestPtrToWest = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).EastPtr = m_sidSide(Constants.FRONT_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).NorthPtr = m_sidSide(Constants.TOP_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).SouthPtr = m_sidSide(Constants.BOTTOM_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.LEFT_SIDE).WestPtr = m_sidSide(Constants.BACK_SIDE)(Constants.EAST_SQUARE)

        '  ****************************************************************
        '  ***                   Set up RIGHT SIDE pointers             ***
        '  ****************************************************************
        m_sidSide(Constants.RIGHT_SIDE).NorthEastPtrToEast = m_sidSide(Constants.BACK_SIDE)(Constants.NORTHWEST_SQUARE)
        ' The right side's north edge runs along the top side's EAST column: its north-east corner
        ' meets the top's NORTHEAST square, toward the back, and its north-west corner the top's
        ' SOUTHEAST square, toward the front.
        m_sidSide(Constants.RIGHT_SIDE).NorthEastPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).NorthWestPtrToNorth = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).NorthWestPtrToWest = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).SouthEastPtrToEast = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTHWEST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).SouthEastPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).SouthWestPtrToSouth = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).SouthWestPtrToWest = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTHEAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).EastPtr = m_sidSide(Constants.BACK_SIDE)(Constants.WEST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).NorthPtr = m_sidSide(Constants.TOP_SIDE)(Constants.EAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).SouthPtr = m_sidSide(Constants.BOTTOM_SIDE)(Constants.EAST_SQUARE)
        m_sidSide(Constants.RIGHT_SIDE).WestPtr = m_sidSide(Constants.FRONT_SIDE)(Constants.EAST_SQUARE)

    End Sub

    '  //////////////////////////////////////////////////////////////////
    '  Development of indexers provides an elegant way of accessing
    '  private members through a more natural interface.
    '
    '  This sub creates a way to extract m_sidSide(x) references
    '  without breaching our encapsulation of the side data.
    Default Public Property Item(ByVal intIndex As Short) As clsSide
        Get
            ' No range check is made, so an index outside 0 to MAX_SIDE_INDEX raises
            ' IndexOutOfRangeException from the array. Callers in this class pass the side
            ' constants or, in Copy, a loop counter bounded by MAX_SIDE_INDEX.
            Return (m_sidSide(intIndex))
        End Get
        Set(ByVal Value As clsSide)
            ' Storing a side replaces only the array slot. The labels and pointer wiring from the
            ' constructor are not redone, so the other sides' pointers still name the squares of
            ' the side that was there before.
            m_sidSide(intIndex) = Value
        End Set
    End Property


    '  //////////////////////////////////////////////////////////////////
    '  It might be intuitive to think of the cube as rotating when
    '  making these calls, rather than the sides of the cube moving.
    '  Either way, here is how we rotate the sides of a cube when we
    '  want the cube to rotate without revealing different face centers:
    '
    '  In order to avoid double-buffering when we move the objects, we
    '  move them in the opposite direction and pass along Tags in the
    '  the current direction.
    Public Sub RotateLeft()
        ' RotateLeft and RotateRight leave the top and bottom sides in their slots and cycle the
        ' four sides around them. The temporaries hold the first value of each four-way cycle so
        ' it survives the front side being overwritten.
        Dim shtTempColorIndex As Short
        Dim strTempTag As String

        '  Rotate the center square of the appropriate sides in the
        '  direction opposite to how we expect the whole side to go:
        m_sidSide(Constants.TOP_SIDE).RotateClockwise()
        ' The top turns clockwise and the bottom counterclockwise; RotateRight uses the opposite
        ' pair, so the two methods must be changed together to stay each other's reverse.
        m_sidSide(Constants.BOTTOM_SIDE).RotateCounterclockwise()

        '  Pass along Tags in the opposite direction as we rotate the 
        '  other three sides on each side of the cube (dictated by our right-hand coordinate system):
        strTempTag = m_sidSide(Constants.FRONT_SIDE).Tag
        ' Each four-step cycle reads a side before it is overwritten: front takes right's value,
        ' right takes back's, back takes left's, and left takes the saved front value. Reordering
        ' these lines would duplicate one side's value and drop another's.
        m_sidSide(Constants.FRONT_SIDE).Tag = m_sidSide(Constants.RIGHT_SIDE).Tag
        m_sidSide(Constants.RIGHT_SIDE).Tag = m_sidSide(Constants.BACK_SIDE).Tag
        m_sidSide(Constants.BACK_SIDE).Tag = m_sidSide(Constants.LEFT_SIDE).Tag
        m_sidSide(Constants.LEFT_SIDE).Tag = strTempTag

        ' Only the WEST, CENTER and EAST squares of the four ring sides are assigned in this
        ' method. On a new cube the trace gives the front's middle row COLOR6, the right's COLOR4,
        ' the back's COLOR5 and the left's COLOR3.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.WEST_SQUARE).ColorIndex = shtTempColorIndex

        ' The CENTER squares go through the same cycle, so each ring side's center takes its color
        ' from the same source side as the rest of its middle row.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = shtTempColorIndex

        ' WEST maps to WEST and EAST to EAST at every step because the ring sides' west and east
        ' labels all run the same way around: the front's east edge meets the right side, and the
        ' right side's west edge meets the front.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.EAST_SQUARE).ColorIndex = shtTempColorIndex


    End Sub

    ''' <summary>
    ''' Reverse of RotateLeft: the end sides turn the other way and every cycle runs front from
    ''' left, left from back, back from right, right from front. RotateLeft followed by RotateRight
    ''' puts back every Tag and ring color index that the two methods assign directly.
    ''' </summary>
    Public Sub RotateRight()
        Dim shtTempColorIndex As Short
        Dim strTempTag As String

        '  Rotate the center square of the appropriate sides in the
        '  direction opposite to how we expect the whole side to go:
        m_sidSide(Constants.TOP_SIDE).RotateCounterclockwise()
        m_sidSide(Constants.BOTTOM_SIDE).RotateClockwise()

        '  Pass along Tags in the opposite direction as we rotate the 
        '  other three sides on each side of the cube (dictated by our right-hand coordinate system):
        strTempTag = m_sidSide(Constants.FRONT_SIDE).Tag
        ' Same read-before-overwrite order as RotateLeft, with left and right exchanged in the
        ' chain.
        m_sidSide(Constants.FRONT_SIDE).Tag = m_sidSide(Constants.LEFT_SIDE).Tag
        m_sidSide(Constants.LEFT_SIDE).Tag = m_sidSide(Constants.BACK_SIDE).Tag
        m_sidSide(Constants.BACK_SIDE).Tag = m_sidSide(Constants.RIGHT_SIDE).Tag
        m_sidSide(Constants.RIGHT_SIDE).Tag = strTempTag

        '   Move color indices of the objects themselves:
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        ' On a new cube the front's middle row takes COLOR5 from the left, the left's COLOR4 from
        ' the back, the back's COLOR6 from the right, and the right's COLOR3 from the front.
        m_sidSide(Constants.FRONT_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.WEST_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.WEST_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.WEST_SQUARE).ColorIndex = shtTempColorIndex

        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = shtTempColorIndex

        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.LEFT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.LEFT_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.EAST_SQUARE).ColorIndex = m_sidSide(Constants.RIGHT_SIDE)(Constants.EAST_SQUARE).ColorIndex
        m_sidSide(Constants.RIGHT_SIDE)(Constants.EAST_SQUARE).ColorIndex = shtTempColorIndex


    End Sub

    ''' <summary>
    ''' RotateUp and RotateDown leave the left and right sides in their slots and cycle the front,
    ''' top, back and bottom sides, moving the vertical middle column of NORTH, CENTER and SOUTH
    ''' squares.
    ''' </summary>
    Public Sub RotateUp()
        Dim shtTempColorIndex As Short
        Dim strTempTag As String

        '  Rotate the center square of the appropriate sides in the
        '  direction opposite to how we expect the whole side to go:
        m_sidSide(Constants.RIGHT_SIDE).RotateClockwise()
        m_sidSide(Constants.LEFT_SIDE).RotateCounterclockwise()

        '  Pass along Tags in the opposite direction as we rotate the 
        '  other three sides on each side of the cube (dictated by our right-hand coordinate system):
        strTempTag = m_sidSide(Constants.FRONT_SIDE).Tag
        ' Tags and colors both move in the order front from bottom, bottom from back, back from
        ' top, and top from the saved front value.
        m_sidSide(Constants.FRONT_SIDE).Tag = m_sidSide(Constants.BOTTOM_SIDE).Tag
        m_sidSide(Constants.BOTTOM_SIDE).Tag = m_sidSide(Constants.BACK_SIDE).Tag
        m_sidSide(Constants.BACK_SIDE).Tag = m_sidSide(Constants.TOP_SIDE).Tag
        m_sidSide(Constants.TOP_SIDE).Tag = strTempTag


        '   Move color indices of the objects themselves:
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        ' Unlike the horizontal ring, the back side enters this cycle upside down: the bottom's
        ' NORTH square takes the back's SOUTH square, and the back's SOUTH takes the top's NORTH,
        ' following the labels. On a new cube the front column gets COLOR2, the bottom's COLOR4,
        ' the back's COLOR1 and the top's COLOR3.
        m_sidSide(Constants.FRONT_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.NORTH_SQUARE).ColorIndex = shtTempColorIndex


        ' CENTER needs no flip, since the back side's center is the same square whichever way up
        ' the side is read.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.CENTER_SQUARE).ColorIndex = shtTempColorIndex

        ' The SOUTH row mirrors the NORTH step: the bottom's SOUTH takes the back's NORTH, and the
        ' back's NORTH takes the top's SOUTH.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = shtTempColorIndex
    End Sub

    ''' <summary>
    ''' Reverse of RotateUp: the right side turns counterclockwise and the left clockwise, and every
    ''' cycle runs front from top, top from back, back from bottom, bottom from front, keeping the
    ''' same back-side NORTH/SOUTH flip.
    ''' </summary>
    Public Sub RotateDown()
        Dim shtTempColorIndex As Short
        Dim strTempTag As String

        '  Rotate the center square of the appropriate sides in the
        '  direction opposite to how we expect the whole side to go:
        m_sidSide(Constants.RIGHT_SIDE).RotateCounterclockwise()
        m_sidSide(Constants.LEFT_SIDE).RotateClockwise()

        '  Pass along Tags in the opposite direction as we rotate the 
        '  other three sides on each side of the cube (dictated by our right-hand coordinate system):
        strTempTag = m_sidSide(Constants.FRONT_SIDE).Tag
        m_sidSide(Constants.FRONT_SIDE).Tag = m_sidSide(Constants.TOP_SIDE).Tag
        m_sidSide(Constants.TOP_SIDE).Tag = m_sidSide(Constants.BACK_SIDE).Tag
        m_sidSide(Constants.BACK_SIDE).Tag = m_sidSide(Constants.BOTTOM_SIDE).Tag
        m_sidSide(Constants.BOTTOM_SIDE).Tag = strTempTag

        '   Move color indices of the objects themselves:
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        ' Each assignment undoes a RotateUp step: here the top's NORTH takes the back's SOUTH,
        ' where RotateUp moved the top's NORTH into the back's SOUTH. On a new cube the front
        ' column gets COLOR1, the top's COLOR4, the back's COLOR2 and the bottom's COLOR3.
        m_sidSide(Constants.FRONT_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.NORTH_SQUARE).ColorIndex = shtTempColorIndex


        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.CENTER_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.CENTER_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.CENTER_SQUARE).ColorIndex = shtTempColorIndex

        ' The SOUTH-row cycle keeps the same flip, pairing the back's NORTH square with the top's
        ' and bottom's SOUTH squares.
        shtTempColorIndex = m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.FRONT_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.TOP_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.TOP_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = m_sidSide(Constants.BACK_SIDE)(Constants.NORTH_SQUARE).ColorIndex
        m_sidSide(Constants.BACK_SIDE)(Constants.NORTH_SQUARE).ColorIndex = m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTH_SQUARE).ColorIndex
        m_sidSide(Constants.BOTTOM_SIDE)(Constants.SOUTH_SQUARE).ColorIndex = shtTempColorIndex

    End Sub


    '  //////////////////////////////////////////////////////////////////
    '  Creates a new clsCube object and sets the side colors equal to
    '  The current object.
    Public Function Copy() As clsCube
        Dim shtSide, shtSqr As Short
        ' Creating the cube with New runs the full constructor, so the copy has its own six sides,
        ' default labels, pointer wiring and a solved coloring that the loops below overwrite.
        Dim objCube As New clsCube

        For shtSide = 0 To Constants.MAX_SIDE_INDEX
            For shtSqr = 0 To Constants.MAX_SQUARE_INDEX
                ' Only ColorIndex is carried over, square by square through both default indexers.
                ' Tag values are not copied, and neither is any side stored on this cube through
                ' the Item setter.
                objCube(shtSide)(shtSqr).ColorIndex = m_sidSide(shtSide)(shtSqr).ColorIndex
            Next shtSqr
        Next shtSide

        ' Assigning to the function name sets the return value; the caller gets a cube whose
        ' squares hold this cube's color indices as they were at the moment of the call.
        Copy = objCube
    End Function

End Class

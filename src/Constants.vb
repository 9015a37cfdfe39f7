''' <summary>
''' Shared constants that number the cube's colors, sides, face squares and move operations, and
''' give index limits and registry key paths. Each Short group runs from zero with no gaps, and the
''' matching MAX_ field holds its last index, so a loop from 0 to that maximum covers the whole
''' group. The fields are Public Shared but not Const or ReadOnly, so any code can reassign them.
''' </summary>
Public Class Constants

#Region "Constant Declarations"
    '	COLOR1		Red
    '	COLOR2		White
    '	COLOR3		Blue
    '	COLOR4		Orange
    '	COLOR5		Green
    '	COLOR6		Yellow
    Public Shared COLOR1 As Short = 0
    Public Shared COLOR2 As Short = 1
    Public Shared COLOR3 As Short = 2
    Public Shared COLOR4 As Short = 3
    Public Shared COLOR5 As Short = 4
    Public Shared COLOR6 As Short = 5

    ''' <summary>
    ''' These six values are Integer, unlike the Short indexes above.
    ''' </summary>
    Public Shared COLOR_VALUE1 As Integer = &HFF
    Public Shared COLOR_VALUE2 As Integer = &HFFFFFF
    Public Shared COLOR_VALUE3 As Integer = &HC00000
    Public Shared COLOR_VALUE4 As Integer = &H80FF
    Public Shared COLOR_VALUE5 As Integer = &HC000
    Public Shared COLOR_VALUE6 As Integer = &HFFFF

    '	Side identifiers
    Public Shared TOP_SIDE As Short = 0
    Public Shared BOTTOM_SIDE As Short = 1
    Public Shared FRONT_SIDE As Short = 2
    Public Shared BACK_SIDE As Short = 3
    Public Shared LEFT_SIDE As Short = 4
    Public Shared RIGHT_SIDE As Short = 5

    '	Row/Col identifiers
    Public Shared NORTHWEST_SQUARE As Short = 0
    ''' <summary>
    ''' The nine squares are numbered row by row, so row = index \ 3 and column = index Mod 3; for
    ''' example EAST_SQUARE 5 gives row 1, column 2.
    ''' </summary>
    Public Shared NORTH_SQUARE As Short = 1
    Public Shared NORTHEAST_SQUARE As Short = 2
    Public Shared WEST_SQUARE As Short = 3
    Public Shared CENTER_SQUARE As Short = 4
    Public Shared EAST_SQUARE As Short = 5
    Public Shared SOUTHWEST_SQUARE As Short = 6
    Public Shared SOUTH_SQUARE As Short = 7
    Public Shared SOUTHEAST_SQUARE As Short = 8

    '	Allowed operations
    Public Shared FRONT_CLOCKWISE As Short = 0
    ''' <summary>
    ''' Each face has three consecutive values, in the order clockwise, counter-clockwise, double
    ''' turn, for example RIGHT 9, 10, 11. The face order here differs from the side identifiers, so
    ''' a value \ 3 is not a side index.
    ''' </summary>
    Public Shared FRONT_COUNTER_CLOCKWISE As Short = 1
    Public Shared FRONT_DOUBLE_TURN As Short = 2
    Public Shared LEFT_CLOCKWISE As Short = 3
    Public Shared LEFT_COUNTER_CLOCKWISE As Short = 4
    Public Shared LEFT_DOUBLE_TURN As Short = 5
    Public Shared BACK_CLOCKWISE As Short = 6
    Public Shared BACK_COUNTER_CLOCKWISE As Short = 7
    Public Shared BACK_DOUBLE_TURN As Short = 8
    Public Shared RIGHT_CLOCKWISE As Short = 9
    Public Shared RIGHT_COUNTER_CLOCKWISE As Short = 10
    Public Shared RIGHT_DOUBLE_TURN As Short = 11
    Public Shared TOP_CLOCKWISE As Short = 12
    Public Shared TOP_COUNTER_CLOCKWISE As Short = 13
    Public Shared TOP_DOUBLE_TURN As Short = 14
    Public Shared BOTTOM_CLOCKWISE As Short = 15
    Public Shared BOTTOM_COUNTER_CLOCKWISE As Short = 16
    Public Shared BOTTOM_DOUBLE_TURN As Short = 17
    Public Shared CUBE_UP As Short = 18
    Public Shared CUBE_DOWN As Short = 19
    Public Shared CUBE_LEFT As Short = 20
    Public Shared CUBE_RIGHT As Short = 21

    '	Maximums
    Public Shared MAX_COLOR_INDEX As Short = 5
    Public Shared MAX_SIDE_INDEX As Short = 5
    Public Shared MAX_SQUARE_INDEX As Short = 8
    ''' <summary>
    ''' Equals CUBE_RIGHT, so the step range covers both face turns and whole-cube moves.
    ''' </summary>
    Public Shared MAX_STEP_INDEX As Short = 21

    '	Registry
    Public Shared REGISTRY_COLOR_KEY As String = "Software\Ralvivia Solutions\Rubiks\Colors"
    ''' <summary>
    ''' The color key is this path with one more level below it.
    ''' </summary>
    Public Shared REGISTRY_RUBIKS_KEY As String = "Software\Ralvivia Solutions\Rubiks"

#End Region

End Class

' Keeps one side's grid of clsSquare objects plus twelve references to squares outside that grid,
' and turns the side by moving ColorIndex values among them. The constructor fills the grid with
' new squares, while the twelve outside references start as Nothing and must be assigned through
' their properties before any Rotate method runs. Rotations never move square objects; they only
' copy color indices between them, so every reference held elsewhere keeps pointing at the same
' square while its color changes. The label and Tag strings are stored for callers and are not
' read here.
Option Explicit On
Option Strict On

Public Class clsSide
	'Publically exported properties
	Public Default Property Item(ByVal intIndex As Short) As clsSquare
		Get
			Item = m_squSquare(intIndex)
		End Get
		Set(ByVal Value As clsSquare)
			m_squSquare(intIndex) = Value
		End Set
	End Property

	''' <summary>
	''' Each Ptr property stores a caller-supplied square reference without any check. The Rotate
	''' methods write ColorIndex through these references, so the change shows wherever the same
	''' object is held, and a Nothing left in any of the twelve makes every Rotate method throw
	''' NullReferenceException.
	''' </summary>
	Public Property NorthEastPtrToEast() As clsSquare
		Get
			NorthEastPtrToEast = m_squNorthEastPtrToEast
		End Get
		Set(ByVal value As clsSquare)
			m_squNorthEastPtrToEast = value
		End Set
	End Property

	Public Property NorthEastPtrToNorth() As clsSquare
		Get
			NorthEastPtrToNorth = m_squNorthEastPtrToNorth
		End Get
		Set(ByVal value As clsSquare)
			m_squNorthEastPtrToNorth = value
		End Set
	End Property

	Public Property NorthWestPtrToNorth() As clsSquare
		Get
			NorthWestPtrToNorth = m_squNorthWestPtrToNorth
		End Get
		Set(ByVal value As clsSquare)
			m_squNorthWestPtrToNorth = value
		End Set
	End Property

	Public Property NorthWestPtrToWest() As clsSquare
		Get
			NorthWestPtrToWest = m_squNorthWestPtrToWest
		End Get
		Set(ByVal value As clsSquare)
			m_squNorthWestPtrToWest = value
		End Set
	End Property

	Public Property SouthEastPtrToEast() As clsSquare
		Get
			SouthEastPtrToEast = m_squSouthEastPtrToEast
		End Get
		Set(ByVal value As clsSquare)
			m_squSouthEastPtrToEast = value
		End Set
	End Property

	Public Property SouthEastPtrToSouth() As clsSquare
		Get
			SouthEastPtrToSouth = m_squSouthEastPtrToSouth
		End Get
		Set(ByVal value As clsSquare)
			m_squSouthEastPtrToSouth = value
		End Set
	End Property

	Public Property SouthWestPtrToSouth() As clsSquare
		Get
			SouthWestPtrToSouth = m_squSouthWestPtrToSouth
		End Get
		Set(ByVal value As clsSquare)
			m_squSouthWestPtrToSouth = value
		End Set
	End Property

	Public Property SouthWestPtrToWest() As clsSquare
		Get
			SouthWestPtrToWest = m_squSouthWestPtrToWest
		End Get
		Set(ByVal value As clsSquare)
			m_squSouthWestPtrToWest = value
		End Set
	End Property

	Public Property EastPtr() As clsSquare
		Get
			EastPtr = m_squEastPtr
		End Get
		Set(ByVal value As clsSquare)
			m_squEastPtr = value
		End Set
	End Property

	Public Property NorthPtr() As clsSquare
		Get
			NorthPtr = m_squNorthPtr
		End Get
		Set(ByVal value As clsSquare)
			m_squNorthPtr = value
		End Set
	End Property

	Public Property SouthPtr() As clsSquare
		Get
			SouthPtr = m_squSouthPtr
		End Get
		Set(ByVal value As clsSquare)
			m_squSouthPtr = value
		End Set
	End Property

	Public Property WestPtr() As clsSquare
		Get
			WestPtr = m_squWestPtr
		End Get
		Set(ByVal value As clsSquare)
			m_squWestPtr = value
		End Set
	End Property

	''' <summary>
	''' Label strings are kept only for callers; no code in this class reads them, and each stays
	''' Nothing until it is set.
	''' </summary>
	Public Property MainLabel() As String
		Get
			MainLabel = m_strMainLabel
		End Get
		Set(ByVal value As String)
			m_strMainLabel = value
		End Set
	End Property

	Public Property NorthLabel() As String
		Get
			NorthLabel = m_strNorthLabel
		End Get
		Set(ByVal value As String)
			m_strNorthLabel = value
		End Set
	End Property

	Public Property WestLabel() As String
		Get
			WestLabel = m_strWestLabel
		End Get
		Set(ByVal value As String)
			m_strWestLabel = value
		End Set
	End Property

	Public Property EastLabel() As String
		Get
			EastLabel = m_strEastLabel
		End Get
		Set(ByVal value As String)
			m_strEastLabel = value
		End Set
	End Property

	Public Property SouthLabel() As String
		Get
			SouthLabel = m_strSouthLabel
		End Get
		Set(ByVal value As String)
			m_strSouthLabel = value
		End Set
	End Property

	Public Property Tag() As String
		Get
			Tag = m_strTag
		End Get
		Set(ByVal value As String)
			m_strTag = value
		End Set
	End Property

	Public Sub New()
		Dim intI As Short
		' ReDim takes the upper bound, so the array has MAX_SQUARE_INDEX + 1 slots, and the loop
		' gives each slot its own new square so that no slot is Nothing and no two slots share an
		' object.
		ReDim m_squSquare(Constants.MAX_SQUARE_INDEX)
		For intI = 0 To Constants.MAX_SQUARE_INDEX
			m_squSquare(intI) = New clsSquare
		Next intI


	End Sub

	'Public methods
	Public Sub RotateClockwise()
		' Turns the side a quarter clockwise through five four-way cycles: corners, edges, two
		' rings of outside squares and the four single-direction outside squares. Each cycle saves
		' one color in intTemp and then copies backward around the ring, so every value is read
		' before it is overwritten.
		Dim intTemp As Short

		'Move side squares clockwise
		intTemp = m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex
		' Example: with NW=1, NE=2, SE=3, SW=4, NW takes 4 from SW, SW takes 3, SE takes 2 and NE
		' takes the saved 1, giving NW=4, NE=1, SE=2, SW=3, so each color moves one corner
		' clockwise. Array slots not named by these eight constants are left untouched.
		m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex = m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex = intTemp

		intTemp = m_squSquare(Constants.NORTH_SQUARE).ColorIndex
		m_squSquare(Constants.NORTH_SQUARE).ColorIndex = m_squSquare(Constants.WEST_SQUARE).ColorIndex
		m_squSquare(Constants.WEST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTH_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTH_SQUARE).ColorIndex = m_squSquare(Constants.EAST_SQUARE).ColorIndex
		m_squSquare(Constants.EAST_SQUARE).ColorIndex = intTemp

		'Move adjacent pointers and ptr-ptrs clockwise, remembering the order in intTemp as we go
		intTemp = m_squNorthWestPtrToNorth.ColorIndex
		' Outside squares follow the corner cycle one step per quarter turn, so the color at
		' NorthWestPtrToNorth ends at NorthEastPtrToEast; the second cycle does the same for the
		' other outside square beside each corner.
		m_squNorthWestPtrToNorth.ColorIndex = m_squSouthWestPtrToWest.ColorIndex
		m_squSouthWestPtrToWest.ColorIndex = m_squSouthEastPtrToSouth.ColorIndex
		m_squSouthEastPtrToSouth.ColorIndex = m_squNorthEastPtrToEast.ColorIndex
		m_squNorthEastPtrToEast.ColorIndex = intTemp

		intTemp = m_squNorthWestPtrToWest.ColorIndex
		m_squNorthWestPtrToWest.ColorIndex = m_squSouthWestPtrToSouth.ColorIndex
		m_squSouthWestPtrToSouth.ColorIndex = m_squSouthEastPtrToEast.ColorIndex
		m_squSouthEastPtrToEast.ColorIndex = m_squNorthEastPtrToNorth.ColorIndex
		m_squNorthEastPtrToNorth.ColorIndex = intTemp

		'Move center pointers clockwise
		intTemp = m_squNorthPtr.ColorIndex
		' These four rotate like the edges, so the color at NorthPtr ends up at EastPtr.
		m_squNorthPtr.ColorIndex = m_squWestPtr.ColorIndex
		m_squWestPtr.ColorIndex = m_squSouthPtr.ColorIndex
		m_squSouthPtr.ColorIndex = m_squEastPtr.ColorIndex
		m_squEastPtr.ColorIndex = intTemp
	End Sub

	''' <summary>
	''' Exact inverse of RotateClockwise, because every cycle runs the other way, so calling one
	''' after the other restores the grid and all twelve outside colors. With NW=1, NE=2, SE=3, SW=4
	''' it gives NW=2, NE=3, SE=4, SW=1.
	''' </summary>
	Public Sub RotateCounterclockwise()
		Dim intTemp As Short

		'Move side squares counterclockwise
		intTemp = m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex
		m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex = m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex = intTemp

		intTemp = m_squSquare(Constants.NORTH_SQUARE).ColorIndex
		m_squSquare(Constants.NORTH_SQUARE).ColorIndex = m_squSquare(Constants.EAST_SQUARE).ColorIndex
		m_squSquare(Constants.EAST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTH_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTH_SQUARE).ColorIndex = m_squSquare(Constants.WEST_SQUARE).ColorIndex
		m_squSquare(Constants.WEST_SQUARE).ColorIndex = intTemp

		'Move adjacent pointers and ptr-ptrs counterclockwise, remembering the order in intTemp as we go
		intTemp = m_squNorthWestPtrToNorth.ColorIndex
		m_squNorthWestPtrToNorth.ColorIndex = m_squNorthEastPtrToEast.ColorIndex
		m_squNorthEastPtrToEast.ColorIndex = m_squSouthEastPtrToSouth.ColorIndex
		m_squSouthEastPtrToSouth.ColorIndex = m_squSouthWestPtrToWest.ColorIndex
		m_squSouthWestPtrToWest.ColorIndex = intTemp

		intTemp = m_squNorthWestPtrToWest.ColorIndex
		m_squNorthWestPtrToWest.ColorIndex = m_squNorthEastPtrToNorth.ColorIndex
		m_squNorthEastPtrToNorth.ColorIndex = m_squSouthEastPtrToEast.ColorIndex
		m_squSouthEastPtrToEast.ColorIndex = m_squSouthWestPtrToSouth.ColorIndex
		m_squSouthWestPtrToSouth.ColorIndex = intTemp

		'Move center pointers counterclockwise
		intTemp = m_squNorthPtr.ColorIndex
		m_squNorthPtr.ColorIndex = m_squEastPtr.ColorIndex
		m_squEastPtr.ColorIndex = m_squSouthPtr.ColorIndex
		m_squSouthPtr.ColorIndex = m_squWestPtr.ColorIndex
		m_squWestPtr.ColorIndex = intTemp
	End Sub

	''' <summary>
	''' Half turn done as swaps of opposite members rather than two quarter calls, with each
	''' four-cycle split into two swaps, which matches two clockwise turns. With NW=1, NE=2, SE=3,
	''' SW=4 it gives NW=3, NE=4, SE=1, SW=2, and calling it twice restores the starting colors.
	''' </summary>
	Public Sub RotateDouble()
		Dim intTemp As Short

		'Move side squares 'double'
		intTemp = m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex
		m_squSquare(Constants.NORTHWEST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHEAST_SQUARE).ColorIndex = intTemp

		intTemp = m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex
		m_squSquare(Constants.NORTHEAST_SQUARE).ColorIndex = m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTHWEST_SQUARE).ColorIndex = intTemp

		intTemp = m_squSquare(Constants.NORTH_SQUARE).ColorIndex
		m_squSquare(Constants.NORTH_SQUARE).ColorIndex = m_squSquare(Constants.SOUTH_SQUARE).ColorIndex
		m_squSquare(Constants.SOUTH_SQUARE).ColorIndex = intTemp

		intTemp = m_squSquare(Constants.WEST_SQUARE).ColorIndex
		m_squSquare(Constants.WEST_SQUARE).ColorIndex = m_squSquare(Constants.EAST_SQUARE).ColorIndex
		m_squSquare(Constants.EAST_SQUARE).ColorIndex = intTemp

		'Move adjacent pointers and ptr-ptrs 'double'
		intTemp = m_squNorthWestPtrToNorth.ColorIndex
		m_squNorthWestPtrToNorth.ColorIndex = m_squSouthEastPtrToSouth.ColorIndex
		m_squSouthEastPtrToSouth.ColorIndex = intTemp

		intTemp = m_squNorthEastPtrToEast.ColorIndex
		m_squNorthEastPtrToEast.ColorIndex = m_squSouthWestPtrToWest.ColorIndex
		m_squSouthWestPtrToWest.ColorIndex = intTemp

		intTemp = m_squNorthWestPtrToWest.ColorIndex
		m_squNorthWestPtrToWest.ColorIndex = m_squSouthEastPtrToEast.ColorIndex
		m_squSouthEastPtrToEast.ColorIndex = intTemp

		intTemp = m_squNorthEastPtrToNorth.ColorIndex
		m_squNorthEastPtrToNorth.ColorIndex = m_squSouthWestPtrToSouth.ColorIndex
		m_squSouthWestPtrToSouth.ColorIndex = intTemp

		'Move center pointers 'double'
		intTemp = m_squNorthPtr.ColorIndex
		m_squNorthPtr.ColorIndex = m_squSouthPtr.ColorIndex
		m_squSouthPtr.ColorIndex = intTemp

		intTemp = m_squWestPtr.ColorIndex
		m_squWestPtr.ColorIndex = m_squEastPtr.ColorIndex
		m_squEastPtr.ColorIndex = intTemp
	End Sub

	'Private member variables
	Private m_squSquare() As clsSquare
	''' <summary>
	''' References to squares outside the grid; they are Nothing until assigned, and only their
	''' ColorIndex is changed here.
	''' </summary>
	Private m_squNorthEastPtrToEast As clsSquare
	Private m_squNorthEastPtrToNorth As clsSquare
	Private m_squNorthWestPtrToNorth As clsSquare
	Private m_squNorthWestPtrToWest As clsSquare
	Private m_squSouthEastPtrToEast As clsSquare
	Private m_squSouthEastPtrToSouth As clsSquare
	Private m_squSouthWestPtrToSouth As clsSquare
	Private m_squSouthWestPtrToWest As clsSquare
	Private m_squEastPtr As clsSquare
	Private m_squNorthPtr As clsSquare
	Private m_squSouthPtr As clsSquare
	Private m_squWestPtr As clsSquare

	'Private variables to store the labels
	Private m_strMainLabel As String
	Private m_strNorthLabel As String
	Private m_strWestLabel As String
	Private m_strEastLabel As String
	Private m_strSouthLabel As String
	Private m_strTag As String

End Class

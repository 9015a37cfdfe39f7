Option Explicit On
Option Strict On

''' <summary>
''' One square of a side: its colour code, 0 to Constants.MAX_COLOR_INDEX.
''' </summary>
Public Class clsSquare
	Public Property ColorIndex() As Short
		Get
			ColorIndex = m_shtColorIndex
		End Get
		Set(ByVal value As Short)
			m_shtColorIndex = value
		End Set
	End Property

	Private m_shtColorIndex As Short
End Class

' Holds a side number, a square number and a found flag as plain read-write properties with no
' checks; the class itself never reads or changes these values.
Option Explicit On
Option Strict On

Public Class Location
	Public Property Side() As Short
		Get
			Side = m_Side
		End Get
		Set(ByVal value As Short)
			m_Side = value
		End Set
	End Property

	Public Property Square() As Short
		Get
			Square = m_Square
		End Get
		Set(ByVal value As Short)
			m_Square = value
		End Set
	End Property

	Public Property Found() As Boolean
		Get
			Found = m_Found
		End Get
		Set(ByVal value As Boolean)
			m_Found = value
		End Set
	End Property
	Private m_Side As Short
	Private m_Square As Short
	Private m_Found As Boolean
End Class

' Shows a set of color swatches as picture boxes; the user can replace any swatch's color through
' a color dialog, or restore default colors, and callers read or write each swatch as an OLE color
' integer. The constructor fills the swatch array after designer setup. The Load handler then uses
' that array to attach tooltips and click handlers, so the array must be filled before Load runs.
Option Strict Off
Option Explicit On

Public Class frmDefineColors
	Private m_PictureBoxArray() As PictureBox
	
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitializeForm()
	End Sub
	
	Public Property Color(ByVal intIndex As Short) As Integer
		Get
			' Converts the swatch color to an OLE integer, and Set does the reverse, so callers
			' store and compare colors as plain integers.
			Color = ColorTranslator.ToOle(m_PictureBoxArray(intIndex).BackColor)
		End Get
		Set(ByVal Value As Integer)
			m_PictureBoxArray(intIndex).BackColor = ColorTranslator.FromOle(Value)
		End Set
	End Property
	
	Private Sub InitializeForm()
		ReDim m_PictureBoxArray(MAX_COLOR_INDEX)
		m_PictureBoxArray(0) = _picColor0
		m_PictureBoxArray(1) = _picColor1
		m_PictureBoxArray(2) = _picColor2
		m_PictureBoxArray(3) = _picColor3
		m_PictureBoxArray(4) = _picColor4
		m_PictureBoxArray(5) = _picColor5
	End Sub
	
	
	Private Sub PickColorClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim intColorIndex As Short
		Dim intThisIndex As Short
		Dim objPictureBox As PictureBox
		Dim strPictureBoxName As String
		
		objPictureBox = CType(sender, PictureBox)
		strPictureBoxName = objPictureBox.Name
		' The index is the last character of the control name, e.g. _picColor3 gives 3, so only
		' names ending in a single digit work.
		intThisIndex = CShort(strPictureBoxName.Substring(strPictureBoxName.Length - 1))
		
		If dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' Compares against every swatch, including the clicked one, so choosing the swatch's
			' current color is also rejected and nothing changes.
			For intColorIndex = 0 To MAX_COLOR_INDEX Step 1
				If ColorTranslator.ToOle(m_PictureBoxArray(intColorIndex).BackColor) = ColorTranslator.ToOle(dlgColor.Color) Then
					MessageBox.Show("All colors must be unique", "Rubiks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					Exit Sub
				End If
			Next intColorIndex
			m_PictureBoxArray(intThisIndex).BackColor = dlgColor.Color
		End If
	End Sub
	
	
	Private Sub cmdDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaults.Click
		m_PictureBoxArray(0).BackColor = ColorTranslator.FromOle(COLOR_VALUE1)
		m_PictureBoxArray(1).BackColor = ColorTranslator.FromOle(COLOR_VALUE2)
		m_PictureBoxArray(2).BackColor = ColorTranslator.FromOle(COLOR_VALUE3)
		m_PictureBoxArray(3).BackColor = ColorTranslator.FromOle(COLOR_VALUE4)
		m_PictureBoxArray(4).BackColor = ColorTranslator.FromOle(COLOR_VALUE5)
		m_PictureBoxArray(5).BackColor = ColorTranslator.FromOle(COLOR_VALUE6)
		cmdOK.Focus()
	End Sub
	
	Private Sub frmDefineColors_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim intX As Integer
		Dim intY As Integer
		Dim intIndex As Integer
		
		' With Option Strict Off the Double result rounds into the Integer, e.g. screen 1920 and
		' form 500 give 710.
		intX = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
		intY = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
		
		MyBase.Location = New System.Drawing.Point(intX, intY)
		
		For intIndex = 0 To MAX_COLOR_INDEX Step 1
			ToolTip1.SetToolTip(m_PictureBoxArray(intIndex), "Click to change color")
			AddHandler m_PictureBoxArray(intIndex).Click, AddressOf PickColorClick
		Next intIndex
	End Sub
	
End Class

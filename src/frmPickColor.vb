Option Strict Off
Option Explicit On

Imports System.Drawing.ColorTranslator

Friend Class frmPickColor
	Inherits System.Windows.Forms.Form

    Private m_intNewIndex As Short
    Private m_intIndex As Short

    Private m_PictureBoxArray() As PictureBox

	''' <summary>
	''' Reads or writes a swatch's background as an OLE colour integer, so the array must already be
	''' filled by InitializeForm.
	''' </summary>
	Default Public Property [Color](ByVal intIndex As Short) as Integer
        Get
            Color = ToOle(m_PictureBoxArray(intIndex).BackColor)
        End Get
        Set(ByVal Value As Integer)
            m_PictureBoxArray(intIndex).BackColor = FromOle(Value)
        End Set
    End Property

    Public Property Index() As Short
        Get
            Index = m_intIndex
        End Get
        Set(ByVal Value As Short)
            m_intIndex = Value
        End Set
    End Property


    ''' <summary>
    ''' Must run before the form loads or Color is used, because both index m_PictureBoxArray
    ''' directly.
    ''' </summary>
    Private Sub InitializeForm()
        ReDim m_PictureBoxArray(MAX_COLOR_INDEX)
        m_PictureBoxArray(0) = _picColor0
        m_PictureBoxArray(1) = _picColor1
        m_PictureBoxArray(2) = _picColor2
        m_PictureBoxArray(3) = _picColor3
        m_PictureBoxArray(4) = _picColor4
        m_PictureBoxArray(5) = _picColor5
    End Sub

	Private Sub PickColorClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intIndex As Short
        Dim strName As String

        With CType(sender, PictureBox)
            strName = .Name
            ' The swatch number comes from the last character of the control name, e.g.
            ' "_picColor3" gives "3", converted implicitly to 3; this works only for one-digit
            ' suffixes.
            intIndex = strName.Substring(strName.Length - 1)
            picCurrentColor.BackColor = m_PictureBoxArray(intIndex).BackColor
            ' A single click only previews and records a pending choice; Index stays unchanged
            ' until OK or a double-click.
            m_intNewIndex = intIndex
        End With

	End Sub

    Private Sub PickColorDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intIndex As Short
        Dim strName As String

        With CType(sender, PictureBox)
            strName = .Name
            intIndex = strName.Substring(strName.Length - 1)
            picCurrentColor.BackColor = m_PictureBoxArray(intIndex).BackColor
            ' A double-click commits at once and hides the form with an OK result, so the caller
            ' can still read Index.
            m_intIndex = intIndex
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End With

    End Sub

    Private Sub frmPickColor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intIndex As Integer

        For intIndex = 0 To MAX_COLOR_INDEX
            AddHandler m_PictureBoxArray(intIndex).Click, AddressOf PickColorClick
            AddHandler m_PictureBoxArray(intIndex).DoubleClick, AddressOf PickColorDoubleClick
        Next 'intIndex

        ' The preview and the pending choice start from the committed Index each time the form
        ' loads.
        picCurrentColor.BackColor = m_PictureBoxArray(m_intIndex).BackColor
        m_intNewIndex = m_intIndex
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Here the pending choice from the last click becomes the value Index returns.
        m_intIndex = m_intNewIndex
    End Sub
End Class

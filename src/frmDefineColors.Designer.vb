Option Strict Off
Option Explicit On
Partial Class frmDefineColors
#Region "Windows Form Designer generated code "
	Inherits System.Windows.Forms.Form
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdDefaults As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Public WithEvents lblDefineColors_5 As System.Windows.Forms.Label
    Public WithEvents lblDefineColors_4 As System.Windows.Forms.Label
    Public WithEvents lblDefineColors_3 As System.Windows.Forms.Label
    Public WithEvents lblDefineColors_2 As System.Windows.Forms.Label
    Public WithEvents lblDefineColors_1 As System.Windows.Forms.Label
    Public WithEvents lblDefineColors_0 As System.Windows.Forms.Label
    Friend WithEvents _picColor0 As System.Windows.Forms.PictureBox
    Friend WithEvents _picColor1 As System.Windows.Forms.PictureBox
    Friend WithEvents _picColor2 As System.Windows.Forms.PictureBox
    Friend WithEvents _picColor3 As System.Windows.Forms.PictureBox
    Friend WithEvents _picColor4 As System.Windows.Forms.PictureBox
    Friend WithEvents _picColor5 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDefineColors))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._picColor0 = New System.Windows.Forms.PictureBox
        Me._picColor1 = New System.Windows.Forms.PictureBox
        Me._picColor2 = New System.Windows.Forms.PictureBox
        Me._picColor3 = New System.Windows.Forms.PictureBox
        Me._picColor4 = New System.Windows.Forms.PictureBox
        Me._picColor5 = New System.Windows.Forms.PictureBox
        Me.cmdDefaults = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblDefineColors_5 = New System.Windows.Forms.Label
        Me.lblDefineColors_4 = New System.Windows.Forms.Label
        Me.lblDefineColors_3 = New System.Windows.Forms.Label
        Me.lblDefineColors_2 = New System.Windows.Forms.Label
        Me.lblDefineColors_1 = New System.Windows.Forms.Label
        Me.lblDefineColors_0 = New System.Windows.Forms.Label
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        '_picColor0
        '
        Me._picColor0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor0.Location = New System.Drawing.Point(110, 10)
        Me._picColor0.Name = "_picColor0"
        Me._picColor0.Size = New System.Drawing.Size(27, 27)
        Me._picColor0.TabIndex = 15
        Me._picColor0.TabStop = False
        '
        '_picColor1
        '
        Me._picColor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor1.Location = New System.Drawing.Point(110, 42)
        Me._picColor1.Name = "_picColor1"
        Me._picColor1.Size = New System.Drawing.Size(27, 27)
        Me._picColor1.TabIndex = 16
        Me._picColor1.TabStop = False
        '
        '_picColor2
        '
        Me._picColor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor2.Location = New System.Drawing.Point(110, 74)
        Me._picColor2.Name = "_picColor2"
        Me._picColor2.Size = New System.Drawing.Size(27, 27)
        Me._picColor2.TabIndex = 17
        Me._picColor2.TabStop = False
        '
        '_picColor3
        '
        Me._picColor3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor3.Location = New System.Drawing.Point(110, 106)
        Me._picColor3.Name = "_picColor3"
        Me._picColor3.Size = New System.Drawing.Size(27, 27)
        Me._picColor3.TabIndex = 18
        Me._picColor3.TabStop = False
        '
        '_picColor4
        '
        Me._picColor4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor4.Location = New System.Drawing.Point(110, 138)
        Me._picColor4.Name = "_picColor4"
        Me._picColor4.Size = New System.Drawing.Size(27, 27)
        Me._picColor4.TabIndex = 19
        Me._picColor4.TabStop = False
        '
        '_picColor5
        '
        Me._picColor5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picColor5.Location = New System.Drawing.Point(110, 170)
        Me._picColor5.Name = "_picColor5"
        Me._picColor5.Size = New System.Drawing.Size(27, 27)
        Me._picColor5.TabIndex = 20
        Me._picColor5.TabStop = False
        '
        'cmdDefaults
        '
        Me.cmdDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaults.Location = New System.Drawing.Point(74, 212)
        Me.cmdDefaults.Name = "cmdDefaults"
        Me.cmdDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaults.Size = New System.Drawing.Size(53, 27)
        Me.cmdDefaults.TabIndex = 8
        Me.cmdDefaults.Text = "Defaults"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(138, 212)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(53, 27)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(10, 212)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(53, 27)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'lblDefineColors_5
        '
        Me.lblDefineColors_5.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_5.Location = New System.Drawing.Point(58, 176)
        Me.lblDefineColors_5.Name = "lblDefineColors_5"
        Me.lblDefineColors_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_5.Size = New System.Drawing.Size(53, 19)
        Me.lblDefineColors_5.TabIndex = 5
        Me.lblDefineColors_5.Text = "Color 6:"
        '
        'lblDefineColors_4
        '
        Me.lblDefineColors_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_4.Location = New System.Drawing.Point(58, 144)
        Me.lblDefineColors_4.Name = "lblDefineColors_4"
        Me.lblDefineColors_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_4.Size = New System.Drawing.Size(51, 19)
        Me.lblDefineColors_4.TabIndex = 4
        Me.lblDefineColors_4.Text = "Color 5:"
        '
        'lblDefineColors_3
        '
        Me.lblDefineColors_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_3.Location = New System.Drawing.Point(58, 112)
        Me.lblDefineColors_3.Name = "lblDefineColors_3"
        Me.lblDefineColors_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_3.Size = New System.Drawing.Size(53, 19)
        Me.lblDefineColors_3.TabIndex = 3
        Me.lblDefineColors_3.Text = "Color 4:"
        '
        'lblDefineColors_2
        '
        Me.lblDefineColors_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_2.Location = New System.Drawing.Point(58, 82)
        Me.lblDefineColors_2.Name = "lblDefineColors_2"
        Me.lblDefineColors_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_2.Size = New System.Drawing.Size(53, 19)
        Me.lblDefineColors_2.TabIndex = 2
        Me.lblDefineColors_2.Text = "Color 3:"
        '
        'lblDefineColors_1
        '
        Me.lblDefineColors_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_1.Location = New System.Drawing.Point(58, 50)
        Me.lblDefineColors_1.Name = "lblDefineColors_1"
        Me.lblDefineColors_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_1.Size = New System.Drawing.Size(51, 19)
        Me.lblDefineColors_1.TabIndex = 1
        Me.lblDefineColors_1.Text = "Color 2:"
        '
        'lblDefineColors_0
        '
        Me.lblDefineColors_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefineColors_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefineColors_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefineColors_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefineColors_0.Location = New System.Drawing.Point(58, 18)
        Me.lblDefineColors_0.Name = "lblDefineColors_0"
        Me.lblDefineColors_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefineColors_0.Size = New System.Drawing.Size(53, 19)
        Me.lblDefineColors_0.TabIndex = 0
        Me.lblDefineColors_0.Text = "Color 1:"
        '
        'frmDefineColors
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(199, 263)
        Me.Controls.Add(Me._picColor5)
        Me.Controls.Add(Me._picColor4)
        Me.Controls.Add(Me._picColor3)
        Me.Controls.Add(Me._picColor2)
        Me.Controls.Add(Me._picColor1)
        Me.Controls.Add(Me._picColor0)
        Me.Controls.Add(Me.cmdDefaults)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblDefineColors_5)
        Me.Controls.Add(Me.lblDefineColors_4)
        Me.Controls.Add(Me.lblDefineColors_3)
        Me.Controls.Add(Me.lblDefineColors_2)
        Me.Controls.Add(Me.lblDefineColors_1)
        Me.Controls.Add(Me.lblDefineColors_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefineColors"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Define Colors"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class

Partial Class frmPickColor
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm() ' Custom code to initialize the form
	End Sub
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
	Public WithEvents picCurrentColor As System.Windows.Forms.PictureBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _picColor5 As System.Windows.Forms.PictureBox
	Public WithEvents _picColor4 As System.Windows.Forms.PictureBox
	Public WithEvents _picColor3 As System.Windows.Forms.PictureBox
	Public WithEvents _picColor2 As System.Windows.Forms.PictureBox
	Public WithEvents _picColor1 As System.Windows.Forms.PictureBox
	Public WithEvents _picColor0 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPickColor))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picCurrentColor = New System.Windows.Forms.PictureBox
		Me._picColor5 = New System.Windows.Forms.PictureBox
		Me._picColor4 = New System.Windows.Forms.PictureBox
		Me._picColor3 = New System.Windows.Forms.PictureBox
		Me._picColor2 = New System.Windows.Forms.PictureBox
		Me._picColor1 = New System.Windows.Forms.PictureBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._picColor0 = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.picCurrentColor.BackColor = System.Drawing.SystemColors.Window
		Me.picCurrentColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picCurrentColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.picCurrentColor.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picCurrentColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picCurrentColor.Location = New System.Drawing.Point(14, 102)
		Me.picCurrentColor.Name = "picCurrentColor"
		Me.picCurrentColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picCurrentColor.Size = New System.Drawing.Size(125, 39)
		Me.picCurrentColor.TabIndex = 10
		Me.picCurrentColor.TabStop = False
		Me._picColor5.BackColor = System.Drawing.SystemColors.Control
		Me._picColor5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor5.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor5.Location = New System.Drawing.Point(96, 46)
		Me._picColor5.Name = "_picColor5"
		Me._picColor5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor5.Size = New System.Drawing.Size(27, 27)
		Me._picColor5.TabIndex = 9
		Me._picColor5.TabStop = False
		Me._picColor4.BackColor = System.Drawing.SystemColors.Control
		Me._picColor4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor4.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor4.Location = New System.Drawing.Point(60, 46)
		Me._picColor4.Name = "_picColor4"
		Me._picColor4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor4.Size = New System.Drawing.Size(27, 27)
		Me._picColor4.TabIndex = 8
		Me._picColor4.TabStop = False
		Me._picColor3.BackColor = System.Drawing.SystemColors.Control
		Me._picColor3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor3.Location = New System.Drawing.Point(24, 46)
		Me._picColor3.Name = "_picColor3"
		Me._picColor3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor3.Size = New System.Drawing.Size(27, 27)
		Me._picColor3.TabIndex = 7
		Me._picColor3.TabStop = False
		Me._picColor2.BackColor = System.Drawing.SystemColors.Control
		Me._picColor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor2.Location = New System.Drawing.Point(96, 10)
		Me._picColor2.Name = "_picColor2"
		Me._picColor2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor2.Size = New System.Drawing.Size(27, 27)
		Me._picColor2.TabIndex = 6
		Me._picColor2.TabStop = False
		Me._picColor1.BackColor = System.Drawing.SystemColors.Control
		Me._picColor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor1.Location = New System.Drawing.Point(60, 10)
		Me._picColor1.Name = "_picColor1"
		Me._picColor1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor1.Size = New System.Drawing.Size(27, 27)
		Me._picColor1.TabIndex = 5
		Me._picColor1.TabStop = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(84, 148)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(55, 31)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "Cancel"
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(14, 148)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(55, 31)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "OK"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(0, 82)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(155, 2)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me._picColor0.BackColor = System.Drawing.SystemColors.Control
		Me._picColor0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColor0.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColor0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picColor0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColor0.Location = New System.Drawing.Point(24, 10)
		Me._picColor0.Name = "_picColor0"
		Me._picColor0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColor0.Size = New System.Drawing.Size(27, 27)
		Me._picColor0.TabIndex = 4
		Me._picColor0.TabStop = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(24, 86)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(103, 19)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Current Color:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(151, 183)
		Me.Controls.Add(Me.picCurrentColor)
		Me.Controls.Add(Me._picColor5)
		Me.Controls.Add(Me._picColor4)
		Me.Controls.Add(Me._picColor3)
		Me.Controls.Add(Me._picColor2)
		Me.Controls.Add(Me._picColor1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me._picColor0)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPickColor"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Pick a Color"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class

Partial Class frmRubiks
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRubiks))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdPreviousSteps = New System.Windows.Forms.Button
		Me._cmdColor8 = New System.Windows.Forms.Button
		Me._cmdColor7 = New System.Windows.Forms.Button
		Me._cmdColor6 = New System.Windows.Forms.Button
		Me._cmdColor5 = New System.Windows.Forms.Button
		Me._cmdColor4 = New System.Windows.Forms.Button
		Me._cmdColor3 = New System.Windows.Forms.Button
		Me._cmdColor2 = New System.Windows.Forms.Button
		Me._cmdColor1 = New System.Windows.Forms.Button
		Me._cmdColor0 = New System.Windows.Forms.Button
		Me.txtSolution = New System.Windows.Forms.TextBox
		Me.cmdClear = New System.Windows.Forms.Button
		Me.cmdStepsToCompletion = New System.Windows.Forms.Button
		Me.cmdOneStep = New System.Windows.Forms.Button
		Me.fraSolution = New System.Windows.Forms.GroupBox
		Me.Shape1 = New System.Windows.Forms.Label
		Me.lblSouth = New System.Windows.Forms.Label
		Me.lblWest = New System.Windows.Forms.Label
		Me.lblEast = New System.Windows.Forms.Label
		Me.lblNorth = New System.Windows.Forms.Label
		Me.lblMain = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.mnuFile = New System.Windows.Forms.MenuItem
		Me.mnuFileNewConfiguration = New System.Windows.Forms.MenuItem
		Me.mnuFileOpenConfiguration = New System.Windows.Forms.MenuItem
		Me.mnuFileSaveConfiguration = New System.Windows.Forms.MenuItem
		Me.mnuFileSeparatorBar1 = New System.Windows.Forms.MenuItem
		Me.mnuFileExit = New System.Windows.Forms.MenuItem
		Me.mnuCube = New System.Windows.Forms.MenuItem
		Me.mnuCubeSolve = New System.Windows.Forms.MenuItem
		Me.mnuCubeRotate = New System.Windows.Forms.MenuItem
		Me.mnuCubeRotateLeft = New System.Windows.Forms.MenuItem
		Me.mnuCubeRotateRight = New System.Windows.Forms.MenuItem
		Me.mnuCubeRotateUp = New System.Windows.Forms.MenuItem
		Me.mnuCubeRotateDown = New System.Windows.Forms.MenuItem
		Me.mnuCubeDefine = New System.Windows.Forms.MenuItem
		Me.mnuSide = New System.Windows.Forms.MenuItem
		Me.mnuSideShow = New System.Windows.Forms.MenuItem
		Me.mnuSideShowTop = New System.Windows.Forms.MenuItem
		Me.mnuSideShowBottom = New System.Windows.Forms.MenuItem
		Me.mnuSideShowFront = New System.Windows.Forms.MenuItem
		Me.mnuSideShowBack = New System.Windows.Forms.MenuItem
		Me.mnuSideShowLeft = New System.Windows.Forms.MenuItem
		Me.mnuSideShowRight = New System.Windows.Forms.MenuItem
		Me.mnuSideTurn = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnTop = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnTopClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnTopCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnTopTwice = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBottom = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBottomClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBottomCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBottomTwice = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnFront = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnFrontClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnFrontCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnFrontTwice = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBack = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBackClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBackCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnBackTwice = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnLeft = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnLeftClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnLeftCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnLeftTwice = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnRight = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnRightClockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnRightCounterclockwise = New System.Windows.Forms.MenuItem
		Me.mnuSideTurnRightTwice = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.mnuHelpInstructions = New System.Windows.Forms.MenuItem
		Me.mnuHelpSeparatorBar1 = New System.Windows.Forms.MenuItem
		Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
		Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgSave = New System.Windows.Forms.SaveFileDialog
		Me.ImageList1 = New System.Windows.Forms.ImageList(components)
		Me.ToolBar1 = New System.Windows.Forms.ToolBar
		Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
		Me.txtDummy = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'cmdPreviousSteps
		'
		Me.cmdPreviousSteps.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPreviousSteps.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPreviousSteps.Enabled = False
		Me.cmdPreviousSteps.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPreviousSteps.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPreviousSteps.Location = New System.Drawing.Point(190, 326)
		Me.cmdPreviousSteps.Name = "cmdPreviousSteps"
		Me.cmdPreviousSteps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPreviousSteps.Size = New System.Drawing.Size(68, 33)
		Me.cmdPreviousSteps.TabIndex = 19
		Me.cmdPreviousSteps.Text = "Previous Steps"
		'
		'_cmdColor8
		'
		Me._cmdColor8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor8.Location = New System.Drawing.Point(208, 199)
		Me._cmdColor8.Name = "_cmdColor8"
		Me._cmdColor8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor8.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor8.TabIndex = 18
		Me._cmdColor8.TabStop = False
		'
		'_cmdColor7
		'
		Me._cmdColor7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor7.Location = New System.Drawing.Point(162, 199)
		Me._cmdColor7.Name = "_cmdColor7"
		Me._cmdColor7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor7.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor7.TabIndex = 17
		Me._cmdColor7.TabStop = False
		'
		'_cmdColor6
		'
		Me._cmdColor6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor6.Location = New System.Drawing.Point(116, 199)
		Me._cmdColor6.Name = "_cmdColor6"
		Me._cmdColor6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor6.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor6.TabIndex = 16
		Me._cmdColor6.TabStop = False
		'
		'_cmdColor5
		'
		Me._cmdColor5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor5.Location = New System.Drawing.Point(208, 153)
		Me._cmdColor5.Name = "_cmdColor5"
		Me._cmdColor5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor5.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor5.TabIndex = 15
		Me._cmdColor5.TabStop = False
		'
		'_cmdColor4
		'
		Me._cmdColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor4.Location = New System.Drawing.Point(162, 153)
		Me._cmdColor4.Name = "_cmdColor4"
		Me._cmdColor4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor4.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor4.TabIndex = 14
		Me._cmdColor4.TabStop = False
		'
		'_cmdColor3
		'
		Me._cmdColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor3.Location = New System.Drawing.Point(116, 153)
		Me._cmdColor3.Name = "_cmdColor3"
		Me._cmdColor3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor3.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor3.TabIndex = 13
		Me._cmdColor3.TabStop = False
		'
		'_cmdColor2
		'
		Me._cmdColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor2.Location = New System.Drawing.Point(208, 107)
		Me._cmdColor2.Name = "_cmdColor2"
		Me._cmdColor2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor2.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor2.TabIndex = 12
		Me._cmdColor2.TabStop = False
		'
		'_cmdColor1
		'
		Me._cmdColor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor1.Location = New System.Drawing.Point(162, 107)
		Me._cmdColor1.Name = "_cmdColor1"
		Me._cmdColor1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor1.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor1.TabIndex = 11
		Me._cmdColor1.TabStop = False
		'
		'_cmdColor0
		'
		Me._cmdColor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._cmdColor0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdColor0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdColor0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdColor0.Location = New System.Drawing.Point(116, 107)
		Me._cmdColor0.Name = "_cmdColor0"
		Me._cmdColor0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdColor0.Size = New System.Drawing.Size(43, 43)
		Me._cmdColor0.TabIndex = 10
		Me._cmdColor0.TabStop = False
		'
		'txtSolution
		'
		Me.txtSolution.AcceptsReturn = True
		Me.txtSolution.AutoSize = False
		Me.txtSolution.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtSolution.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSolution.Enabled = False
		Me.txtSolution.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSolution.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSolution.Location = New System.Drawing.Point(62, 295)
		Me.txtSolution.MaxLength = 0
		Me.txtSolution.Name = "txtSolution"
		Me.txtSolution.ReadOnly = True
		Me.txtSolution.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSolution.Size = New System.Drawing.Size(251, 21)
		Me.txtSolution.TabIndex = 9
		Me.txtSolution.Text = ""
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.Enabled = False
		Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(264, 326)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(68, 33)
		Me.cmdClear.TabIndex = 8
		Me.cmdClear.Text = "Clear  Steps"
		'
		'cmdStepsToCompletion
		'
		Me.cmdStepsToCompletion.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStepsToCompletion.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStepsToCompletion.Enabled = False
		Me.cmdStepsToCompletion.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdStepsToCompletion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStepsToCompletion.Location = New System.Drawing.Point(116, 326)
		Me.cmdStepsToCompletion.Name = "cmdStepsToCompletion"
		Me.cmdStepsToCompletion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStepsToCompletion.Size = New System.Drawing.Size(68, 33)
		Me.cmdStepsToCompletion.TabIndex = 7
		Me.cmdStepsToCompletion.Text = "Steps To Completion"
		'
		'cmdOneStep
		'
		Me.cmdOneStep.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOneStep.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOneStep.Enabled = False
		Me.cmdOneStep.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOneStep.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOneStep.Location = New System.Drawing.Point(42, 326)
		Me.cmdOneStep.Name = "cmdOneStep"
		Me.cmdOneStep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOneStep.Size = New System.Drawing.Size(68, 33)
		Me.cmdOneStep.TabIndex = 6
		Me.cmdOneStep.Text = "One Step"
		'
		'fraSolution
		'
		Me.fraSolution.BackColor = System.Drawing.SystemColors.Control
		Me.fraSolution.Enabled = False
		Me.fraSolution.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSolution.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSolution.Location = New System.Drawing.Point(24, 274)
		Me.fraSolution.Name = "fraSolution"
		Me.fraSolution.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSolution.Size = New System.Drawing.Size(325, 99)
		Me.fraSolution.TabIndex = 20
		Me.fraSolution.TabStop = False
		Me.fraSolution.Text = "Solution Steps"
		'
		'Shape1
		'
		Me.Shape1.BackColor = System.Drawing.Color.Black
		Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.Location = New System.Drawing.Point(112, 103)
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Size = New System.Drawing.Size(142, 142)
		Me.Shape1.TabIndex = 24
		'
		'lblSouth
		'
		Me.lblSouth.BackColor = System.Drawing.SystemColors.Control
		Me.lblSouth.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblSouth.Font = New System.Drawing.Font("Times New Roman", 9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSouth.ForeColor = System.Drawing.Color.Blue
		Me.lblSouth.Location = New System.Drawing.Point(161, 250)
		Me.lblSouth.Name = "lblSouth"
		Me.lblSouth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSouth.Size = New System.Drawing.Size(44, 17)
		Me.lblSouth.TabIndex = 5
		Me.lblSouth.Text = "Bottom"
		Me.lblSouth.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblWest
		'
		Me.lblWest.BackColor = System.Drawing.SystemColors.Control
		Me.lblWest.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblWest.Font = New System.Drawing.Font("Times New Roman", 9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWest.ForeColor = System.Drawing.Color.Blue
		Me.lblWest.Location = New System.Drawing.Point(67, 165)
		Me.lblWest.Name = "lblWest"
		Me.lblWest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWest.Size = New System.Drawing.Size(34, 17)
		Me.lblWest.TabIndex = 4
		Me.lblWest.Text = "Left"
		Me.lblWest.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblEast
		'
		Me.lblEast.BackColor = System.Drawing.SystemColors.Control
		Me.lblEast.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblEast.Font = New System.Drawing.Font("Times New Roman", 9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEast.ForeColor = System.Drawing.Color.Blue
		Me.lblEast.Location = New System.Drawing.Point(262, 165)
		Me.lblEast.Name = "lblEast"
		Me.lblEast.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEast.Size = New System.Drawing.Size(34, 17)
		Me.lblEast.TabIndex = 3
		Me.lblEast.Text = "Right"
		'
		'lblNorth
		'
		Me.lblNorth.BackColor = System.Drawing.SystemColors.Control
		Me.lblNorth.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblNorth.Font = New System.Drawing.Font("Times New Roman", 9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNorth.ForeColor = System.Drawing.Color.Blue
		Me.lblNorth.Location = New System.Drawing.Point(167, 80)
		Me.lblNorth.Name = "lblNorth"
		Me.lblNorth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNorth.Size = New System.Drawing.Size(34, 17)
		Me.lblNorth.TabIndex = 2
		Me.lblNorth.Text = "Top"
		Me.lblNorth.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblMain
		'
		Me.lblMain.BackColor = System.Drawing.SystemColors.Control
		Me.lblMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMain.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMain.Location = New System.Drawing.Point(128, 49)
		Me.lblMain.Name = "lblMain"
		Me.lblMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMain.Size = New System.Drawing.Size(113, 29)
		Me.lblMain.TabIndex = 0
		Me.lblMain.Text = "Front Side"
		Me.lblMain.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuCube, Me.mnuSide, Me.mnuHelp})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNewConfiguration, Me.mnuFileOpenConfiguration, Me.mnuFileSaveConfiguration, Me.mnuFileSeparatorBar1, Me.mnuFileExit})
		Me.mnuFile.Text = "&File"
		'
		'mnuFileNewConfiguration
		'
		Me.mnuFileNewConfiguration.Index = 0
		Me.mnuFileNewConfiguration.Text = "&New Configuration"
		'
		'mnuFileOpenConfiguration
		'
		Me.mnuFileOpenConfiguration.Index = 1
		Me.mnuFileOpenConfiguration.Text = "&Open Configuration"
		'
		'mnuFileSaveConfiguration
		'
		Me.mnuFileSaveConfiguration.Index = 2
		Me.mnuFileSaveConfiguration.Text = "&Save Configuration"
		'
		'mnuFileSeparatorBar1
		'
		Me.mnuFileSeparatorBar1.Index = 3
		Me.mnuFileSeparatorBar1.Text = "-"
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Index = 4
		Me.mnuFileExit.Text = "E&xit"
		'
		'mnuCube
		'
		Me.mnuCube.Index = 1
		Me.mnuCube.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCubeSolve, Me.mnuCubeRotate, Me.mnuCubeDefine})
		Me.mnuCube.Text = "&Cube"
		'
		'mnuCubeSolve
		'
		Me.mnuCubeSolve.Index = 0
		Me.mnuCubeSolve.Text = "&Solve"
		'
		'mnuCubeRotate
		'
		Me.mnuCubeRotate.Index = 1
		Me.mnuCubeRotate.MdiList = True
		Me.mnuCubeRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCubeRotateLeft, Me.mnuCubeRotateRight, Me.mnuCubeRotateUp, Me.mnuCubeRotateDown})
		Me.mnuCubeRotate.Text = "&Rotate"
		'
		'mnuCubeRotateLeft
		'
		Me.mnuCubeRotateLeft.Index = 0
		Me.mnuCubeRotateLeft.Text = "&Left"
		'
		'mnuCubeRotateRight
		'
		Me.mnuCubeRotateRight.Index = 1
		Me.mnuCubeRotateRight.Text = "&Right"
		'
		'mnuCubeRotateUp
		'
		Me.mnuCubeRotateUp.Index = 2
		Me.mnuCubeRotateUp.Text = "&Up"
		'
		'mnuCubeRotateDown
		'
		Me.mnuCubeRotateDown.Index = 3
		Me.mnuCubeRotateDown.Text = "&Down"
		'
		'mnuCubeDefine
		'
		Me.mnuCubeDefine.Index = 2
		Me.mnuCubeDefine.Text = "&Define Colors"
		'
		'mnuSide
		'
		Me.mnuSide.Index = 2
		Me.mnuSide.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideShow, Me.mnuSideTurn})
		Me.mnuSide.Text = "&Side"
		'
		'mnuSideShow
		'
		Me.mnuSideShow.Index = 0
		Me.mnuSideShow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideShowTop, Me.mnuSideShowBottom, Me.mnuSideShowFront, Me.mnuSideShowBack, Me.mnuSideShowLeft, Me.mnuSideShowRight})
		Me.mnuSideShow.Text = "&Show"
		'
		'mnuSideShowTop
		'
		Me.mnuSideShowTop.Index = 0
		Me.mnuSideShowTop.Text = "&Top"
		'
		'mnuSideShowBottom
		'
		Me.mnuSideShowBottom.Index = 1
		Me.mnuSideShowBottom.Text = "&Bottom"
		'
		'mnuSideShowFront
		'
		Me.mnuSideShowFront.Index = 2
		Me.mnuSideShowFront.Text = "&Front"
		'
		'mnuSideShowBack
		'
		Me.mnuSideShowBack.Index = 3
		Me.mnuSideShowBack.Text = "B&ack"
		'
		'mnuSideShowLeft
		'
		Me.mnuSideShowLeft.Index = 4
		Me.mnuSideShowLeft.Text = "&Left"
		'
		'mnuSideShowRight
		'
		Me.mnuSideShowRight.Index = 5
		Me.mnuSideShowRight.Text = "&Right"
		'
		'mnuSideTurn
		'
		Me.mnuSideTurn.Index = 1
		Me.mnuSideTurn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnTop, Me.mnuSideTurnBottom, Me.mnuSideTurnFront, Me.mnuSideTurnBack, Me.mnuSideTurnLeft, Me.mnuSideTurnRight})
		Me.mnuSideTurn.Text = "&Turn"
		'
		'mnuSideTurnTop
		'
		Me.mnuSideTurnTop.Index = 0
		Me.mnuSideTurnTop.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnTopClockwise, Me.mnuSideTurnTopCounterclockwise, Me.mnuSideTurnTopTwice})
		Me.mnuSideTurnTop.Text = "&Top"
		'
		'mnuSideTurnTopClockwise
		'
		Me.mnuSideTurnTopClockwise.Index = 0
		Me.mnuSideTurnTopClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnTopCounterclockwise
		'
		Me.mnuSideTurnTopCounterclockwise.Index = 1
		Me.mnuSideTurnTopCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnTopTwice
		'
		Me.mnuSideTurnTopTwice.Index = 2
		Me.mnuSideTurnTopTwice.Text = "&Twice"
		'
		'mnuSideTurnBottom
		'
		Me.mnuSideTurnBottom.Index = 1
		Me.mnuSideTurnBottom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnBottomClockwise, Me.mnuSideTurnBottomCounterclockwise, Me.mnuSideTurnBottomTwice})
		Me.mnuSideTurnBottom.Text = "&Bottom"
		'
		'mnuSideTurnBottomClockwise
		'
		Me.mnuSideTurnBottomClockwise.Index = 0
		Me.mnuSideTurnBottomClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnBottomCounterclockwise
		'
		Me.mnuSideTurnBottomCounterclockwise.Index = 1
		Me.mnuSideTurnBottomCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnBottomTwice
		'
		Me.mnuSideTurnBottomTwice.Index = 2
		Me.mnuSideTurnBottomTwice.Text = "&Twice"
		'
		'mnuSideTurnFront
		'
		Me.mnuSideTurnFront.Index = 2
		Me.mnuSideTurnFront.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnFrontClockwise, Me.mnuSideTurnFrontCounterclockwise, Me.mnuSideTurnFrontTwice})
		Me.mnuSideTurnFront.Text = "&Front"
		'
		'mnuSideTurnFrontClockwise
		'
		Me.mnuSideTurnFrontClockwise.Index = 0
		Me.mnuSideTurnFrontClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnFrontCounterclockwise
		'
		Me.mnuSideTurnFrontCounterclockwise.Index = 1
		Me.mnuSideTurnFrontCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnFrontTwice
		'
		Me.mnuSideTurnFrontTwice.Index = 2
		Me.mnuSideTurnFrontTwice.Text = "&Twice"
		'
		'mnuSideTurnBack
		'
		Me.mnuSideTurnBack.Index = 3
		Me.mnuSideTurnBack.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnBackClockwise, Me.mnuSideTurnBackCounterclockwise, Me.mnuSideTurnBackTwice})
		Me.mnuSideTurnBack.Text = "B&ack"
		'
		'mnuSideTurnBackClockwise
		'
		Me.mnuSideTurnBackClockwise.Index = 0
		Me.mnuSideTurnBackClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnBackCounterclockwise
		'
		Me.mnuSideTurnBackCounterclockwise.Index = 1
		Me.mnuSideTurnBackCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnBackTwice
		'
		Me.mnuSideTurnBackTwice.Index = 2
		Me.mnuSideTurnBackTwice.Text = "&Twice"
		'
		'mnuSideTurnLeft
		'
		Me.mnuSideTurnLeft.Index = 4
		Me.mnuSideTurnLeft.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnLeftClockwise, Me.mnuSideTurnLeftCounterclockwise, Me.mnuSideTurnLeftTwice})
		Me.mnuSideTurnLeft.Text = "&Left"
		'
		'mnuSideTurnLeftClockwise
		'
		Me.mnuSideTurnLeftClockwise.Index = 0
		Me.mnuSideTurnLeftClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnLeftCounterclockwise
		'
		Me.mnuSideTurnLeftCounterclockwise.Index = 1
		Me.mnuSideTurnLeftCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnLeftTwice
		'
		Me.mnuSideTurnLeftTwice.Index = 2
		Me.mnuSideTurnLeftTwice.Text = "&Twice"
		'
		'mnuSideTurnRight
		'
		Me.mnuSideTurnRight.Index = 5
		Me.mnuSideTurnRight.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSideTurnRightClockwise, Me.mnuSideTurnRightCounterclockwise, Me.mnuSideTurnRightTwice})
		Me.mnuSideTurnRight.Text = "&Right"
		'
		'mnuSideTurnRightClockwise
		'
		Me.mnuSideTurnRightClockwise.Index = 0
		Me.mnuSideTurnRightClockwise.Text = "&Clockwise"
		'
		'mnuSideTurnRightCounterclockwise
		'
		Me.mnuSideTurnRightCounterclockwise.Index = 1
		Me.mnuSideTurnRightCounterclockwise.Text = "Co&unterclockwise"
		'
		'mnuSideTurnRightTwice
		'
		Me.mnuSideTurnRightTwice.Index = 2
		Me.mnuSideTurnRightTwice.Text = "&Twice"
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 3
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpInstructions, Me.mnuHelpSeparatorBar1, Me.mnuHelpAbout})
		Me.mnuHelp.Text = "&Help"
		'
		'mnuHelpInstructions
		'
		Me.mnuHelpInstructions.Index = 0
		Me.mnuHelpInstructions.Text = "&Instructions"
		'
		'mnuHelpSeparatorBar1
		'
		Me.mnuHelpSeparatorBar1.Index = 1
		Me.mnuHelpSeparatorBar1.Text = "-"
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Index = 2
		Me.mnuHelpAbout.Text = "&About Rubiks"
		'
		'ImageList1
		'
		Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth4Bit
		Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'ToolBar1
		'
		Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11})
		Me.ToolBar1.ButtonSize = New System.Drawing.Size(32, 32)
		Me.ToolBar1.DropDownArrows = True
		Me.ToolBar1.ImageList = Me.ImageList1
		Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar1.Name = "ToolBar1"
		Me.ToolBar1.ShowToolTips = True
		Me.ToolBar1.Size = New System.Drawing.Size(369, 44)
		Me.ToolBar1.TabIndex = 25
		'
		'ToolBarButton1
		'
		Me.ToolBarButton1.ImageIndex = 0
		Me.ToolBarButton1.ToolTipText = "Open Configuration"
		'
		'ToolBarButton2
		'
		Me.ToolBarButton2.ImageIndex = 1
		Me.ToolBarButton2.ToolTipText = "Save Configuration"
		'
		'ToolBarButton3
		'
		Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ToolBarButton4
		'
		Me.ToolBarButton4.ImageIndex = 2
		Me.ToolBarButton4.ToolTipText = "Show Top Side"
		'
		'ToolBarButton5
		'
		Me.ToolBarButton5.ImageIndex = 3
		Me.ToolBarButton5.ToolTipText = "Show Bottom Side"
		'
		'ToolBarButton6
		'
		Me.ToolBarButton6.ImageIndex = 4
		Me.ToolBarButton6.ToolTipText = "Show Front Side"
		'
		'ToolBarButton7
		'
		Me.ToolBarButton7.ImageIndex = 5
		Me.ToolBarButton7.ToolTipText = "Show Back Side"
		'
		'ToolBarButton8
		'
		Me.ToolBarButton8.ImageIndex = 6
		Me.ToolBarButton8.ToolTipText = "Show Left Side"
		'
		'ToolBarButton9
		'
		Me.ToolBarButton9.ImageIndex = 7
		Me.ToolBarButton9.ToolTipText = "Show Right Side"
		'
		'ToolBarButton10
		'
		Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ToolBarButton11
		'
		Me.ToolBarButton11.ImageIndex = 8
		Me.ToolBarButton11.ToolTipText = "Solve"
		'
		'txtDummy
		'
		Me.txtDummy.Location = New System.Drawing.Point(528, 96)
		Me.txtDummy.Name = "txtDummy"
		Me.txtDummy.TabIndex = 26
		Me.txtDummy.Text = "TextBox1"
		'
		'frmRubiks
		'
		Me.AcceptButton = Me.cmdOneStep
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(369, 379)
		Me.Controls.Add(Me.txtDummy)
		Me.Controls.Add(Me.ToolBar1)
		Me.Controls.Add(Me.cmdPreviousSteps)
		Me.Controls.Add(Me._cmdColor8)
		Me.Controls.Add(Me._cmdColor7)
		Me.Controls.Add(Me._cmdColor6)
		Me.Controls.Add(Me._cmdColor5)
		Me.Controls.Add(Me._cmdColor4)
		Me.Controls.Add(Me._cmdColor3)
		Me.Controls.Add(Me._cmdColor2)
		Me.Controls.Add(Me._cmdColor1)
		Me.Controls.Add(Me._cmdColor0)
		Me.Controls.Add(Me.txtSolution)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cmdStepsToCompletion)
		Me.Controls.Add(Me.cmdOneStep)
		Me.Controls.Add(Me.fraSolution)
		Me.Controls.Add(Me.Shape1)
		Me.Controls.Add(Me.lblSouth)
		Me.Controls.Add(Me.lblWest)
		Me.Controls.Add(Me.lblEast)
		Me.Controls.Add(Me.lblNorth)
		Me.Controls.Add(Me.lblMain)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 48)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.Name = "frmRubiks"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Rubiks"
		Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdPreviousSteps As System.Windows.Forms.Button
	Public WithEvents txtSolution As System.Windows.Forms.TextBox
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdStepsToCompletion As System.Windows.Forms.Button
	Public WithEvents cmdOneStep As System.Windows.Forms.Button
	Public WithEvents fraSolution As System.Windows.Forms.GroupBox
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Public WithEvents lblSouth As System.Windows.Forms.Label
	Public WithEvents lblWest As System.Windows.Forms.Label
	Public WithEvents lblEast As System.Windows.Forms.Label
	Public WithEvents lblNorth As System.Windows.Forms.Label
	Public WithEvents lblMain As System.Windows.Forms.Label
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Public WithEvents mnuFileNewConfiguration As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileOpenConfiguration As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileSaveConfiguration As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileSeparatorBar1 As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileExit As System.Windows.Forms.MenuItem
	Public WithEvents mnuFile As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeSolve As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeRotateLeft As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeRotateRight As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeRotateUp As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeRotateDown As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeRotate As System.Windows.Forms.MenuItem
	Public WithEvents mnuCubeDefine As System.Windows.Forms.MenuItem
	Public WithEvents mnuCube As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowTop As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowBottom As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowFront As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowBack As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowLeft As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShowRight As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideShow As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnTopClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnTopCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnTopTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnTop As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBottomClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBottomCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBottomTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBottom As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnFrontClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnFrontCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnFrontTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnFront As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBackClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBackCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBackTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnBack As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnLeftClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnLeftCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnLeftTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnLeft As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnRightClockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnRightCounterclockwise As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnRightTwice As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurnRight As System.Windows.Forms.MenuItem
	Public WithEvents mnuSideTurn As System.Windows.Forms.MenuItem
	Public WithEvents mnuSide As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpInstructions As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpSeparatorBar1 As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
	Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents _cmdColor8 As System.Windows.Forms.Button
	Public WithEvents _cmdColor7 As System.Windows.Forms.Button
	Public WithEvents _cmdColor6 As System.Windows.Forms.Button
	Public WithEvents _cmdColor5 As System.Windows.Forms.Button
	Public WithEvents _cmdColor4 As System.Windows.Forms.Button
	Public WithEvents _cmdColor3 As System.Windows.Forms.Button
	Public WithEvents _cmdColor2 As System.Windows.Forms.Button
	Public WithEvents _cmdColor1 As System.Windows.Forms.Button
	Public WithEvents _cmdColor0 As System.Windows.Forms.Button
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
	Friend WithEvents txtDummy As System.Windows.Forms.TextBox
#End Region
End Class

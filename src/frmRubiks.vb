Imports Microsoft.Win32

Partial Public Class frmRubiks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed by the colour index stored on each square. The entries are OLE colour values, saved
    ''' to the registry as ColorValue1 to ColorValue6.
    ''' </summary>
    Dim m_lngColor() As Integer
    ''' <summary>
    ''' Indexed by the same step codes the solver returns and DoMove switches on.
    ''' </summary>
    Dim m_strStepText() As String
    Dim m_intCurrSide As Short 'This variable will keep track of which side is currently facing front.
    Dim m_cubRubiks As clsCube
    Dim m_slvMySolver As clsSolver
    Dim m_strInstallPath As String
    Dim m_strAppDataPath As String
    Dim m_strOpenSavePath As String
    Dim m_strInstructionFile As String
    ''' <summary>
    ''' Set only by SolutionMode and SetupMode. Open and New call ClearSteps first when it is True.
    ''' </summary>
    Dim m_blnInSolutionMode As Boolean

    Const m_strInstructionFileName As String = "Instructions.rtf"
    ''' <summary>
    ''' Index n holds _cmdColor n. From the designer positions, 0 to 2 form the top row, 3 to 5 the
    ''' middle row and 6 to 8 the bottom row, left to right.
    ''' </summary>
    Dim m_ButtonArray() As Button

    ''' <summary>
    ''' Windows Forms and the file dialogs need a single-threaded apartment.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmRubiks())
    End Sub

    Public Sub New()
        InitializeComponent()
        ' This must follow InitializeComponent because it stores references to the designer's
        ' buttons. It must also run before Load, which uses the arrays sized here.
        InitializeForm()
        ' Define Colors is wired here rather than by a Handles clause. Adding Handles as well
        ' would run its handler twice per click.
        AddHandler mnuCubeDefine.Click, AddressOf mnuCubeDefine_Click
    End Sub

    ''' <summary>
    ''' This returns the form to setup mode and discards the solver's steps.
    ''' </summary>
    Private Sub ClearSteps()
        'The User has chosen to abandon a solution
        Call SetupMode()
        cmdPreviousSteps.Enabled = False
        cmdClear.Enabled = False
        Call m_slvMySolver.ClearSolution()
        fraSolution.Enabled = False 'Note this hides the entire group - not just the text box
    End Sub

    ''' <summary>
    ''' Face codes turn one side in place. The four CUBE codes turn the whole cube, which changes
    ''' what every side holds. A code matching no case changes nothing but still refreshes.
    ''' </summary>
    Private Sub DoMove(ByVal intStep As Integer)

        'Perform the move indicated by the passed step index using the
        'cube object to make the appropriate signle side rotation
        'or by rotating the entire cube.

        Select Case intStep
            Case TOP_CLOCKWISE
                Call m_cubRubiks.Item(TOP_SIDE).RotateClockwise()
            Case TOP_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(TOP_SIDE).RotateCounterclockwise()
            Case TOP_DOUBLE_TURN
                Call m_cubRubiks.Item(TOP_SIDE).RotateDouble()
            Case BOTTOM_CLOCKWISE
                Call m_cubRubiks.Item(BOTTOM_SIDE).RotateClockwise()
            Case BOTTOM_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(BOTTOM_SIDE).RotateCounterclockwise()
            Case BOTTOM_DOUBLE_TURN
                Call m_cubRubiks.Item(BOTTOM_SIDE).RotateDouble()
            Case FRONT_CLOCKWISE
                Call m_cubRubiks.Item(FRONT_SIDE).RotateClockwise()
            Case FRONT_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(FRONT_SIDE).RotateCounterclockwise()
            Case FRONT_DOUBLE_TURN
                Call m_cubRubiks.Item(FRONT_SIDE).RotateDouble()
            Case BACK_CLOCKWISE
                Call m_cubRubiks.Item(BACK_SIDE).RotateClockwise()
            Case BACK_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(BACK_SIDE).RotateCounterclockwise()
            Case BACK_DOUBLE_TURN
                Call m_cubRubiks.Item(BACK_SIDE).RotateDouble()
            Case LEFT_CLOCKWISE
                Call m_cubRubiks.Item(LEFT_SIDE).RotateClockwise()
            Case LEFT_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(LEFT_SIDE).RotateCounterclockwise()
            Case LEFT_DOUBLE_TURN
                Call m_cubRubiks.Item(LEFT_SIDE).RotateDouble()
            Case RIGHT_CLOCKWISE
                Call m_cubRubiks.Item(RIGHT_SIDE).RotateClockwise()
            Case RIGHT_COUNTER_CLOCKWISE
                Call m_cubRubiks.Item(RIGHT_SIDE).RotateCounterclockwise()
            Case RIGHT_DOUBLE_TURN
                Call m_cubRubiks.Item(RIGHT_SIDE).RotateDouble()
            Case CUBE_UP
                Call m_cubRubiks.RotateUp()
            Case CUBE_DOWN
                Call m_cubRubiks.RotateDown()
            Case CUBE_LEFT
                Call m_cubRubiks.RotateLeft()
            Case CUBE_RIGHT
                Call m_cubRubiks.RotateRight()
        End Select

        'Refresh the screen and focus
        Call RefreshForm()
    End Sub

    ''' <summary>
    ''' A missing key gives the default. A missing value within the key also gives the default,
    ''' through GetValue.
    ''' </summary>
    Private Function GetColorSetting(ByVal name As String, ByVal defaultValue As Integer) As Integer
        'This function reads the value of the coolor stored in the registry for this app.
        Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(REGISTRY_COLOR_KEY)
        If regKey Is Nothing Then
            Return defaultValue
        Else
            GetColorSetting = CType(regKey.GetValue(name, defaultValue), Integer)
            regKey.Close()
        End If
    End Function

    Private Function GetSetting(ByVal name As String, ByVal defaultValue As String) As String
        'This function reads the value of the specified register entry for this app.
        Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(REGISTRY_RUBIKS_KEY)

        If regKey Is Nothing Then
            Return defaultValue
        Else
            GetSetting = CType(regKey.GetValue(name, defaultValue), String)
            regKey.Close()
        End If
    End Function

    Private Sub InitializeForm()

        ' ReDim takes the upper bound, so each array holds its max index plus one entries.
        ReDim m_lngColor(MAX_COLOR_INDEX)
        ReDim m_strStepText(MAX_STEP_INDEX)
        ReDim m_ButtonArray(MAX_SQUARE_INDEX)

        'Create an array that will reference the buttons
        'This allows for easy referencing because the buttons
        'no longer have an index
        m_ButtonArray(0) = _cmdColor0
        m_ButtonArray(1) = _cmdColor1
        m_ButtonArray(2) = _cmdColor2
        m_ButtonArray(3) = _cmdColor3
        m_ButtonArray(4) = _cmdColor4
        m_ButtonArray(5) = _cmdColor5
        m_ButtonArray(6) = _cmdColor6
        m_ButtonArray(7) = _cmdColor7
        m_ButtonArray(8) = _cmdColor8

    End Sub

    ''' <summary>
    ''' The file holds one Int16 colour index per square, side by side and square by square, for
    ''' MAX_SIDE_INDEX + 1 sides of MAX_SQUARE_INDEX + 1 squares. This is the same order
    ''' SaveConfiguration writes.
    ''' </summary>
    Private Sub OpenConfiguration()

        Dim L_binReader As System.IO.BinaryReader
        Dim L_fsMyStream As System.IO.FileStream
        Dim L_intSide, L_intSquare, L_intColorIndex As Short
        Dim L_strFileToOpen, L_strFileName As String
        Dim L_lngBackslashIndex As Integer

        dlgOpen.FileName = ""
        dlgOpen.Filter = "Cube File (*.cub)|*.cub"

        If System.IO.Directory.Exists(m_strOpenSavePath) Then
            dlgOpen.InitialDirectory = m_strOpenSavePath
        Else
            dlgOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End If

        dlgOpen.Title = "Open Configuration"
        dlgOpen.DefaultExt = "cub"
        dlgOpen.CheckFileExists = True
        dlgOpen.ReadOnlyChecked = True

        If dlgOpen.ShowDialog() = DialogResult.OK Then
            L_strFileToOpen = dlgOpen.FileName
            'Split File located in L_strFileToOpen into file name and folder path
            L_strFileName = L_strFileToOpen.Substring(L_strFileToOpen.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
            ' For "C:\Cubes\a.cub", the name is "a.cub" and the index is 14 - 5 - 1 = 8, which
            ' gives the folder "C:\Cubes".
            L_lngBackslashIndex = L_strFileToOpen.Length - L_strFileName.Length - 1
            m_strOpenSavePath = L_strFileToOpen.Substring(0, L_lngBackslashIndex)

            ' The old solution is dropped before new colours are loaded, so no steps remain that
            ' were computed for the previous layout.
            If m_blnInSolutionMode Then Call ClearSteps()

            'Create presentation stream and reader for color configuration file
            L_fsMyStream = New System.IO.FileStream(L_strFileToOpen, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            L_binReader = New System.IO.BinaryReader(L_fsMyStream)

            ' The squares are read into a new cube, which replaces the shown one only once every
            ' code has been read and names a colour. A short file (EndOfStreamException) or a code
            ' outside the colours leaves the cube as it was.
            Dim L_cubRead As New clsCube()
            Try
                'Read the entire configuration file and save color
                'configuration into cube object defined on current side
                For L_intSide = 0 To MAX_SIDE_INDEX
                    For L_intSquare = 0 To MAX_SQUARE_INDEX
                        L_intColorIndex = L_binReader.ReadInt16()
                        If L_intColorIndex < 0 Or L_intColorIndex > MAX_COLOR_INDEX Then Throw New System.IO.InvalidDataException()
                        L_cubRead.Item(L_intSide).Item(L_intSquare).ColorIndex = L_intColorIndex
                    Next L_intSquare
                Next L_intSide
                m_cubRubiks = L_cubRead
            Catch ex As Exception
                Call MessageBox.Show("Invalid Cube File", "Rubiks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                'Close file
                L_fsMyStream.Close()  'Close output stream
                L_binReader.Close()  'Close file
            End Try

            Call RefreshForm()
        End If
    End Sub

    Private Sub RefreshForm()
        Dim L_intSquare As Short

        'This routine assigns the color background
        'of the squares based on the color index
        'stored in the cube definition
        For L_intSquare = 0 To MAX_SQUARE_INDEX
            ' Tag keeps the square's colour index, and BackColor is looked up from it in
            ' m_lngColor. The value is passed through FromOle because m_lngColor holds OLE colour
            ' values, not ARGB.
            m_ButtonArray(L_intSquare).Tag = m_cubRubiks(m_intCurrSide).Item(L_intSquare).ColorIndex
            m_ButtonArray(L_intSquare).BackColor = System.Drawing.ColorTranslator.FromOle(m_lngColor(m_ButtonArray(L_intSquare).Tag))
        Next

        'Change the name of the front side
        lblMain.Text = m_cubRubiks.Item(m_intCurrSide).MainLabel
        lblNorth.Text = m_cubRubiks.Item(m_intCurrSide).NorthLabel
        lblWest.Text = m_cubRubiks.Item(m_intCurrSide).WestLabel
        lblEast.Text = m_cubRubiks.Item(m_intCurrSide).EastLabel
        lblSouth.Text = m_cubRubiks.Item(m_intCurrSide).SouthLabel

        'Return focus to hidden text box so that
        txtDummy.Focus()

    End Sub

    Private Sub SaveColorSetting(ByVal name As String, ByVal value As Integer)
        'This subroutine writes the value of the color to the registry
        Dim regKey As RegistryKey

        ' CreateSubKey opens the key writable, creating it if it does not exist.
        regKey = Registry.CurrentUser.CreateSubKey(REGISTRY_COLOR_KEY)

        If regKey IsNot Nothing Then
            regKey.SetValue(name, value)
        End If

    End Sub

    ''' <summary>
    ''' Without strPath, the user picks the file and the chosen folder becomes m_strOpenSavePath.
    ''' With strPath, no dialog is shown, the folder is created if needed, and m_strOpenSavePath is
    ''' left unchanged.
    ''' </summary>
    Private Sub SaveConfiguration(ByVal strDefaultFileName As String, Optional ByVal strPath As String = Nothing)

        Dim L_fsMyStream As System.IO.FileStream
        Dim L_binWriter As System.IO.BinaryWriter
        Dim L_intSide, L_intSquare, L_intColorIndex As Short
        Dim L_strFileToSave, L_strFileName As String
        Dim L_blnContinue As Boolean = False
        Dim L_lngBackslashIndex As Integer

        If strPath Is Nothing Then
            'If not path is passed to this function then
            'prompt the user for a place to save
            '(It is assumed the the passed strDefaultFileName
            'is just the actual filename.)
            dlgSave.FileName = strDefaultFileName
            dlgSave.Filter = "Cube File (*.cub)|*.cub"

            If System.IO.Directory.Exists(m_strOpenSavePath) Then
                dlgSave.InitialDirectory = m_strOpenSavePath
            Else
                dlgSave.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If

            dlgSave.Title = "Save Configuration"
            dlgSave.DefaultExt = "cub"
            dlgSave.OverwritePrompt = True

            If dlgSave.ShowDialog() = DialogResult.OK Then
                L_blnContinue = True
                L_strFileToSave = dlgSave.FileName
                'Split File located in L_strFileToOpen into file name and folder path
                L_strFileName = L_strFileToSave.Substring(L_strFileToSave.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
                L_lngBackslashIndex = L_strFileToSave.Length - L_strFileName.Length - 1
                m_strOpenSavePath = L_strFileToSave.Substring(0, L_lngBackslashIndex)
            End If
        Else
            L_blnContinue = True
            'If a path name is passed to this function the script
            'end any file or folder names included in the 
            'strDefaultFileName parameter as the the file name
            L_strFileToSave = strPath & "\" & strDefaultFileName
            'Document path to save file if it does not already exist
            If Not System.IO.Directory.Exists(strPath) Then
                'Create folder to store the document
                System.IO.Directory.CreateDirectory(strPath)
            End If
        End If

        If L_blnContinue Then
            'Create presentation stream and writer for color configuration file
            L_fsMyStream = New System.IO.FileStream(L_strFileToSave, System.IO.FileMode.Create)
            L_binWriter = New System.IO.BinaryWriter(L_fsMyStream)

            'Write the color configuration into the stream
            For L_intSide = 0 To MAX_SIDE_INDEX
                For L_intSquare = 0 To MAX_SQUARE_INDEX
                    L_intColorIndex = m_cubRubiks.Item(L_intSide).Item(L_intSquare).ColorIndex
                    L_binWriter.Write(L_intColorIndex)
                Next L_intSquare
            Next L_intSide

            'Close stream
            L_binWriter.Close()
            L_fsMyStream.Close()  'Close file
        End If

    End Sub

    Private Sub SaveSetting(ByVal name As String, ByVal value As String)
        'This subroutine writes the setting to the registry entry for this app.
        Dim regKey As RegistryKey

        regKey = Registry.CurrentUser.CreateSubKey(REGISTRY_RUBIKS_KEY)

        If regKey IsNot Nothing Then
            regKey.SetValue(name, value)
        End If

    End Sub

    Private Sub SetupMode()
        Dim intButton As Short

        m_blnInSolutionMode = False

        For intButton = 0 To MAX_SQUARE_INDEX
            m_ButtonArray(intButton).Enabled = True
            ToolTip1.SetToolTip(m_ButtonArray(intButton), "Click to change color")
        Next

        'Make several of the original menu entries valid.
        mnuCubeSolve.Enabled = True
        mnuCubeRotate.Enabled = True
        mnuSideTurn.Enabled = True

        'Make all of the soltion processing objects invalid
        cmdOneStep.Enabled = False
        cmdStepsToCompletion.Enabled = False
        txtSolution.Enabled = False
        txtSolution.BackColor = System.Drawing.SystemColors.InactiveBorder

        ' This is a zero-based position among the 11 toolbar buttons, separators included, so 10
        ' is ToolBarButton11, Solve.
        ToolBar1.Buttons(10).Enabled = True

        'Blank the solution
        txtSolution.Text = ""

        'Return focus to hidden text box so that
        txtDummy.Focus()

    End Sub

    Private Sub ShowBackSide()

        'This routine will change the buttons
        'according to the selected back side.

        m_intCurrSide = BACK_SIDE
        Call RefreshForm()

    End Sub

    Private Sub ShowBottomSide()

        'This routine will change the buttons
        'according to the selected bottom side.

        m_intCurrSide = BOTTOM_SIDE
        Call RefreshForm()

    End Sub

    Private Sub ShowFrontSide()

        'This routine will change the buttons
        'according to the selected front side.

        m_intCurrSide = FRONT_SIDE
        Call RefreshForm()

    End Sub

    Private Sub ShowLeftSide()

        'This routine will change the buttons
        'according to the selected left side.

        m_intCurrSide = LEFT_SIDE
        Call RefreshForm()

    End Sub

    Private Sub ShowRightSide()

        'This routine will change the buttons
        'according to the selected right side.

        m_intCurrSide = RIGHT_SIDE
        Call RefreshForm()

    End Sub

    Private Sub ShowTopSide()

        'This routine will change the buttons
        'according to the selected top side.

        m_intCurrSide = TOP_SIDE
        Call RefreshForm()

    End Sub

    ''' <summary>
    ''' The squares, Solve, Rotate and Turn are disabled so that the cube changes only through the
    ''' listed steps while a solution is active.
    ''' </summary>
    Private Sub SolutionMode()
        Dim intButton As Short

        m_blnInSolutionMode = True

        For intButton = 0 To MAX_SQUARE_INDEX
            m_ButtonArray(intButton).Enabled = False
            ToolTip1.SetToolTip(m_ButtonArray(intButton), "Click to change color")
        Next

        'Since the cube will be solved according to individual side definitions
        'change all references to sides to reflect the top or front right now.

        'Make all of the original menu entries invalid
        mnuCubeSolve.Enabled = False
        mnuCubeRotate.Enabled = False
        mnuSideTurn.Enabled = False

        'Make all of the soltion processing objects valid
        cmdOneStep.Enabled = True
        cmdStepsToCompletion.Enabled = True
        cmdPreviousSteps.PerformClick()
        cmdClear.Enabled = True
        fraSolution.Enabled = True 'Note this shows the entire group - not just the text box
        txtSolution.Enabled = True
        txtSolution.BackColor = System.Drawing.SystemColors.Window

        ToolBar1.Buttons(10).Enabled = False

    End Sub

    ''' <summary>
    ''' Before solving, the current layout is written as SaveLast.cub in the per-user application
    ''' data folder, which is created if missing.
    ''' </summary>
    Private Sub Solve()

        cmdPreviousSteps.Enabled = False

        If m_strAppDataPath.Length > 0 Then
            'Save the current cube configuration in SaveLast.cub
            'in case the intent is to restore from that file.
            Call SaveConfiguration("SaveLast.cub", m_strAppDataPath)
        End If

        'Evaluate the cube for solution
        If Not m_slvMySolver.Solve(m_cubRubiks) Then
            'Cube is configured incorrectly - no solution can be determined.
            Call MessageBox.Show("Invalid Cube Configuration", "Rubiks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_slvMySolver.ClearSolution()
        Else
            ' An empty step list straight after a successful Solve means the cube is already
            ' complete.
            If m_slvMySolver.EndOfFile() Then
                'The cube is already solved - can't return to random configuration because number of possible
                'permutations is too high.
                Call MessageBox.Show("Cube is already complete", "Rubiks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Call SolutionMode()
            End If
        End If

        'Return focus to hidden text box so that
        txtDummy.Focus()
    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Call ClearSteps()
    End Sub

    ''' <summary>
    ''' The clicked button's slot in m_ButtonArray is the square, and its Tag the colour index.
    ''' </summary>
    Private Sub cmdColorMouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim frmMyDialog As frmPickColor
        Dim intColor As Short

        frmMyDialog = New frmPickColor()
        For intColor = 0 To MAX_COLOR_INDEX
            frmMyDialog(intColor) = m_lngColor(intColor)
        Next intColor
        frmMyDialog.Index = eventSender.Tag

        If frmMyDialog.ShowDialog() = DialogResult.OK Then
            m_cubRubiks.Item(m_intCurrSide).Item(Array.IndexOf(m_ButtonArray, eventSender)).ColorIndex = frmMyDialog.Index
            Call RefreshForm()
        End If
        frmMyDialog.Dispose()
    End Sub

    ''' <summary>
    ''' CurrentStep is read before MoveNext because MoveNext advances past that step. The captured
    ''' code is used both for the text and for the move.
    ''' </summary>
    Private Sub cmdOneStep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOneStep.Click

        Dim L_intStepIndex As Integer

        If m_slvMySolver.EndOfFile() Then
            'The cube is already complete and no solution
            'will be offered.
            Call SetupMode()
        Else
            'Display the next step to the user
            L_intStepIndex = m_slvMySolver.CurrentStep
            m_slvMySolver.MoveNext()
            'Provide instruction to perform next step
            txtSolution.Text = m_strStepText(L_intStepIndex)

            'Perform next step to show effect of the step to the user
            'perform the step.
            Call DoMove(L_intStepIndex)

            'Allow the user to back up
            cmdPreviousSteps.Enabled = True
            ' After the last step has been applied, only Previous Steps and Clear are left
            ' meaningful.
            If m_slvMySolver.EndOfFile() Then
                'The last step has been reached
                cmdStepsToCompletion.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' The walk stops at the saved index, so the solver ends where it started and no bookmark is
    ''' needed. If the saved index is never reached, the loop stops at the end of the steps and the
    ''' cursor stays there.
    ''' </summary>
    Private Sub cmdPreviousSteps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPreviousSteps.Click
        Dim L_frmSteps As frmSolutionSteps, L_intIndex, L_intCurrStep As Integer
        Dim L_strSteps As String

        L_frmSteps = New frmSolutionSteps
        L_strSteps = ""

        'Get the current index
        L_intIndex = m_slvMySolver.Index
        'Move back to the first step
        Call m_slvMySolver.MoveFirst()

        'Obtain the instruction text for all of the steps up to the point
        'where the user is currently
        Do While (Not m_slvMySolver.EndOfFile()) And (Not m_slvMySolver.Index = L_intIndex)
            L_intCurrStep = m_slvMySolver.CurrentStep
            If L_strSteps = "" Then
                L_strSteps = m_strStepText(L_intCurrStep)
            Else
                L_strSteps = L_strSteps & Environment.NewLine & m_strStepText(L_intCurrStep)
            End If
            m_slvMySolver.MoveNext()
        Loop

        'Display the results in the steps form
        L_frmSteps.Steps = L_strSteps
        L_frmSteps.Text = "Previous Steps"
        L_frmSteps.ShowDialog()
        L_frmSteps.Dispose()

        'Set the focus so that an enter does not cause reinvocation
        'of the one step button
        cmdOneStep.Focus()

    End Sub

    ''' <summary>
    ''' Walking to the end moves the solver's cursor. The bookmark puts it back so the next One Step
    ''' continues from where the user was.
    ''' </summary>
    Private Sub cmdStepsToCompletion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStepsToCompletion.Click
        Dim L_frmSteps As frmSolutionSteps, L_intStepIndex As Integer
        Dim L_strSteps As String

        L_frmSteps = New frmSolutionSteps()

        'Note the current location in the solution to ensure return
        Call m_slvMySolver.SaveBookMark()

        L_strSteps = ""

        Do While Not m_slvMySolver.EndOfFile()
            L_intStepIndex = m_slvMySolver.CurrentStep
            If L_strSteps = "" Then
                L_strSteps = m_strStepText(L_intStepIndex)
            Else
                L_strSteps = L_strSteps & Environment.NewLine & m_strStepText(L_intStepIndex)
            End If
            m_slvMySolver.MoveNext()
        Loop

        'Return to the current location
        Call m_slvMySolver.RestoreBookMark()

        'Display results in the steps form
        L_frmSteps.Steps = L_strSteps
        L_frmSteps.Text = "Steps to Completion"
        L_frmSteps.ShowDialog()
        L_frmSteps.Dispose()

        'Set the focus so that an enter does not cause reinvocation
        'of the one step button.
        cmdOneStep.Focus()
    End Sub

    ''' <summary>
    ''' Every time the window is activated, focus goes back to the hidden box.
    ''' </summary>
    Private Sub frmRubiks_Activated( _
        ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Activated

        'Return focus to hidden text box so that
        txtDummy.Focus()

    End Sub

    ''' <summary>
    ''' Old colours found under "VB and VBA Program Settings\Rubiks\Colors" are read once and that
    ''' whole tree is then deleted. They reach the current key only when frmRubiks_Closed writes
    ''' them. blnOldSavesMissing is True when no old colours were read, and only then are the current
    ''' key or the built-in defaults used.
    ''' </summary>
    Private Sub frmRubiks_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Note the color strings below are in OLE color value format,
        'NOT RGB color format

        Dim lngOldColor(MAX_COLOR_INDEX) As Integer
        Dim blnOldSavesMissing As Boolean = False
        Dim intButton As Short
        Dim L_RegKey, L_RegColorKey As RegistryKey
        Dim L_strOldKeyString As String

        'Check for prior version settings
        L_strOldKeyString = "Software\VB and VBA Program Settings\Rubiks"

        L_RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(L_strOldKeyString)

        If L_RegKey IsNot Nothing Then
            L_RegColorKey = L_RegKey.OpenSubKey("Colors")

            If L_RegColorKey IsNot Nothing Then
                'Obtain the old color settings
                lngOldColor(COLOR1) = CInt(L_RegColorKey.GetValue("Color1", COLOR_VALUE1))
                lngOldColor(COLOR2) = CInt(L_RegColorKey.GetValue("Color2", COLOR_VALUE2))
                lngOldColor(COLOR3) = CInt(L_RegColorKey.GetValue("Color3", COLOR_VALUE3))
                lngOldColor(COLOR4) = CInt(L_RegColorKey.GetValue("Color4", COLOR_VALUE4))
                lngOldColor(COLOR5) = CInt(L_RegColorKey.GetValue("Color5", COLOR_VALUE5))
                lngOldColor(COLOR6) = CInt(L_RegColorKey.GetValue("Color6", COLOR_VALUE6))

                ' Each ColorValueN falls back to the older ColorN entry, which in turn falls back
                ' to the built-in COLOR_VALUEn.
                m_lngColor(COLOR1) = CInt(L_RegColorKey.GetValue("ColorValue1", lngOldColor(COLOR1)))
                m_lngColor(COLOR2) = CInt(L_RegColorKey.GetValue("ColorValue2", lngOldColor(COLOR2)))
                m_lngColor(COLOR3) = CInt(L_RegColorKey.GetValue("ColorValue3", lngOldColor(COLOR3)))
                m_lngColor(COLOR4) = CInt(L_RegColorKey.GetValue("ColorValue4", lngOldColor(COLOR4)))
                m_lngColor(COLOR5) = CInt(L_RegColorKey.GetValue("ColorValue5", lngOldColor(COLOR5)))
                m_lngColor(COLOR6) = CInt(L_RegColorKey.GetValue("ColorValue6", lngOldColor(COLOR6)))
            Else
                'Obtain default color settings
                blnOldSavesMissing = True
            End If

            'Now erase the old registry subkey and tree
            L_RegKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings", True)

            'Delete the subkey Rubiks and all of its subkeys
            If L_RegKey IsNot Nothing Then
                ' Deleting the tree means the migration branch runs on the first start after the
                ' old key exists and never again.
                L_RegKey.DeleteSubKeyTree("Rubiks")
            End If
        Else
            'Obtain default color settings
            blnOldSavesMissing = True
        End If

        If blnOldSavesMissing Then
            'Obtain default color settings
            m_lngColor(COLOR1) = GetColorSetting("ColorValue1", COLOR_VALUE1)
            m_lngColor(COLOR2) = GetColorSetting("ColorValue2", COLOR_VALUE2)
            m_lngColor(COLOR3) = GetColorSetting("ColorValue3", COLOR_VALUE3)
            m_lngColor(COLOR4) = GetColorSetting("ColorValue4", COLOR_VALUE4)
            m_lngColor(COLOR5) = GetColorSetting("ColorValue5", COLOR_VALUE5)
            m_lngColor(COLOR6) = GetColorSetting("ColorValue6", COLOR_VALUE6)
        End If


        'Setup step text.
        m_strStepText(TOP_CLOCKWISE) = "Turn top side clockwise"
        m_strStepText(TOP_COUNTER_CLOCKWISE) = "Turn top side counterclockwise"
        m_strStepText(TOP_DOUBLE_TURN) = "Turn top side twice"
        m_strStepText(BOTTOM_CLOCKWISE) = "Turn bottom side clockwise"
        m_strStepText(BOTTOM_COUNTER_CLOCKWISE) = "Turn bottom side counterclockwise"
        m_strStepText(BOTTOM_DOUBLE_TURN) = "Turn bottom side twice"
        m_strStepText(FRONT_CLOCKWISE) = "Turn front side clockwise"
        m_strStepText(FRONT_COUNTER_CLOCKWISE) = "Turn front side counterclockwise"
        m_strStepText(FRONT_DOUBLE_TURN) = "Turn front side twice"
        m_strStepText(BACK_CLOCKWISE) = "Turn back side clockwise"
        m_strStepText(BACK_COUNTER_CLOCKWISE) = "Turn back side counterclockwise"
        m_strStepText(BACK_DOUBLE_TURN) = "Turn back side twice"
        m_strStepText(LEFT_CLOCKWISE) = "Turn left side clockwise"
        m_strStepText(LEFT_COUNTER_CLOCKWISE) = "Turn left side counterclockwise"
        m_strStepText(LEFT_DOUBLE_TURN) = "Turn left side twice"
        m_strStepText(RIGHT_CLOCKWISE) = "Turn right side clockwise"
        m_strStepText(RIGHT_COUNTER_CLOCKWISE) = "Turn right side counterclockwise"
        m_strStepText(RIGHT_DOUBLE_TURN) = "Turn right side twice"
        m_strStepText(CUBE_UP) = "Rotate cube up (front side becomes top side)"
        m_strStepText(CUBE_DOWN) = "Rotate cube down (front side becomes bottom side)"
        m_strStepText(CUBE_LEFT) = "Rotate cube left (front side becomes left side)"
        m_strStepText(CUBE_RIGHT) = "Rotate cube right (front side becomes right side)"

        'Initially set the current side to the front side
        m_intCurrSide = FRONT_SIDE
        'Create cube object
        m_cubRubiks = New clsCube()
        'Create solver object
        m_slvMySolver = New clsSolver()

        'Populate the color array on form initialization
        For intButton = 0 To MAX_SQUARE_INDEX
            ' m_cubRubiks must already exist here, and m_ButtonArray and m_lngColor must already
            ' be sized by InitializeForm.
            m_ButtonArray(intButton).Tag = m_cubRubiks.Item(m_intCurrSide).Item(intButton).ColorIndex
            m_ButtonArray(intButton).BackColor = System.Drawing.ColorTranslator.FromOle(m_lngColor(m_ButtonArray(intButton).Tag))
            ToolTip1.SetToolTip(m_ButtonArray(intButton), "Click to change color")
            'Allow cmdColor to catch a mouse click
            AddHandler m_ButtonArray(intButton).MouseDown, AddressOf cmdColorMouseDown
        Next

        'Note current directory as startup directory
        m_strInstallPath = Environment.CurrentDirectory
        'Obtain the app data path for the current user
        m_strAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Ralvivia Solutions\Rubiks"

        'For initial startup set open to the user profile's "my documents"" folder
        'This may be changed in the change configuration
        m_strOpenSavePath = GetSetting("OpenSavePath", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))

        'Center the form on the screen
        Me.Location = New Point(CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2), CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2))

        'Get full path for instruction file
        m_strInstructionFile = m_strInstallPath & "\Instructions.rtf"

        ' This opens the file only to test that it can be read. Any failure disables the
        ' Instructions menu for the whole session, because the test is not repeated.
        Try
            'Determine if the use can use the help file
            Dim fsMyStream As System.IO.FileStream
            fsMyStream = New System.IO.FileStream(m_strInstructionFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            fsMyStream.Close()  'Close output stream 
        Catch ex As Exception
            'Instruction file missing so don't enable access
            mnuHelpInstructions.Enabled = False
        End Try

        m_blnInSolutionMode = False

    End Sub

    ''' <summary>
    ''' Colours and the last open/save folder are persisted only here, on close.
    ''' </summary>
    Private Sub frmRubiks_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        'Write the current color settings
        Call SaveColorSetting("ColorValue1", m_lngColor(COLOR1))
        Call SaveColorSetting("ColorValue2", m_lngColor(COLOR2))
        Call SaveColorSetting("ColorValue3", m_lngColor(COLOR3))
        Call SaveColorSetting("ColorValue4", m_lngColor(COLOR4))
        Call SaveColorSetting("ColorValue5", m_lngColor(COLOR5))
        Call SaveColorSetting("ColorValue6", m_lngColor(COLOR6))

        Call SaveSetting("OpenSavePath", m_strOpenSavePath)

    End Sub

    Private Sub lblEast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblEast.Click
        ' From Top or Bottom, the east link always leads to Right. Around the middle ring it moves
        ' Front, Right, Back, Left.
        Select Case m_intCurrSide
            Case FRONT_SIDE
                Call ShowRightSide()
            Case BACK_SIDE
                Call ShowLeftSide()
            Case LEFT_SIDE
                Call ShowFrontSide()
            Case RIGHT_SIDE
                Call ShowBackSide()
            Case TOP_SIDE
                Call ShowRightSide()
            Case BOTTOM_SIDE
                Call ShowRightSide()
        End Select
    End Sub

    Private Sub lblNorth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblNorth.Click
        ' From Top, north leads to Back. From Bottom, north leads to Front. From every middle side
        ' it leads to Top.
        Select Case m_intCurrSide
            Case FRONT_SIDE
                Call ShowTopSide()
            Case BACK_SIDE
                Call ShowTopSide()
            Case LEFT_SIDE
                Call ShowTopSide()
            Case RIGHT_SIDE
                Call ShowTopSide()
            Case TOP_SIDE
                Call ShowBackSide()
            Case BOTTOM_SIDE
                Call ShowFrontSide()
        End Select
    End Sub

    Private Sub lblSouth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSouth.Click
        ' From Top, south leads to Front. From Bottom, south leads to Back. From every middle side
        ' it leads to Bottom.
        Select Case m_intCurrSide
            Case FRONT_SIDE
                Call ShowBottomSide()
            Case BACK_SIDE
                Call ShowBottomSide()
            Case LEFT_SIDE
                Call ShowBottomSide()
            Case RIGHT_SIDE
                Call ShowBottomSide()
            Case TOP_SIDE
                Call ShowFrontSide()
            Case BOTTOM_SIDE
                Call ShowBackSide()
        End Select
    End Sub

    Private Sub lblWest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblWest.Click
        ' This mirrors lblEast_Click: from Top or Bottom, the west link always leads to Left.
        Select Case m_intCurrSide
            Case FRONT_SIDE
                Call ShowLeftSide()
            Case BACK_SIDE
                Call ShowRightSide()
            Case LEFT_SIDE
                Call ShowBackSide()
            Case RIGHT_SIDE
                Call ShowFrontSide()
            Case TOP_SIDE
                Call ShowLeftSide()
            Case BOTTOM_SIDE
                Call ShowLeftSide()
        End Select
    End Sub

    Public Sub mnuCubeDefine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim frmMyDialog As frmDefineColors
        Dim intColor As Short

        frmMyDialog = New frmDefineColors()
        For intColor = 0 To MAX_COLOR_INDEX
            frmMyDialog.Color(intColor) = m_lngColor(intColor)
        Next intColor

        If frmMyDialog.ShowDialog() = DialogResult.OK Then
            For intColor = 0 To MAX_COLOR_INDEX
                m_lngColor(intColor) = frmMyDialog.Color(intColor)
            Next intColor
            Call RefreshForm()
        End If
        frmMyDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Whole-cube rotation changes what the shown side holds while m_intCurrSide stays the same, so
    ''' the refresh shows new colours under the same label.
    ''' </summary>
    Public Sub mnuCubeRotateDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCubeRotateDown.Click
        Call m_cubRubiks.RotateDown()
        Call RefreshForm()
    End Sub

    Public Sub mnuCubeRotateLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCubeRotateLeft.Click
        Call m_cubRubiks.RotateLeft()
        Call RefreshForm()
    End Sub

    Public Sub mnuCubeRotateRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCubeRotateRight.Click
        Call m_cubRubiks.RotateRight()
        Call RefreshForm()
    End Sub

    Public Sub mnuCubeRotateUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCubeRotateUp.Click
        Call m_cubRubiks.RotateUp()
        Call RefreshForm()
    End Sub

    Public Sub mnuCubeSolve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCubeSolve.Click
        Call Solve()
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        ' Closing, not End, so frmRubiks_Closed still saves the settings.
        Me.Close()
    End Sub

    Public Sub mnuFileNewConfiguration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNewConfiguration.Click
        Dim intSquare As Short

        If m_blnInSolutionMode Then Call ClearSteps()

        ' Every side gets one solid colour, with COLOR1 to COLOR6 going to top, bottom, front,
        ' back, left and right.
        For intSquare = 0 To MAX_SQUARE_INDEX
            m_cubRubiks.Item(TOP_SIDE).Item(intSquare).ColorIndex = COLOR1
            m_cubRubiks.Item(BOTTOM_SIDE).Item(intSquare).ColorIndex = COLOR2
            m_cubRubiks.Item(FRONT_SIDE).Item(intSquare).ColorIndex = COLOR3
            m_cubRubiks.Item(BACK_SIDE).Item(intSquare).ColorIndex = COLOR4
            m_cubRubiks.Item(LEFT_SIDE).Item(intSquare).ColorIndex = COLOR5
            m_cubRubiks.Item(RIGHT_SIDE).Item(intSquare).ColorIndex = COLOR6
        Next intSquare
        Call RefreshForm()
    End Sub

    Public Sub mnuFileOpenConfiguration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpenConfiguration.Click
        Call OpenConfiguration()
    End Sub

    Public Sub mnuFileSaveConfiguration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveConfiguration.Click
        Call SaveConfiguration("Current.cub")
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmMyDialog As frmAbout

        frmMyDialog = New frmAbout()
        frmMyDialog.ShowDialog()
        frmMyDialog.Dispose()
    End Sub

    Public Sub mnuHelpInstructions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpInstructions.Click
        Dim frmMyDialog As frmInstructions

        frmMyDialog = New frmInstructions()

        ' The menu item was disabled at load if this file could not be opened then.
        frmMyDialog.rtxInstructions.LoadFile(m_strInstructionFile)
        frmMyDialog.Show()

    End Sub

    Public Sub mnuSideShowBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowBack.Click
        Call ShowBackSide()
    End Sub

    Public Sub mnuSideShowBottom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowBottom.Click
        Call ShowBottomSide()
    End Sub

    Public Sub mnuSideShowFront_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowFront.Click
        Call ShowFrontSide()
    End Sub

    Public Sub mnuSideShowLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowLeft.Click
        Call ShowLeftSide()
    End Sub

    Public Sub mnuSideShowRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowRight.Click
        Call ShowRightSide()
    End Sub

    Public Sub mnuSideShowTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideShowTop.Click
        Call ShowTopSide()
    End Sub

    Public Sub mnuSideTurnBackClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBackClockwise.Click
        Call m_cubRubiks.Item(BACK_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnBackCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBackCounterclockwise.Click
        Call m_cubRubiks.Item(BACK_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnBackTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBackTwice.Click
        Call m_cubRubiks.Item(BACK_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnBottomClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBottomClockwise.Click
        Call m_cubRubiks.Item(BOTTOM_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnBottomCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBottomCounterclockwise.Click
        Call m_cubRubiks.Item(BOTTOM_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnBottomTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnBottomTwice.Click
        Call m_cubRubiks.Item(BOTTOM_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnFrontClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnFrontClockwise.Click
        Call m_cubRubiks.Item(FRONT_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnFrontCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnFrontCounterclockwise.Click
        Call m_cubRubiks.Item(FRONT_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnFrontTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnFrontTwice.Click
        Call m_cubRubiks.Item(FRONT_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnLeftClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnLeftClockwise.Click
        Call m_cubRubiks.Item(LEFT_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnLeftCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnLeftCounterclockwise.Click
        Call m_cubRubiks.Item(LEFT_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnLeftTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnLeftTwice.Click
        Call m_cubRubiks.Item(LEFT_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnRightClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnRightClockwise.Click
        Call m_cubRubiks.Item(RIGHT_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnRightCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnRightCounterclockwise.Click
        Call m_cubRubiks.Item(RIGHT_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnRightTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnRightTwice.Click
        Call m_cubRubiks.Item(RIGHT_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnTopClockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnTopClockwise.Click
        Call m_cubRubiks.Item(TOP_SIDE).RotateClockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnTopCounterclockwise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnTopCounterclockwise.Click
        Call m_cubRubiks.Item(TOP_SIDE).RotateCounterclockwise()
        Call RefreshForm()
    End Sub

    Public Sub mnuSideTurnTopTwice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSideTurnTopTwice.Click
        Call m_cubRubiks.Item(TOP_SIDE).RotateDouble()
        Call RefreshForm()
    End Sub

    Private Sub mnuSideTurnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSideTurnTop.Click

    End Sub

    Private Sub mnuSideTurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSideTurn.Click

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatch is on the image index, not the button position. The separators have no image,
        ' so 0 to 8 match the nine image buttons.
        Select Case e.Button.ImageIndex
            Case 0 'Open
                Call OpenConfiguration()
            Case 1 'Save
                Call SaveConfiguration("Current.cub")
            Case 2 'Top
                Call ShowTopSide()
            Case 3 'Bottom
                Call ShowBottomSide()
            Case 4 'Front
                Call ShowFrontSide()
            Case 5 'Back
                Call ShowBackSide()
            Case 6 'Left
                Call ShowLeftSide()
            Case 7 'Right
                Call ShowRightSide()
            Case 8 'Solve
                Call Solve()
        End Select
    End Sub

End Class

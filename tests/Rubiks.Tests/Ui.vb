Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would: each test runs on its own STA thread, and modal
''' dialogs are answered from a timer while the code under test waits in ShowDialog.
''' </summary>
Friend Module Ui
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        ClearSettings()
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Deletes what the program keeps in the registry, so each test starts as a first run.</summary>
    Sub ClearSettings()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Ralvivia Solutions", False)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings", False)
    End Sub

    ''' <summary>Creates and shows the main window as Main does.</summary>
    Function StartMain() As frmRubiks
        Dim frm As New frmRubiks()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private m_intAnswering As Integer
    Private ReadOnly m_Sightings As New Dictionary(Of Form, Integer)

    ''' <summary>
    ''' Runs action; each modal window that opens meanwhile gets the next answer, or is closed when
    ''' none is left. A window is answered on the second tick that sees it, once its modal loop
    ''' runs. An Answer called from an answer takes over until it returns. Returns the
    ''' windows in the order they opened.
    ''' </summary>
    Function Answer(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of Form)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim seen As New List(Of Form)
        Dim level As Integer = m_intAnswering + 1
        Dim failure As Exception = Nothing
        Dim timer As New System.Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   If level <> m_intAnswering Then Return
                                   For Each gone As Form In m_Sightings.Keys.Where(Function(shown) Not shown.Visible).ToList()
                                       m_Sightings.Remove(gone)
                                   Next
                                   For Each frm As Form In Application.OpenForms
                                       If Not frm.Modal OrElse Not frm.Visible Then Continue For
                                       Dim count As Integer = 0
                                       m_Sightings.TryGetValue(frm, count)
                                       m_Sightings(frm) = count + 1
                                       If count = 1 Then
                                           seen.Add(frm)
                                           Dim reply As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), AddressOf Cancel)
                                           frm.BeginInvoke(New Action(Sub()
                                                                          Try
                                                                              reply(frm)
                                                                          Catch ex As Exception
                                                                              If failure Is Nothing Then failure = ex
                                                                              Cancel(frm)
                                                                          End Try
                                                                      End Sub))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        m_intAnswering = level
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
            m_intAnswering = level - 1
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return seen
    End Function

    Sub Cancel(ByVal frm As Form)
        frm.DialogResult = DialogResult.Cancel
    End Sub

    Sub Ok(ByVal frm As Form)
        frm.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>The text of a message box (Mono's MessageBoxForm keeps it in msgbox_text).</summary>
    Function MessageText(ByVal frm As Form) As String
        Return CStr(Member(frm, "msgbox_text"))
    End Function

    ''' <summary>
    ''' Answers a file dialog of Mono by typing the path and pressing Open or Save. Mono's dialog
    ''' first opens in the Desktop folder and refuses any path while that folder is missing, so it
    ''' is made here.
    ''' </summary>
    Function ChooseFile(ByVal dialog As FileDialog, ByVal path As String) As Action(Of Form)
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Return Sub(frm As Form)
                   CType(Member(dialog, "fileNameComboBox"), ComboBox).Text = path
                   Click(CType(Member(dialog, "openSaveButton"), Button))
               End Sub
    End Function

    ''' <summary>Raises a control's Click event, as a mouse click does.</summary>
    Sub Click(ByVal ctl As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Sub DoubleClick(ByVal ctl As Control)
        GetType(Control).GetMethod("OnDoubleClick", Flags).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Sub MouseDown(ByVal ctl As Control)
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(ctl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Clicks the toolbar button whose image index is given.</summary>
    Sub Toolbar(ByVal frm As frmRubiks, ByVal imageIndex As Integer)
        Dim bar As ToolBar = CType(Member(frm, "ToolBar1"), ToolBar)
        For Each btn As ToolBarButton In bar.Buttons
            If btn.ImageIndex = imageIndex AndAlso btn.Style = ToolBarButtonStyle.PushButton Then
                GetType(ToolBar).GetMethod("OnButtonClick", Flags).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(btn)})
                Return
            End If
        Next
        Throw New ArgumentException("No toolbar button has image " & imageIndex)
    End Sub

    Public ReadOnly Faces() As String = {"Top", "Bottom", "Front", "Back", "Left", "Right"}

    Function Menu(ByVal frm As frmRubiks, ByVal name As String) As MenuItem
        Return CType(Member(frm, name), MenuItem)
    End Function

    ''' <summary>Turns sides and the whole cube at random through the Side and Cube menus.</summary>
    Sub Scramble(ByVal frm As frmRubiks, ByVal seed As Integer, ByVal turns As Integer)
        Dim rnd As New Random(seed)
        Dim ways() As String = {"Clockwise", "Counterclockwise", "Twice"}
        Dim rotations() As String = {"Left", "Right", "Up", "Down"}
        For i As Integer = 1 To turns
            If rnd.Next(6) = 0 Then
                Menu(frm, "mnuCubeRotate" & rotations(rnd.Next(4))).PerformClick()
            Else
                Menu(frm, "mnuSideTurn" & Faces(rnd.Next(6)) & ways(rnd.Next(3))).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The colour codes of all squares, side by side.</summary>
    Function Layout(ByVal cube As clsCube) As Short()
        Dim codes As New List(Of Short)
        For side As Short = 0 To MAX_SIDE_INDEX
            For square As Short = 0 To MAX_SQUARE_INDEX
                codes.Add(cube(side)(square).ColorIndex)
            Next
        Next
        Return codes.ToArray()
    End Function

    ''' <summary>The colour codes a .cub file holds: 108 bytes, one Int16 a square.</summary>
    Function CubFile(ByVal path As String) As Short()
        Dim bytes() As Byte = IO.File.ReadAllBytes(path)
        Assert.Equal(108, bytes.Length)
        Return Enumerable.Range(0, 54).Select(Function(i) BitConverter.ToInt16(bytes, i * 2)).ToArray()
    End Function

    Function Solved(ByVal cube As clsCube) As Boolean
        For side As Short = 0 To MAX_SIDE_INDEX
            For square As Short = 0 To MAX_SQUARE_INDEX
                If cube(side)(square).ColorIndex <> cube(side)(CENTER_SQUARE).ColorIndex Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>Cube > Solve; returns the texts of the message boxes it showed.</summary>
    Function Solve(ByVal frm As frmRubiks) As List(Of String)
        Return Answer(Sub() frm.mnuCubeSolve.PerformClick()).Select(AddressOf MessageText).ToList()
    End Function

    ''' <summary>Clicks One Step until Steps to Completion is disabled; returns the texts shown.</summary>
    Function StepToEnd(ByVal frm As frmRubiks) As List(Of String)
        Dim shown As New List(Of String)
        Do While frm.cmdStepsToCompletion.Enabled
            frm.cmdOneStep.PerformClick()
            shown.Add(frm.txtSolution.Text)
        Loop
        Return shown
    End Function

    Function Squares(ByVal frm As frmRubiks) As Button()
        Return CType(Member(frm, "m_ButtonArray"), Button())
    End Function

    Function Cube(ByVal frm As frmRubiks) As clsCube
        Return CType(Member(frm, "m_cubRubiks"), clsCube)
    End Function

    Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim type As Type = target.GetType()
        Do While type IsNot Nothing
            Dim field As FieldInfo = type.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If field IsNot Nothing Then Return field.GetValue(target)
            Dim prop As PropertyInfo = type.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If prop IsNot Nothing Then Return prop.GetValue(target, Nothing)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(target.GetType().Name, name)
    End Function
End Module

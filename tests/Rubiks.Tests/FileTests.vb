Imports Microsoft.Win32

''' <summary>
''' Saves and opens .cub layouts through the menu and the toolbar, refuses bad files, and checks
''' settings kept across restarts, each test writing into its own temporary folder.
''' </summary>
Public Class FileTests
    Private Shared Function NewFolder() As String
        ' A GUID in format N gives a folder name of 32 hex digits, so runs never share files.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' The form's private file dialog is fetched by field name so Ui.ChooseFile can fill in the
    ''' path.
    ''' </summary>
    Private Shared Function Dialog(ByVal frm As frmRubiks, ByVal name As String) As FileDialog
        Return CType(Ui.Member(frm, name), FileDialog)
    End Function

    <Fact>
    Public Sub SaveThenOpenRestoresTheLayoutByMenuAndToolbar()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim frm As frmRubiks = Ui.StartMain()
                   ' Scrambling first makes the saved layout differ from the solved cube that New
                   ' Configuration restores.
                   Ui.Scramble(frm, 21, 20)
                   Dim layout() As Short = Ui.Layout(Ui.Cube(frm))
                   Dim first As String = IO.Path.Combine(folder, "first.cub")
                   Ui.Answer(Sub() frm.mnuFileSaveConfiguration.PerformClick(), Ui.ChooseFile(Dialog(frm, "dlgSave"), first))
                   ' Ui.CubFile reads the written file back as a layout to compare with the cube.
                   Assert.Equal(layout, Ui.CubFile(first))

                   frm.mnuFileNewConfiguration.PerformClick()
                   ' Toolbar button 0 opens and button 1 saves, so both the toolbar and the menu
                   ' paths are used.
                   Ui.Answer(Sub() Ui.Toolbar(frm, 0), Ui.ChooseFile(Dialog(frm, "dlgOpen"), first))
                   Assert.Equal(layout, Ui.Layout(Ui.Cube(frm)))

                   Ui.Scramble(frm, 22, 20)
                   layout = Ui.Layout(Ui.Cube(frm))
                   Dim second As String = IO.Path.Combine(folder, "second.cub")
                   Ui.Answer(Sub() Ui.Toolbar(frm, 1), Ui.ChooseFile(Dialog(frm, "dlgSave"), second))
                   frm.mnuFileNewConfiguration.PerformClick()
                   Ui.Answer(Sub() frm.mnuFileOpenConfiguration.PerformClick(), Ui.ChooseFile(Dialog(frm, "dlgOpen"), second))
                   Assert.Equal(layout, Ui.Layout(Ui.Cube(frm)))
                   frm.Close()
                   IO.Directory.Delete(folder, True)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAShortFileOrOneWithAnUnknownColourWarnsAndKeepsTheCube()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Scramble(frm, 23, 20)
                   Dim layout() As Short = Ui.Layout(Ui.Cube(frm))
                   Dim bad As New Dictionary(Of String, Byte())
                   ' The first file is only 10 bytes long; the second is 108 bytes, every one set
                   ' to 9.
                   bad("short.cub") = New Byte(9) {}
                   bad("unknown.cub") = Enumerable.Repeat(CByte(9), 108).ToArray()
                   For Each file As KeyValuePair(Of String, Byte()) In bad
                       Dim path As String = IO.Path.Combine(folder, file.Key)
                       IO.File.WriteAllBytes(path, file.Value)
                       Dim shown As List(Of Form) = Ui.Answer(Sub() frm.mnuFileOpenConfiguration.PerformClick(), Ui.ChooseFile(Dialog(frm, "dlgOpen"), path))
                       ' The warning is the second form seen after the Open dialog, and the
                       ' scrambled cube must stay as it was.
                       Assert.Equal("Invalid Cube File", Ui.MessageText(shown(1)))
                       Assert.Equal(layout, Ui.Layout(Ui.Cube(frm)))
                   Next
                   frm.Close()
                   IO.Directory.Delete(folder, True)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLastFolderIsKeptAfterFileExitAndRestart()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Ui.Answer(Sub() frm.mnuFileSaveConfiguration.PerformClick(), Ui.ChooseFile(Dialog(frm, "dlgSave"), IO.Path.Combine(folder, "a.cub")))
                   ' File > Exit after a save must store the folder, so that a new main form
                   ' starts its Open dialog there.
                   frm.mnuFileExit.PerformClick()

                   frm = Ui.StartMain()
                   Dim initial As String = Nothing
                   Ui.Answer(Sub() frm.mnuFileOpenConfiguration.PerformClick(),
                             Sub(dlg As Form)
                                 ' InitialDirectory is read while the Open dialog is up, and the
                                 ' dialog is then cancelled.
                                 initial = Dialog(frm, "dlgOpen").InitialDirectory
                                 Ui.Cancel(dlg)
                             End Sub)
                   Assert.Equal(folder, initial)
                   frm.Close()
                   IO.Directory.Delete(folder, True)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColoursUnderTheOldKeyAreReadOnceAndTheKeyIsDeleted()
        Ui.Run(Sub()
                   ' ToOle gives the integer form stored in the registry, here under the value
                   ' Color3.
                   Dim purple As Integer = ColorTranslator.ToOle(Color.FromArgb(128, 0, 128))
                   Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\Rubiks\Colors")
                       key.SetValue("Color3", purple)
                   End Using
                   ' The first start must show the registry colour on the Front squares and remove
                   ' the whole Rubiks key.
                   Dim frm As frmRubiks = Ui.StartMain()
                   Assert.Equal(ColorTranslator.FromOle(purple).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   Assert.Null(Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Rubiks"))
                   frm.Close()

                   ' A second start, with the key gone, must still show the colour, so it was
                   ' stored elsewhere.
                   frm = Ui.StartMain()
                   Assert.Equal(ColorTranslator.FromOle(purple).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.Close()
               End Sub)
    End Sub
End Class

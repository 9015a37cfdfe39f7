Public Class ColorTests
    Private Shared ReadOnly Purple As Color = Color.FromArgb(128, 0, 128)

    Private Shared Function Swatch(ByVal dlg As frmDefineColors, ByVal index As Integer) As PictureBox
        Return CType(Ui.Member(dlg, "_picColor" & index), PictureBox)
    End Function

    ''' <summary>Answers the colour dialog of frmDefineColors with the given colour.</summary>
    Private Shared Function PickColor(ByVal owner As frmDefineColors, ByVal value As Color) As Action(Of Form)
        Return Sub(frm As Form)
                   CType(Ui.Member(owner, "dlgColor"), ColorDialog).Color = value
                   Ui.Ok(frm)
               End Sub
    End Function

    <Fact>
    Public Sub DefineColorsRecoloursSquaresAndIsKeptAfterRestart()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim shown As New List(Of Integer)
                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 For i As Short = 0 To MAX_COLOR_INDEX
                                     shown.Add(define.Color(i))
                                 Next
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 define.cmdOK.PerformClick()
                             End Sub)
                   Assert.Equal({COLOR_VALUE1, COLOR_VALUE2, COLOR_VALUE3, COLOR_VALUE4, COLOR_VALUE5, COLOR_VALUE6}, shown)
                   For Each btn As Button In Ui.Squares(frm)
                       Assert.Equal(Purple.ToArgb(), btn.BackColor.ToArgb())
                   Next
                   frm.Close()

                   frm = Ui.StartMain()
                   Assert.Equal(Purple.ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.mnuSideShowTop.PerformClick()
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE1).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DefineColorsRefusesDuplicatesAndCancelAndDefaultsRestore()
        Ui.Run(Sub()
                   Dim frm As frmRubiks = Ui.StartMain()
                   Dim messages As New List(Of Form)
                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 messages.AddRange(Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)),
                                                             PickColor(define, ColorTranslator.FromOle(COLOR_VALUE1)),
                                                             AddressOf Ui.Ok))
                                 Assert.Equal(COLOR_VALUE3, define.Color(COLOR3))
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 define.cmdCancel.PerformClick()
                             End Sub)
                   Assert.Equal("All colors must be unique", Ui.MessageText(messages(1)))
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE3).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())

                   Ui.Answer(Sub() frm.mnuCubeDefine.PerformClick(),
                             Sub(dlg As Form)
                                 Dim define As frmDefineColors = CType(dlg, frmDefineColors)
                                 Ui.Answer(Sub() Ui.Click(Swatch(define, COLOR3)), PickColor(define, Purple))
                                 define.cmdDefaults.PerformClick()
                                 define.cmdOK.PerformClick()
                             End Sub)
                   Assert.Equal(ColorTranslator.FromOle(COLOR_VALUE3).ToArgb(), Ui.Squares(frm)(0).BackColor.ToArgb())
                   frm.Close()
               End Sub)
    End Sub
End Class

Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO
Public Class frmSolutionSteps
    Inherits System.Windows.Forms.Form

    Private m_strCompletionSteps As String
    Private m_intCurrentPosInStr As Integer
    Private m_intNextPosInStr As Integer
    Private m_intPage As Integer
    Private m_intLine As Integer

    Public Property Steps() As String
        Get
            Steps = m_strCompletionSteps
        End Get
        Set(ByVal value As String)
            m_strCompletionSteps = value
            txtSteps.Text = m_strCompletionSteps
        End Set
    End Property


    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Try
            ' Page, line and string position persist across PrintPage calls, so they must be reset
            ' here or a second print would resume where the last one stopped.
            m_intCurrentPosInStr = 0
            m_intPage = 1
            m_intLine = 1
            ' Print raises PrintPage once per page for as long as the handler sets HasMorePages to
            ' True.
            PrintDocument1.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' Set default file name and file filter
        Dim strFile As String = "Solution.txt"
        dlgSave.FileName = strFile
        dlgSave.Filter = "Text File (*.txt)|*.txt"
        dlgSave.Title = "Save Completion Steps"
        dlgSave.DefaultExt = "txt"
        dlgSave.OverwritePrompt = True

        ' Show the save dialog and wait for user to click ok
        If dlgSave.ShowDialog() = DialogResult.OK Then
            Dim srmLogFile As StreamWriter = New StreamWriter(dlgSave.FileName)
            srmLogFile.WriteLine(m_strCompletionSteps)
            srmLogFile.Close()
        End If

        ' Put focus back onto the close button
        cmdClose.Focus()
    End Sub

    Private Sub frmSolutionSteps_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intX As Integer
        Dim intY As Integer

        ' The / gives a Double that is rounded back to Integer, e.g. (1920 - 375) / 2 = 772.5
        ' becomes 772.
        intX = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        intY = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        Me.Location = New System.Drawing.Point(intX, intY)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim blnReached As Boolean = False
        Dim fltYpos As Single
        Dim intColumn As Integer = 1

        Dim fltLeftMargin As Single = e.MarginBounds.Left
        Dim fltRightMargin As Single = e.MarginBounds.Right
        Dim fltBottomMargin As Single = e.MarginBounds.Bottom
        Dim fltPageWidth As Single = e.MarginBounds.Width
        Dim fltStartMargin As Single

        Dim StrToPrint As String
        Dim strPageNumber As String

        Dim fltXpos As Single
        Dim fltTextWidth As Single
        Dim fltLinespace As Single
        Dim fltTitleSpace As Single

        Dim FntPrintFont As Font
        Dim FntTitleFont As Font

        ' Mono places text at page units (1/100 in) taken as points (1/72 in), so past 72% of the
        ' page it falls off; scale by 72/100. Set, not added to: Mono reuses the Graphics per page.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)

        strPageNumber = "Page " & m_intPage
        StrToPrint = ("Rubiks - " & Me.Text)
        fltXpos = 0
        fltYpos = 0
        FntTitleFont = New Font("Arial", 12, FontStyle.Bold)
        FntPrintFont = New Font("Arial", 10, FontStyle.Regular)
        fltTitleSpace = FntTitleFont.GetHeight(e.Graphics)
        fltLinespace = FntPrintFont.GetHeight(e.Graphics)
        ' The header sits one body line below the top edge of the page, not below the top margin.
        fltYpos = fltYpos + fltLinespace 'Incremental y shift

        fltTextWidth = e.Graphics.MeasureString(StrToPrint, FntTitleFont).Width
        fltXpos = fltLeftMargin + (((fltPageWidth) - fltTextWidth) / 2)
        e.Graphics.DrawString(StrToPrint, FntTitleFont, Brushes.Black, fltXpos, fltYpos, New StringFormat)

        fltTextWidth = e.Graphics.MeasureString(strPageNumber, FntPrintFont).Width
        fltXpos = fltRightMargin - fltTextWidth
        e.Graphics.DrawString(strPageNumber, FntPrintFont, Brushes.Black, fltXpos, fltYpos, New StringFormat)

        fltXpos = fltLeftMargin
        ' Steps begin three title heights below the header, and each column restarts at this
        ' height.
        fltYpos = fltYpos + (fltTitleSpace * 3)
        fltStartMargin = fltYpos
        Do While Not blnReached ' Print each line of the steps until the end is reached
            ' This check runs before the next line is read, so a line that does not fit is not
            ' consumed and starts the next column or page.
            If fltYpos + fltLinespace > fltBottomMargin Then 'If lines on page are at end of page 
                ' A page holds two columns.
                If intColumn = 2 Then 'if have already printed 2 sets of lines for this page 
                    m_intPage = m_intPage + 1
                    e.HasMorePages = True
                    Exit Sub
                Else 'End if have already printed 2 sets of lines for this page 
                    intColumn = intColumn + 1 'Start printing 2nd column on page 
                    fltXpos = fltLeftMargin + (fltPageWidth / 2)
                    fltYpos = fltStartMargin 'Top of next column on page 
                End If
            End If
            ' The search starts at the saved position, so each page continues from where the
            ' previous page stopped.
            m_intNextPosInStr = m_strCompletionSteps.IndexOf(Environment.NewLine, m_intCurrentPosInStr)
            If m_intNextPosInStr = -1 Then
                StrToPrint = m_strCompletionSteps.Substring(m_intCurrentPosInStr)
                blnReached = True
            Else
                StrToPrint = m_strCompletionSteps.Substring(m_intCurrentPosInStr, m_intNextPosInStr - m_intCurrentPosInStr)
                ' Skip the whole line break, e.g. "R" & vbCrLf & "U" gives "R" and moves the
                ' position from 0 to 3.
                m_intCurrentPosInStr = m_intNextPosInStr + Environment.NewLine.Length
            End If

            e.Graphics.DrawString(m_intLine & ". " & StrToPrint, FntPrintFont, _
                          Brushes.Black, fltXpos, fltYpos, New StringFormat)
            fltYpos = fltYpos + fltLinespace
            m_intLine = m_intLine + 1
        Loop
        e.HasMorePages = False
    End Sub
End Class

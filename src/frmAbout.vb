Option Strict Off
Option Explicit On
''' <summary>
''' The window Help &gt; About opens, closed by its OK button.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form
End Class

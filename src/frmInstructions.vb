Option Strict Off
Option Explicit On
''' <summary>
''' The window Help &gt; Instructions opens, showing text in rtxInstructions.
''' </summary>
Public Class frmInstructions
    Inherits System.Windows.Forms.Form
End Class

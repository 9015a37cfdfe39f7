Option Strict Off
Option Explicit On
Partial Class frmInstructions
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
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
    Public WithEvents rtxInstructions As System.Windows.Forms.RichTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rtxInstructions = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtxInstructions
        '
        Me.rtxInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxInstructions.Name = "rtxInstructions"
        Me.rtxInstructions.ReadOnly = True
        Me.rtxInstructions.TabIndex = 0
        '
        'frmInstructions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.rtxInstructions)
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmInstructions"
        Me.Text = "Rubiks Instructions"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class

Namespace Instala
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Form1
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.SuspendLayout()
            '
            'Form1
            '
            Me.ClientSize = New System.Drawing.Size(1, 1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "Form1"
            Me.Opacity = 0
            Me.ShowInTaskbar = False
            Me.Text = "SiCRER"
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace

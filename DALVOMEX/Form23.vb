''' <summary>
''' Students submenu of the grade menu: capture (Form13), import from Excel (Form7), and capture of
''' ratings, which Button3 allows once the grade has students (Form13 sets it again when it closes).
''' </summary>
Public Class Form23

    Private Sub Form23_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form4's cover PictureBox18 is hidden once the grade has students (Activa_Botones).
        Button3.Enabled = Not Form4.PictureBox18.Visible
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form13.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form7.ShowDialog()
        Activa_Botones()
        Button3.Enabled = Not Form4.PictureBox18.Visible
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        entrada = 1
        Form4.Hide()
        Form14.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Grade menu for the school, shift, level and grade in datos. Label3, Label4 and Label1 show the
''' key, the shift and the level, and the other screens read them back. The covers PictureBox18
''' (no students yet), PictureBox22 and PictureBox26 (ratings still missing) are set by
''' Activa_Botones; PictureBox23, PictureBox29 and Label6 by the import and export screens.
''' Each task opens through its default instance: the modeless ones hide this menu and show it
''' again when they return.
''' </summary>
Public Class Form4
    ''' <summary>
    ''' As in Form2, escapar is True while this menu is open, so closing it ends the whole program.
    ''' </summary>
    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If escapar = True Then
            db.Close()
            db = Nothing
            End
        End If
    End Sub

    Private Sub Form4_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        escapar = True
        Label3.Text = datos(0)
        Label4.Text = datos(6)
        Label1.Text = datos(7)
        Label2.Text = datos(5) & "° GRADO"
        Label5.Text = datos(2)
        Activa_Botones()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form23.ShowDialog()
        Activa_Botones()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        entrada = 1
        Me.Hide()
        Form14.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
        Form15.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Form16.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Hide()
        Form17.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Form22.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Form5.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        db.Close()
        db = Nothing
        End
    End Sub
End Class

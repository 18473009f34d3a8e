''' <summary>
''' USB export result: the students per level and grade copied to the drive (cnt, set by Form22
''' and Form25).
''' </summary>
Public Class Form26

    Private Sub Form26_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With cnt
            Label2.Text = Conteos_Texto(.ct3prees, .ct1prim, .ct2prim, .ct3prim, .ct4prim, .ct5prim, .ct6prim, .ct1sec, .ct2sec, .ct3sec)
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class

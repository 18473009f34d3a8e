''' <summary>
''' USB import result: the students per level and grade imported from the drive (cnti, set by
''' Form9).
''' </summary>
Public Class Form27

    Private Sub Form27_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With cnti
            Label2.Text = Conteos_Texto(.ct3preesi, .ct1primi, .ct2primi, .ct3primi, .ct4primi, .ct5primi, .ct6primi, .ct1seci, .ct2seci, .ct3seci)
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class

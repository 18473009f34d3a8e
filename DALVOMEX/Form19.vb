''' <summary>
''' Excel export result: the students written per level and grade (ctexcel1 to ctexcel10, set by
''' EXPORTA_EXCEL).
''' </summary>
Public Class Form19

    Private Sub Form19_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = Conteos_Texto(ctexcel1, ctexcel2, ctexcel3, ctexcel4, ctexcel5, ctexcel6, ctexcel7, ctexcel8, ctexcel9, ctexcel10)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class

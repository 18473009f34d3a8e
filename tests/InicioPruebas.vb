''' <summary>
''' Start and school screen (JOBS 1-8).
''' </summary>
Public Class InicioPruebas

    <Fact>
    Public Sub Arranque_AbreLaBaseYMuestraLaPantallaDeLaEscuela()
        Ejecuta(Sub()
                    Dim inicio As Form = Arranca()
                    Assert.False(inicio.Visible)
                    Assert.True(F.Form2.Visible)
                    Assert.Equal(CarpetaDatos, ruta)
                    Assert.Equal("ESCRIBA LA CCT", F.Form2.TextBox1.Text)
                End Sub)
    End Sub
End Class

Public Class MenuPruebas

    <Fact>
    Public Sub Continuar_PideNivelYGrado_YAbreElMenuDelGrado()
        Ejecuta(Sub()
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    Assert.Equal({"09DPR0001A", "CIUDAD DE MÉXICO", "VESPERTINO", "PRIMARIA", "4", "4"}, {datos(0), datos(1), datos(6), datos(7), datos(5), datos(8)})
                    Assert.True(F.Form4.Visible)
                    Assert.Equal({"09DPR0001A", "VESPERTINO", "PRIMARIA"}, {F.Form4.Label3.Text, F.Form4.Label4.Text, F.Form4.Label1.Text})
                    Assert.True(F.Form4.PictureBox18.Visible)
                End Sub)
    End Sub
End Class

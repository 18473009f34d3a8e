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

''' <summary>
''' Start, school screen, level and grade screen, and the grade menu (JOBS 1-9).
''' </summary>
Public Class InicioPruebas

    ''' <summary>
    ''' Inserts student ANA, list number 1, group A, for the given school. plen is pasted into the
    ''' SQL as written, so the default "NULL" stores SQL NULL and a rating must be passed with its
    ''' quotes. Columns that are not listed take their defaults.
    ''' </summary>
    Private Shared Sub Alumno(ByVal cct As String, ByVal turno As String, ByVal nivel As String, ByVal grado As String, Optional ByVal plen As String = "NULL")
        Consulta("INSERT INTO alumnos (CCT, NOM_CCT, TURNO, NIVEL, GRADO, GRUPO, ALUMNO, NLISTA, PLEN) VALUES ('" & cct & "', 'ESCUELA " & cct & "', '" & turno & "', '" & nivel & "', '" & grado & "', 'A', 'ANA', 1, " & plen & ")")
    End Sub

    <Fact>
    Public Sub Arranque_AbreLaBaseYMuestraLaPantallaDeLaEscuela()
        Ejecuta(Sub()
                    ' Arranca shows Instala.Form1. The asserts show that it ends hidden and leaves
                    ' Form2 showing.
                    Dim inicio As Form = Arranca()
                    Assert.False(inicio.Visible)
                    Assert.True(F.Form2.Visible)
                    Assert.Equal(CarpetaDatos, ruta)
                    ' With an empty database, the key box shows this prompt. Compare it with the
                    ' prompt left after Borrar, which differs.
                    Assert.Equal("ESCRIBA LA CCT", F.Form2.TextBox1.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub EscuelaGuardada_UnaSeLlena_VariasSeEligenEnForm24()
        Ejecuta(Sub()
                    ' With one school saved, Form2 is filled with its key and shift and no chooser
                    ' opens, so Abiertos stays empty.
                    Alumno("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    Arranca()
                    Assert.Equal({"09DPR0001A", "VESPERTINO"}, {F.Form2.TextBox1.Text, F.Form2.ComboBox1.Text})
                    Assert.Empty(Abiertos)
                    ' Cleared before disposing Form2 because, as Limpia notes, closing a main
                    ' screen while escapar is set ends the program.
                    escapar = False
                    F.Form2.Dispose()
                    ' A second school's student makes two schools, so showing Form2 again opens
                    ' Form24 to choose between them.
                    Alumno("15EPR0002B", "MATUTINO", "PRIMARIA", "1")
                    Dialogos("Form24") = Sub(d)
                                             Dim lista As ListBox = CType(d, Form24).ListBox1
                                             Assert.Equal(2, lista.Items.Count)
                                             ' Picks the item that begins with the second key and
                                             ' confirms it with Button1.
                                             lista.SelectedIndex = lista.FindString("15EPR0002B")
                                             CType(d, Form24).Button1.PerformClick()
                                         End Sub
                    F.Form2.Show()
                    Assert.Equal({"Form24"}, Abiertos)
                    ' The chosen school's key and shift fill Form2, and Label1 takes the state
                    ' that goes with that key.
                    Assert.Equal({"15EPR0002B", "MATUTINO", "ESTADO DE MÉXICO"}, {F.Form2.TextBox1.Text, F.Form2.ComboBox1.Text, F.Form2.Label1.Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub Clave_DaEstadoNombreYNivel_YBloqueaElNombreSiHayEstudiantes()
        Ejecuta(Sub()
                    ' This school is only in escuelas and has no students, so its name box stays
                    ' editable.
                    Consulta("INSERT INTO escuelas VALUES ('09DPR0001A', 'ESCUELA NUEVA', 'PRIMARIA')")
                    Arranca()
                    F.Form2.TextBox1.Text = "09DPR0001A"
                    ' OnLostFocus is called by reflection because the key lookup runs when the box
                    ' loses focus.
                    Protegido(F.Form2.TextBox1, "OnLostFocus", EventArgs.Empty)
                    Assert.Equal({"CIUDAD DE MÉXICO", "ESCUELA NUEVA"}, {F.Form2.Label1.Text, F.Form2.TextBox2.Text})
                    Assert.True(F.Form2.PictureBox1.Visible)
                    Assert.False(F.Form2.TextBox2.ReadOnly)
                    ' A school with students: its name, shift and level come from the alumnos row,
                    ' and the level also goes into datos(7).
                    Alumno("15EPR0002B", "MATUTINO", "SECUNDARIA", "1")
                    F.Form2.TextBox1.Text = "15EPR0002B"
                    Protegido(F.Form2.TextBox1, "OnLostFocus", EventArgs.Empty)
                    Assert.Equal({"ESCUELA 15EPR0002B", "MATUTINO", "SECUNDARIA"}, {F.Form2.TextBox2.Text, F.Form2.ComboBox1.Text, datos(7)})
                    Assert.True(F.Form2.TextBox2.ReadOnly)
                End Sub)
    End Sub

    <Fact>
    Public Sub Continuar_RechazaClaveCortaOInvalidaYFaltaDeTurno()
        Ejecuta(Sub()
                    Arranca()
                    ' Each click adds one message, in order: empty key; a 10-character key that is
                    ' rejected as invalid; a short key rejected for its length; and a valid key
                    ' with no shift chosen.
                    Clic(F.Form2.PictureBox12)
                    F.Form2.TextBox1.Text = "AB12345678"
                    Clic(F.Form2.PictureBox12)
                    F.Form2.TextBox1.Text = "09DPR"
                    Clic(F.Form2.PictureBox12)
                    F.Form2.TextBox1.Text = "09DPR0001A"
                    Clic(F.Form2.PictureBox12)
                    Assert.Equal({"¡ DEBE CAPTURAR LA CCT PARA PODER CONTINUAR !",
                                  "¡ CCT INVÁLIDO !" & vbCrLf & "LA CCT QUE ESTÁ INGRESANDO NO ES VÁLIDO",
                                  "¡ CCT INVÁLIDO !" & vbCrLf & "LA LONGITUD DE LA CCT DEBERÁ SER DE 10 CARACTERES",
                                  "¡ DEBE SELECCIONAR UN TURNO DE LA LISTA !"}, Mensajes)
                    ' None of these cases leaves Form2.
                    Assert.True(F.Form2.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Continuar_PideNivelYGrado_YAbreElMenuDelGrado()
        Ejecuta(Sub()
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    ' Grade 4 gives phase "4" in datos(8), the same result as (4+1)\2+2 in
                    ' ExcelPruebas.
                    Assert.Equal({"09DPR0001A", "CIUDAD DE MÉXICO", "VESPERTINO", "PRIMARIA", "4", "4"}, {datos(0), datos(1), datos(6), datos(7), datos(5), datos(8)})
                    Assert.True(F.Form4.Visible)
                    Assert.False(F.Form2.Visible)
                    Assert.Equal({"09DPR0001A", "VESPERTINO", "PRIMARIA"}, {F.Form4.Label3.Text, F.Form4.Label4.Text, F.Form4.Label1.Text})
                    ' PictureBox18 shows because no student is saved for this grade; MenuPruebas
                    ' hides it once one is.
                    Assert.True(F.Form4.PictureBox18.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub NivelYGrado_NivelConocidoFijo_PreescolarSoloTercero_FasePorGrado()
        Ejecuta(Sub()
                    Consulta("INSERT INTO escuelas VALUES ('09DJN0001A', 'JARDIN', 'PREESCOLAR')")
                    Arranca()
                    F.Form2.TextBox1.Text = "09DJN0001A"
                    F.Form2.ComboBox1.Text = "MATUTINO"
                    Clic(F.Form2.PictureBox12)
                    ' A level already known for the key locks the level box, and PREESCOLAR offers
                    ' grade 3 only.
                    Assert.False(F.Form3.ComboBox1.Enabled)
                    Assert.Equal({"3"}, F.Form3.ComboBox2.Items.Cast(Of String))
                    ' Accepting with no grade chosen only shows the warning.
                    F.Form3.Button1.PerformClick()
                    Assert.Equal("¡ DEBE SELECCIONAR EL GRADO !", Mensajes.Last)
                    Dim fases As New List(Of String)
                    For Each nivelgrado In {"PREESCOLAR 3", "PRIMARIA 2", "PRIMARIA 3", "PRIMARIA 6", "SECUNDARIA 3"}
                        ' datos(7) is cleared before each round, so every pass starts with no
                        ' level stored.
                        datos(7) = ""
                        F.Form3.Show()
                        F.Form3.ComboBox1.Text = nivelgrado.Split(" "c)(0)
                        F.Form3.ComboBox2.Text = nivelgrado.Split(" "c)(1)
                        F.Form3.Button1.PerformClick()
                        fases.Add(datos(8))
                    Next
                    ' Each pair gives one phase, e.g. PRIMARIA 6 gives (6+1)\2+2 = 5; PREESCOLAR 3
                    ' gives 2 and SECUNDARIA 3 gives 6.
                    Assert.Equal({"2", "3", "4", "5", "6"}, fases)
                End Sub)
    End Sub

    <Fact>
    Public Sub Borrar_PideConfirmacionYVaciaAlumnosYGraficas()
        Ejecuta(Sub()
                    Alumno("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    Consulta("INSERT INTO graficas (CCT) VALUES ('09DPR0001A')")
                    Arranca()
                    ' The timer answers the confirmation with No, so both tables keep their rows.
                    Respuesta = DialogResult.No
                    Clic(F.Form2.PictureBox7)
                    Assert.Equal(1L, Consulta("SELECT count(*) FROM alumnos"))
                    Respuesta = DialogResult.Yes
                    Clic(F.Form2.PictureBox7)
                    ' Answering Yes empties both alumnos and graficas.
                    Assert.Equal({0L, 0L}, {Consulta("SELECT count(*) FROM alumnos"), Consulta("SELECT count(*) FROM graficas")})
                    Assert.Equal("¡ LOS REGISTROS CAPTURADOS SE HAN BORRADO, LA BASE DE DATOS EN ESTA PC ESTÁ VACÍA !", Mensajes.Last)
                    Assert.Equal("ESCRIBA EL CCT", F.Form2.TextBox1.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Respaldo_CopiaLaBaseConFechaEnLaCarpetaDeDatos()
        Ejecuta(Sub()
                    Alumno("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    Arranca()
                    Clic(F.Form2.PictureBox3)
                    ' Single fails unless exactly one dated copy was written next to the database.
                    Dim copia As String = IO.Directory.GetFiles(CarpetaDatos, "bd24.25.1.*.mdb").Single()
                    Assert.Equal("¡ LA BASE DE DATOS SE HA RESPALDADO EN LA SIGUIENTE UBICACIÓN: " & copia & " !", Mensajes.Single)
                    ' The copy's name holds today's short date with any slashes turned into
                    ' underscores.
                    Assert.Contains(Now.ToShortDateString.Replace("/", "_"), copia)
                    ' Equal lengths show the whole file was copied.
                    Assert.Equal(New IO.FileInfo(CarpetaDatos & "bd24.25.1.mdb").Length, New IO.FileInfo(copia).Length)
                End Sub)
    End Sub

    <Fact>
    Public Sub Arrastre_LosPanelesDelBordeMuevenLaVentana()
        Ejecuta(Sub()
                    Arranca()
                    Dim izquierda As Integer = F.Form2.Left
                    ' The real cursor is moved 30 to the right and 10 down between MouseDown and
                    ' MouseMove, and the form's Left must follow by the same 30.
                    Cursor.Position = New Drawing.Point(200, 200)
                    Protegido(F.Form2.Panel2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    Cursor.Position = New Drawing.Point(230, 210)
                    Protegido(F.Form2.Panel2, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
                    Protegido(F.Form2.Panel2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    Assert.Equal(izquierda + 30, F.Form2.Left)
                End Sub)
    End Sub
End Class

''' <summary>
''' Checks the grade menu: its status images and which form each button opens.
''' </summary>
Public Class MenuPruebas

    <Fact>
    Public Sub Menu_ImagenesDeEstadoSegunEstudiantesYValoraciones()
        Ejecuta(Sub()
                    ' A student with no ratings in grade 4.
                    Consulta("INSERT INTO alumnos (CCT, TURNO, NIVEL, GRADO, GRUPO, ALUMNO, NLISTA) VALUES ('09DPR0001A', 'VESPERTINO', 'PRIMARIA', '4', 'A', 'ANA', 1)")
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    ' With a student saved, PictureBox18 hides. PictureBox22 and PictureBox26 show
                    ' while ratings are still missing.
                    Assert.Equal({False, True, True}, {F.Form4.PictureBox18.Visible, F.Form4.PictureBox22.Visible, F.Form4.PictureBox26.Visible})
                    Consulta("UPDATE alumnos SET PLEN = 'AD'")
                    F.Form4.Hide()
                    ' Hiding and showing again makes the menu read the ratings anew.
                    F.Form4.Show()
                    Assert.Equal({False, False, False}, {F.Form4.PictureBox18.Visible, F.Form4.PictureBox22.Visible, F.Form4.PictureBox26.Visible})
                End Sub)
    End Sub

    <Fact>
    Public Sub Menu_AbreCadaTareaPorSuInstancia()
        Ejecuta(Sub()
                    Consulta("INSERT INTO alumnos (CCT, TURNO, NIVEL, GRADO, GRUPO, ALUMNO, NLISTA, GENERO, PLEN) VALUES ('09DPR0001A', 'VESPERTINO', 'PRIMARIA', '4', 'A', 'ANA', 1, 'MUJER', NULL)")
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "4")
                    ' Each button opens a modal form that the timer records and closes, so they
                    ' appear in click order.
                    For Each b In {F.Form4.Button1, F.Form4.Button4, F.Form4.Button6, F.Form4.Button7}
                        b.PerformClick()
                    Next
                    Assert.Equal({"Form23", "Form16", "Form22", "Form5"}, Abiertos)
                    ' Button2 opens Form14 without a dialog and hides the menu, and Form14's
                    ' PictureBox3 brings the menu back.
                    F.Form4.Button2.PerformClick()
                    Assert.True(F.Form14.Visible)
                    Assert.False(F.Form4.Visible)
                    Clic(F.Form14.PictureBox3)
                    Assert.True(F.Form4.Visible)
                    F.Form4.Button5.PerformClick()
                    Assert.True(F.Form17.Visible)
                End Sub)
    End Sub
End Class

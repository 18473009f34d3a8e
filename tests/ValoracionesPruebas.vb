Imports Mono.Data.Sqlite

''' <summary>
''' Ratings: capture (Form14) and review (Form15), JOBS 14-17.
''' </summary>
Public Class ValoracionesPruebas
    ''' <summary>
    ''' The leading space is kept because the assertions compare the message exactly.
    ''' </summary>
    Private Const Grabado As String = " ¡ EL REGISTRO SE HA GRABADO/MODIFICADO CON ÉXITO !"

    ''' <summary>
    ''' Students of one grade as the students' capture leaves them (its own job, not this one's): key
    ''' data and "X" in each item of the grade. Each student is "grupo,nlista,nombre".
    ''' </summary>
    Private Sub Alumnos(ByVal nivel As String, ByVal grado As String, ByVal ParamArray lista() As String)
        For Each a As String In lista
            ' Each entry splits on commas into group, list number and name, so a name cannot
            ' contain a comma. The list number goes into the SQL unquoted.
            Dim p() As String = a.Split(","c)
            Consulta("INSERT INTO alumnos (ENTIDAD,CCT,NOM_CCT,TURNO,NIVEL,GRADO,GRUPO,NLISTA,ALUMNO,GENERO,MATRICULA) VALUES ('CIUDAD DE MÉXICO','09DPR0001A','ESCUELA','MATUTINO','" & nivel & "','" & grado & "','" & p(0) & "'," & p(1) & ",'" & p(2) & "','H','0')")
        Next
        ' The UPDATE has no WHERE, so every row in the table gets "X" in the grade's item columns.
        ' A saved rating later replaces an X with a digit, so an "X" left in another student's
        ' column shows that a save touched only its own row.
        Consulta("UPDATE alumnos SET " & String.Join(",", Reactivos(nivel, grado).Select(Function(r) r(0) & "='X'")))
    End Sub

    ''' <summary>
    ''' The grade's items as the schema ships them, in the capture's order: REACTIVO (the item's
    ''' column), PESO, CF_DESC.
    ''' </summary>
    Private Function Reactivos(ByVal nivel As String, ByVal grado As String) As List(Of Object())
        Dim r As New List(Of Object())
        ' A separate connection opens the data folder's database file directly, so the item list
        ' comes from the shipped schema rather than through the program.
        Using cn As New SqliteConnection("Data Source=" & CarpetaDatos & "bd24.25.1.mdb")
            cn.Open()
            ' Ordering by REACTIVO gives the text order of the item columns. Fila, Niveles and the
            ' key presses all index the items in this same order.
            Using cmd As New SqliteCommand("SELECT REACTIVO, PESO, CF_DESC FROM Reactivos WHERE Nivel = '" & nivel & "' AND grado = '" & grado & "' ORDER BY REACTIVO", cn), lee = cmd.ExecuteReader()
                While lee.Read()
                    ' PESO is read as an Int32 and kept boxed; Niveles multiplies it by the
                    ' rating.
                    r.Add({lee.GetString(0), lee.GetInt32(1), lee.GetString(2)})
                End While
            End Using
        End Using
        Return r
    End Function

    ''' <summary>
    ''' The student's ratings in the capture's order, then PLEN, PSPC, PENS, PHYC.
    ''' </summary>
    Private Function Fila(ByVal nivel As String, ByVal grado As String, ByVal alumno As String) As String
        ' SQLite's || joins every item column, then a space and the four area results. For
        ' example, a student whose first item is rated 2 and the other 25 rated 3 reads "2333…3
        ' AD,AD,AD,AD". The WHERE matches on the name alone, so the name must be unique wherever
        ' this is called.
        Return CStr(Consulta("SELECT " & String.Join("||", Reactivos(nivel, grado).Select(Function(r) r(0))) & "||' '||PLEN||','||PSPC||','||PENS||','||PHYC FROM alumnos WHERE ALUMNO = '" & alumno & "'"))
    End Function

    ''' <summary>
    ''' The area results expected from the items' areas (CF_DESC) and weights (PESO): a weighted sum
    ''' above 16 is AD, above 8 EPD, above 0 RA, else SE.
    ''' </summary>
    Private Function Niveles(ByVal r As List(Of Object()), ByVal califica As Func(Of Integer, Integer)) As String
        ' The areas are listed in the order PLEN, PSPC, PENS, PHYC, which is the order Fila prints
        ' the results in.
        Dim areas() As String = {"LENGUAJES", "SABERES Y PENSAMIENTO CIENTÍFICO", "ÉTICA, NATURALEZA Y SOCIEDADES", "DE LO HUMANO Y LO COMUNITARIO"}
        Return String.Join(",", areas.Select(Function(a)
                                                 ' For each area, s sums the rating times PESO over
                                                 ' that area's items. For example, three items of
                                                 ' weight 2 rated 3 give 18, which is above 16, so
                                                 ' AD. A single item of weight 4 rated 1 gives 4,
                                                 ' which is RA.
                                                 Dim s As Integer = Enumerable.Range(0, r.Count).Where(Function(i) r(i)(2) = a).Sum(Function(i) califica(i) * r(i)(1))
                                                 Return If(s > 16, "AD", If(s > 8, "EPD", If(s > 0, "RA", "SE")))
                                             End Function))
    End Function

    ''' <summary>
    ''' A key as the capture form receives it (KeyPreview): 0-3 rate the item.
    ''' </summary>
    Private Sub Tecla(ByVal c As Char)
        ' The key goes to Form14 itself rather than to a control, so the rating passes through the
        ' form's own key handling.
        Protegido(F.Form14, "OnKeyPress", New KeyPressEventArgs(c))
    End Sub

    Private Sub Teclas(ByVal n As Integer, ByVal califica As Func(Of Integer, Integer))
        For i As Integer = 0 To n - 1
            ' CStr of the rating gives a one-digit string that converts to its Char, so califica
            ' must return 0 to 9. Each key rates the current item and moves on, and on the last
            ' item the position stays put: 25 keys after item 1 end on 26 DE 26.
            Tecla(CStr(califica(i)))
        Next
    End Sub

    ''' <summary>
    ''' Clicks a row of the review grid, as the user picks a student.
    ''' </summary>
    Private Sub EligeFila(ByVal fila As Integer)
        ' Column 4 holds the student's name, which is where the group-switch check reads it. The
        ' current cell and the click both use that column, so the form's click handler sees the
        ' chosen row.
        F.Form15.DataGridView1.CurrentCell = F.Form15.DataGridView1.Rows(fila).Cells(4)
        Protegido(F.Form15.DataGridView1, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(4, fila, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
    End Sub

    Private Function Colores() As String
        ' One color name per row in grid order, as in "Blue,Red,Blue" for a duplicate, an
        ' uncaptured student and the duplicate again.
        Return String.Join(",", F.Form15.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.ForeColor.Name))
    End Function

    <Fact>
    Public Sub Capturar_DesdeElMenu_CalificaConRatonYTeclas_GrabaYPasaAlSiguiente()
        Ejecuta(Sub()
                    Alumnos("PRIMARIA", "4", "A,1,ANA", "A,2,LUIS", "B,1,EVA")
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "4")
                    F.Form4.Button2.PerformClick()
                    Dim f14 = F.Form14
                    Assert.True(f14.Visible)
                    Assert.False(F.Form4.Visible)
                    ' The header shows school, shift, level and grade, then group, list number and
                    ' name, then the position of the first of 26 items, its column name and its
                    ' area.
                    Assert.Equal({"09DPR0001A", "MATUTINO", "PRIMARIA", "4", "A", "1", "ANA", "1 DE 26", "EIA1_C1_A1", "SABERES Y PENSAMIENTO CIENTÍFICO"},
                                 {f14.Label2.Text, f14.Label3.Text, f14.Label5.Text, f14.Label6.Text, f14.ComboBox1.Text, f14.ComboBox2.Text, f14.Label9.Text, f14.Label8.Text, f14.Label1.Text, f14.Label12.Text})
                    Assert.Equal({"A", "B"}, f14.ComboBox1.Items.Cast(Of Object).Select(Function(x) CStr(x)))
                    ' The mouse rates item 1 (its stored digit becomes 2), and Button2 moves on to
                    ' item 2.
                    Clic(f14.PictureBox13)
                    Clic(f14.Button2)
                    Assert.Equal("2 DE 26", f14.Label8.Text)
                    Teclas(25, Function(i) 3)
                    Assert.Equal("26 DE 26", f14.Label8.Text)
                    ' On the last item, Button2, the forward step, is disabled.
                    Assert.False(f14.Button2.Enabled)
                    Clic(f14.PictureBox20)
                    Assert.Equal({Grabado}, Mensajes)
                    Assert.Equal("2" & New String("3"c, 25) & " AD,AD,AD,AD", Fila("PRIMARIA", "4", "ANA"))
                    ' Saving moves to the next list number in the group and back to item 1.
                    Assert.Equal({"2", "LUIS", "1 DE 26"}, {f14.ComboBox2.Text, f14.Label9.Text, f14.Label8.Text})
                    ' PictureBox3 disposes the capture and shows the menu again.
                    Clic(f14.PictureBox3)
                    Assert.True(f14.IsDisposed)
                    Assert.True(F.Form4.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Grabar_SeNiegaMientrasUnaConsignaNoTieneValor_ElRatonLaDesmarca()
        Ejecuta(Sub()
                    Alumnos("PRIMARIA", "4", "A,1,ANA", "B,1,EVA")
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "4")
                    F.Form4.Button2.PerformClick()
                    Dim f14 = F.Form14
                    ' Changing the group to B loads its first student, EVA.
                    f14.ComboBox1.Text = "B"
                    Assert.Equal({"1", "EVA"}, {f14.ComboBox2.Text, f14.Label9.Text})
                    ' Saving with no item rated is refused.
                    Clic(f14.PictureBox20)
                    Teclas(26, Function(i) 0)
                    ' After 26 zeros, Button1 steps back to item 25 and reenables Button2.
                    Clic(f14.Button1)
                    Assert.Equal({"25 DE 26", "EIA2_C5_A2"}, {f14.Label8.Text, f14.Label1.Text})
                    Assert.True(f14.Button2.Enabled)
                    ' The mouse unmarks item 25, so a second save is refused too, and no area
                    ' result has been written to any row.
                    Clic(f14.PictureBox7)
                    Clic(f14.PictureBox20)
                    Assert.Equal(2, Mensajes.Count)
                    Assert.All(Mensajes, Sub(m) Assert.StartsWith("¡ EXISTE UNA O MÁS CONSIGNAS SIN VALORACIÓN !", m))
                    Assert.Equal(0L, Consulta("SELECT count(*) FROM alumnos WHERE PLEN IS NOT NULL"))
                    ' Rating item 25 with 1 moves on to item 26 and completes the student, so the
                    ' next save passes. The row reads 24 zeros, then 1, then 0, giving RA in PLEN
                    ' and SE in the other areas.
                    Tecla("1"c)
                    Assert.Equal("26 DE 26", f14.Label8.Text)
                    Clic(f14.PictureBox20)
                    Assert.Equal(Grabado, Mensajes.Last())
                    Assert.Equal(New String("0"c, 24) & "10 RA,SE,SE,SE", Fila("PRIMARIA", "4", "EVA"))
                    ' Group A's student keeps the "X" set by Alumnos, so saving EVA wrote only her
                    ' row.
                    Assert.Equal("X", Consulta("SELECT EIA1_C1_A1 FROM alumnos WHERE GRUPO = 'A'"))
                End Sub)
    End Sub

    ''' <summary>
    ''' With no students the cover PictureBox18 lies over the capture and review buttons; the
    ''' keyboard (Tab, Space) still reaches them.
    ''' </summary>
    <Fact>
    Public Sub CapturarYRevisar_SinAlumnos_AvisanYVuelvenAlMenu()
        Ejecuta(Sub()
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "4")
                    ' PerformClick reaches the buttons under the cover; each one warns and the
                    ' menu stays up.
                    F.Form4.Button2.PerformClick()
                    Assert.True(F.Form4.Visible)
                    F.Form4.Button3.PerformClick()
                    Assert.Equal(2, Mensajes.Count)
                    Assert.All(Mensajes, Sub(m) Assert.Equal("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", m))
                    Assert.True(F.Form4.Visible)
                End Sub)
    End Sub

    ''' <summary>
    ''' Each grade's layout, with the phase that Form3 sets: two students rated differently by keys,
    ''' their items stored in the columns the schema's items name, the area results from the items'
    ''' areas and weights, and the review grid showing the same.
    ''' </summary>
    <Theory>
    <InlineData("PREESCOLAR", "3", "2")>
    <InlineData("PRIMARIA", "1", "3")>
    <InlineData("PRIMARIA", "2", "3")>
    <InlineData("PRIMARIA", "3", "4")>
    <InlineData("PRIMARIA", "4", "4")>
    <InlineData("PRIMARIA", "5", "5")>
    <InlineData("PRIMARIA", "6", "5")>
    <InlineData("SECUNDARIA", "1", "6")>
    <InlineData("SECUNDARIA", "2", "6")>
    <InlineData("SECUNDARIA", "3", "6")>
    Public Sub CadaGrado_DisposicionYNivelesConLaFaseDeForm3(ByVal nivel As String, ByVal grado As String, ByVal fase As String)
        Ejecuta(Sub()
                    Alumnos(nivel, grado, "A,1,ANA", "A,2,LUIS")
                    Dim r = Reactivos(nivel, grado)
                    ' ana rates the items 0,1,2,3,0,… and luis rates them 3 minus that (Mod binds
                    ' before minus). Every item therefore gets two different ratings, and the
                    ' weighted area sums differ.
                    Dim ana As Func(Of Integer, Integer) = Function(i) i Mod 4
                    Dim luis As Func(Of Integer, Integer) = Function(i) 3 - i Mod 4
                    AlMenu("09DPR0001A", "MATUTINO", nivel, grado)
                    ' Index 8 of datos must hold the phase that Form3 set for this level and
                    ' grade.
                    Assert.Equal(fase, datos(8))
                    F.Form4.Button2.PerformClick()
                    Dim f14 = F.Form14
                    Assert.Equal("1 DE " & r.Count, f14.Label8.Text)
                    ' Form14 has item images imag1 to imag31. Exactly as many are visible as the
                    ' grade has items, and Find()(0) requires all 31 to exist.
                    Assert.Equal(r.Count, Enumerable.Range(1, 31).Count(Function(k) f14.Controls.Find("imag" & k, True)(0).Visible))
                    ' The keys rate ANA's whole list, the save moves on to LUIS, and his keys
                    ' follow.
                    Teclas(r.Count, ana)
                    Clic(f14.PictureBox20)
                    Teclas(r.Count, luis)
                    Clic(f14.PictureBox20)
                    Assert.Equal({Grabado, Grabado}, Mensajes)
                    ' The expected row is each item's rating digit in order, a space, then
                    ' Niveles' four results; this is the same shape Fila reads back.
                    Dim esperado = Function(c As Func(Of Integer, Integer)) String.Concat(Enumerable.Range(0, r.Count).Select(Function(i) c(i))) & " " & Niveles(r, c)
                    Assert.Equal(esperado(ana), Fila(nivel, grado, "ANA"))
                    Assert.Equal(esperado(luis), Fila(nivel, grado, "LUIS"))
                    ' The two students' area results must differ, so the comparison with Niveles
                    ' is not satisfied by one shared answer.
                    Assert.NotEqual(Fila(nivel, grado, "ANA").Split(" "c)(1), Fila(nivel, grado, "LUIS").Split(" "c)(1))
                    Clic(f14.PictureBox3)
                    F.Form4.Button3.PerformClick()
                    Dim g = F.Form15.DataGridView1
                    ' The review grid's first six columns are fixed; the rest are the item columns
                    ' in Reactivos order, with padded headers.
                    Assert.Equal(r.Select(Function(x) CStr(x(0))), g.Columns.Cast(Of DataGridViewColumn).Skip(6).Select(Function(c) c.HeaderText.Trim()))
                    Assert.Equal(esperado(ana).Split(" "c)(0), String.Concat(g.Rows(0).Cells.Cast(Of DataGridViewCell).Skip(6).Select(Function(c) c.Value)))
                    ' Both students are rated and their names are distinct, so both rows stay
                    ' black.
                    Assert.Equal("Black,Black", Colores())
                    Assert.Equal("Registros: 2", F.Form15.Label4.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Revisar_RojoSinCapturar_AzulRepetidos_CuentaPorGrupo_YRegresaAlMenu()
        Ejecuta(Sub()
                    ' ANA appears twice in group A, and PEDRO is left with "X". The UPDATE rates
                    ' every item 1 and sets PLEN only for the others.
                    Alumnos("PRIMARIA", "1", "A,1,ANA", "A,2,PEDRO", "A,3,ANA", "B,1,EVA")
                    Consulta("UPDATE alumnos SET " & String.Join(",", Reactivos("PRIMARIA", "1").Select(Function(x) x(0) & "='1'")) & ", PLEN='RA' WHERE ALUMNO <> 'PEDRO'")
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "1")
                    F.Form4.Button3.PerformClick()
                    Dim f15 = F.Form15
                    Assert.True(f15.Visible)
                    Assert.False(F.Form4.Visible)
                    Assert.Equal({"PRIMARIA", "1", "A", "Registros: 3"}, {f15.Label1.Text, f15.Label2.Text, f15.ComboBox1.Text, f15.Label4.Text})
                    ' In list order: the first ANA is blue as a duplicate, PEDRO is red as
                    ' uncaptured, and the second ANA is blue.
                    Assert.Equal("Blue,Red,Blue", Colores())
                    ' Modify and Delete stay disabled until a row is chosen.
                    Assert.False(f15.Button1.Enabled OrElse f15.Button2.Enabled)
                    f15.ComboBox1.Text = "B"
                    Assert.Equal({"Registros: 1", "EVA", "Black"}, {f15.Label4.Text, CStr(f15.DataGridView1.Rows(0).Cells(4).Value), Colores()})
                    Clic(f15.PictureBox2)
                    Assert.True(f15.IsDisposed)
                    Assert.True(F.Form4.Visible)
                    ' Back at the menu, the no-students cover is hidden while PictureBox22 and
                    ' PictureBox26 stay visible. In the next test, once every student is rated,
                    ' they are hidden as well.
                    Assert.Equal({False, True, True}, {F.Form4.PictureBox18.Visible, F.Form4.PictureBox22.Visible, F.Form4.PictureBox26.Visible})
                End Sub)
    End Sub

    <Fact>
    Public Sub Revisar_Modificar_AbreLaCapturaDelAlumno_YRegresaARevisar()
        Ejecuta(Sub()
                    Alumnos("PRIMARIA", "1", "A,1,ANA", "A,2,PEDRO")
                    Consulta("UPDATE alumnos SET " & String.Join(",", Reactivos("PRIMARIA", "1").Select(Function(x) x(0) & "='2'")) & ", PLEN='EPD' WHERE ALUMNO = 'ANA'")
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "1")
                    F.Form4.Button3.PerformClick()
                    ' Row 1 is PEDRO; Modify opens his capture and hides the review.
                    EligeFila(1)
                    F.Form15.Button1.PerformClick()
                    Dim f14 = F.Form14
                    Assert.False(F.Form15.Visible)
                    Assert.Equal({"A", "2", "PEDRO"}, {f14.ComboBox1.Text, f14.ComboBox2.Text, f14.Label9.Text})
                    ' Grade 1 has 10 items, and rating all of them 2 gives EPD in every area.
                    Teclas(10, Function(i) 2)
                    Clic(f14.PictureBox20)
                    Assert.Equal("2222222222 EPD,EPD,EPD,EPD", Fila("PRIMARIA", "1", "PEDRO"))
                    Clic(f14.PictureBox3)
                    ' Closing a capture that was opened from the review returns to the review, not
                    ' to the menu.
                    Assert.True(F.Form15.Visible)
                    Assert.False(F.Form4.Visible)
                    EligeFila(0)
                    F.Form15.Button1.PerformClick()
                    ' Clicking Label1 shows the student's stored ratings, each followed by a
                    ' comma.
                    Clic(F.Form14.Label1)
                    Assert.Equal("2,2,2,2,2,2,2,2,2,2,", Mensajes.Last())
                    Clic(F.Form14.PictureBox3)
                    Clic(F.Form15.PictureBox2)
                    Assert.True(F.Form4.Visible)
                    ' Every student is rated now, so none of the three covers shows.
                    Assert.Equal({False, False, False}, {F.Form4.PictureBox18.Visible, F.Form4.PictureBox22.Visible, F.Form4.PictureBox26.Visible})
                End Sub)
    End Sub

    <Fact>
    Public Sub Revisar_Eliminar_BorraSoloConSi()
        Ejecuta(Sub()
                    Alumnos("PRIMARIA", "1", "A,1,ANA", "A,2,PEDRO", "A,3,LUIS")
                    AlMenu("09DPR0001A", "MATUTINO", "PRIMARIA", "1")
                    F.Form4.Button3.PerformClick()
                    EligeFila(1)
                    ' Respuesta answers the confirmation prompt: No leaves all three rows in
                    ' place.
                    Respuesta = DialogResult.No
                    F.Form15.Button2.PerformClick()
                    Assert.Equal(3L, Consulta("SELECT count(*) FROM alumnos"))
                    Respuesta = DialogResult.Yes
                    F.Form15.Button2.PerformClick()
                    ' Messages holds the confirmation prompt first and the success message last.
                    Assert.Equal("EL REGISTRO SE HÁ ELIMINADO CON ÉXITO", Mensajes.Last())
                    Assert.StartsWith("EL REGISTRO SELECCIONADO SE ELIMINARÁ", Mensajes(0))
                    Assert.Equal("ANA,LUIS", Consulta("SELECT group_concat(ALUMNO) FROM alumnos"))
                    Assert.Equal("Registros: 2", F.Form15.Label4.Text)
                    ' After the delete no row is chosen, so Delete is disabled again.
                    Assert.False(F.Form15.Button2.Enabled)
                End Sub)
    End Sub
End Class

''' <summary>
''' Students (JOBS 10-13): capture, edit and delete in Form13, and the import of an Excel workbook
''' (Form7, Form6, Form8), all opened from the grade menu through Form23.
''' </summary>
Public Class EstudiantesPruebas
    ''' <summary>
    ''' AlMenu opens the menu for this school and shift, and Renglon and Inserta write rows with the
    ''' same values, so those rows belong to the grade being worked on. Rows with another CCT or
    ''' grade are the ones the import leaves out.
    ''' </summary>
    Private Const CCT As String = "09DPR0001A"
    Private Const TURNO As String = "VESPERTINO"
    ''' <summary>
    ''' The sheet-fault message. Most faults expect CORRIJA, which is this text plus a closing
    ''' instruction; the "consulta" case expects FORMATO alone.
    ''' </summary>
    Private Const FORMATO As String = " ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" & vbCrLf & "- VERIFIQUE SU HOJA DE EXCEL"
    Private Const CORRIJA As String = FORMATO & ", CORRIJA Y VUELVA A EJECUTAR EL PROCEDIMIENTO NUEVAMENTE"
    Private Const IMPORTADO As String = "¡ SE HA IMPORTADO CORRECTAMENTE LA LISTA CON LOS NOMBRES DE LA HOJA DE EXCEL !"

    ''' <summary>
    ''' Lets the screens' timers run (Form13 refreshes its grid for 0.8 s, Form6 shows Form8 after 0.8 s).
    ''' </summary>
    Private Shared Sub Espera(ByVal ms As Integer)
        ' Pumps the message loop with DoEvents until the deadline, so WinForms timers on this
        ' thread can fire. Sleeping for the whole time would block them. The 10 ms sleep keeps the
        ' loop from spinning.
        Dim fin As Date = Now.AddMilliseconds(ms)
        Do While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' A click on row r of the grid.
    ''' </summary>
    Private Shared Sub Fila(ByVal g As DataGridView, ByVal r As Integer)
        ' Setting CurrentCell first moves the grid's selection to row r. OnCellClick is protected
        ' on DataGridView, so it is raised through Protegido with column 1 and row r.
        g.CurrentCell = g.Rows(r).Cells(1)
        Protegido(g, "OnCellClick", New DataGridViewCellEventArgs(1, r))
    End Sub

    Private Shared Function Nombres(ByVal g As DataGridView) As String
        ' Column 1 holds the student's name (a grid with ANA and LUIS gives "ANA,LUIS"). An empty
        ' grid gives "".
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
    End Function

    ''' <summary>
    ''' The students stored, as "group+list name gender ID", ordered by group and list number.
    ''' </summary>
    Private Shared Function Alumnos() As String
        ' A student with group A, list 1, ANA, NIÑA and ID 111 gives "A1 ANA NIÑA 111", and a NULL
        ' ID shows as "-". In SQLite, a NULL ALUMNO or GENERO makes the whole row's text NULL,
        ' which group_concat skips. The outer ifnull turns "no rows" into "".
        Return Consulta("Select ifnull(group_concat(GRUPO || NLISTA || ' ' || ALUMNO || ' ' || GENERO || ' ' || ifnull(MATRICULA, '-'), ', '), '') From (Select * From alumnos Order By GRUPO, NLISTA)")
    End Function

    ''' <summary>
    ''' Always stores PRIMARIA, grade 4 and ID '0', which Alumnos shows as "A1 ANA NIÑA 0". The
    ''' values go into the SQL text as they are, so callers pass names without apostrophes.
    ''' </summary>
    Private Shared Sub Inserta(ByVal grupo As String, ByVal nlista As Integer, ByVal alumno As String, ByVal genero As String)
        Consulta("Insert Into alumnos (CCT, TURNO, NIVEL, GRADO, GRUPO, NLISTA, ALUMNO, GENERO, MATRICULA) Values ('" & CCT & "', '" & TURNO & "', 'PRIMARIA', '4', '" & grupo & "', " & nlista & ", '" & alumno & "', '" & genero & "', '0')")
    End Sub

    ''' <summary>
    ''' Writes a workbook whose sheet (Hoja1) has the columns Form6 reads and the given rows.
    ''' </summary>
    Private Shared Function Libro(ByVal ParamArray filas()() As Object) As String
        ' Every call writes the same file, so each workbook replaces the previous one.
        Dim archivo As String = Carpeta & "lista.xlsx"
        Using l As New ClosedXML.Excel.XLWorkbook()
            Dim h = l.Worksheets.Add("Hoja1")
            Dim columnas() As String = {"CCT", "TURNO", "GRADO", "Grupo", "NLISTA", "ESTUDIANTE", "GENERO", "MATRICULA_OPC"}
            For c As Integer = 0 To columnas.Length - 1
                ' ClosedXML counts from 1: the header names fill row 1, columns 1 to 8.
                h.Cell(1, c + 1).Value = columnas(c)
            Next
            For r As Integer = 0 To filas.Length - 1
                For c As Integer = 0 To filas(r).Length - 1
                    ' Data starts at row 2, under the header. A Nothing entry leaves its cell
                    ' blank, which is how a row gets an empty name or no ID.
                    If filas(r)(c) IsNot Nothing Then h.Cell(r + 2, c + 1).Value = filas(r)(c)
                Next
            Next
            l.SaveAs(archivo)
        End Using
        Return archivo
    End Function

    Private Shared Sub Cambia(ByVal archivo As String, ByVal cambio As Action(Of ClosedXML.Excel.IXLWorksheet))
        ' Opens the saved workbook, applies the change to its first sheet (ClosedXML counts sheets
        ' from 1) and saves it in place. This is used to delete a column or rename the sheet.
        Using l As New ClosedXML.Excel.XLWorkbook(archivo)
            cambio(l.Worksheet(1))
            l.Save()
        End Using
    End Sub

    Private Shared Function Renglon(ByVal grupo As String, ByVal nlista As Object, ByVal nombre As String, ByVal genero As String, Optional ByVal matricula As String = Nothing) As Object()
        ' The order follows the header: CCT, TURNO, grade 4, group, list number, name, gender, ID.
        ' nlista is an Object so a test can pass text such as "3A", and a Nothing ID leaves that
        ' cell empty.
        Return New Object() {CCT, TURNO, 4, grupo, nlista, nombre, genero, matricula}
    End Function

    ''' <summary>
    ''' Whether Form7 was still open when its CONTINUAR returned (Form6 closes it after an import).
    ''' </summary>
    Private Shared sigueForm7 As Boolean

    ''' <summary>
    ''' On Form23, IMPORTAR LISTA DE EXCEL: Form7 takes the workbook and CONTINUAR; on Form6, enForm6
    ''' runs (if given), then IMPORTAR. Then the Form23 button despues, if given, is clicked.
    ''' </summary>
    Private Shared Sub Importa(ByVal archivo As String, Optional ByVal enForm6 As Action = Nothing, Optional ByVal despues As Button = Nothing)
        ' Form6's handler runs inside Form7's CONTINUAR click, which itself runs inside Form23's
        ' button click. That is why sigueForm7 is read only after the click returns, by which
        ' point Form6 has been shown and closed.
        Dialogos("Form6") = Sub(d)
                                If enForm6 IsNot Nothing Then enForm6()
                                Clic(F.Form6.Button1)
                            End Sub
        Dialogos("Form7") = Sub(d)
                                F.Form7.TextBox1.Text = archivo
                                Clic(F.Form7.Button2)
                                ' False means Form6 closed Form7 (a successful import). True means
                                ' the error path left Form7 open.
                                sigueForm7 = F.Form7.Visible
                            End Sub
        Dialogos("Form23") = Sub(d)
                                 Clic(F.Form23.Button2)
                                 If despues IsNot Nothing Then Clic(despues)
                             End Sub
        ' Form4.Button1 opens Form23, so every Dialogos entry must be registered before this
        ' click.
        Clic(F.Form4.Button1)
    End Sub

    <Fact>
    Public Sub Capturar_GrabaAlumnosDelGrupo_RechazaNombreVacioYNumeroRepetido()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    Dim alAbrir As Boolean = True, lista As String = "", siguiente As String = ""
                    Dialogos("Form13") = Sub(d)
                                             Dim t = F.Form13
                                             ' The first GRABAR has no name and gives the first
                                             ' expected message. ANA gets no gender, so the first
                                             ' choice, NIÑA, is stored.
                                             Clic(t.Button1)
                                             t.TextBox1.Text = "ANA"
                                             t.TextBox2.Text = "123"
                                             Clic(t.Button1)
                                             t.TextBox1.Text = "LUIS"
                                             t.ComboBox3.Text = "NIÑO"
                                             Clic(t.Button1)
                                             ' Read after two saves in group A, so the next list
                                             ' number is "3".
                                             siguiente = t.ComboBox2.Text
                                             ' List number 1 already belongs to ANA, so this save
                                             ' gives the duplicate-number message and OTRA is
                                             ' never stored.
                                             t.ComboBox2.Text = "1"
                                             t.TextBox1.Text = "OTRA"
                                             Clic(t.Button1)
                                             ' Waits past Form13's 0.8 s refresh so the grid shows
                                             ' what was saved: ANA and LUIS, without OTRA.
                                             Espera(1000)
                                             lista = Nombres(t.DataGridView1)
                                             ' Another group: the gender goes back to the first choice.
                                             t.ComboBox1.Text = "B"
                                             t.TextBox1.Text = "EVA"
                                             Clic(t.Button1)
                                             ' Button2 closes Form13; Form23's Button3 is read
                                             ' before and after this, in alAbrir and in the final
                                             ' assertion.
                                             Clic(t.Button2)
                                         End Sub
                    Dialogos("Form23") = Sub(d)
                                             ' Read before Button1 opens Form13, when no students
                                             ' are stored yet.
                                             alAbrir = F.Form23.Button3.Enabled
                                             Clic(F.Form23.Button1)
                                         End Sub
                    Clic(F.Form4.Button1)
                    ' The forms opened, in order, and the messages shown, in order: one for the
                    ' empty name and one for the repeated number.
                    Assert.Equal({"Form23", "Form13"}, Abiertos)
                    Assert.Equal({"¡ PARA CONTINUAR CON LA CAPTURA, ASIGNAR EL NOMBRE DEL ESTUDIANTE !", "! EL NÚMERO DE LISTA QUE INTENTA INGRESAR YA EXISTE EN BASE DE DATOS ¡" & vbCrLf & "- ASIGNAR OTRO NÚMERO"}, Mensajes)
                    Assert.Equal("A1 ANA NIÑA 123, A2 LUIS NIÑO 0, B1 EVA NIÑA 0", Alumnos())
                    Assert.Equal("3", siguiente)
                    Assert.Equal("ANA,LUIS", lista)
                    ' Primary 3rd-4th grade: 26 items to rate, EIA1_C1_B3 among them, EIA1_C5_A1 not.
                    Assert.Equal("CIUDAD DE MÉXICO PRIMARIA 4 X -", Consulta("Select ENTIDAD || ' ' || NIVEL || ' ' || FASE || ' ' || EIA1_C1_B3 || ' ' || ifnull(EIA1_C5_A1, '-') From alumnos Where NLISTA = 2"))
                    ' Form23's ratings button follows the students: off at first, on after CERRAR.
                    Assert.False(alAbrir)
                    Assert.True(F.Form23.Button3.Enabled)
                    Assert.False(F.Form4.PictureBox18.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Modificar_CambiaElAlumnoDeLaFilaElegida()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    Inserta("A", 1, "ANA", "NIÑA")
                    Inserta("A", 2, "LUIS", "NIÑO")
                    Dim elegido As String = "", despues As String = ""
                    Dialogos("Form13") = Sub(d)
                                             Dim t = F.Form13
                                             ' Lets the first grid refresh finish so row 1 is LUIS
                                             ' before it is picked.
                                             Espera(1000)
                                             Fila(t.DataGridView1, 1)
                                             ' Picking a row turns GRABAR into MODIFICAR, enables
                                             ' Button3 and loads the row's values: "MODIFICAR True
                                             ' 2 LUIS NIÑO 0".
                                             elegido = String.Join(" ", t.Button1.Text, t.Button3.Enabled, t.ComboBox2.Text, t.TextBox1.Text, t.ComboBox3.Text, t.TextBox2.Text)
                                             t.TextBox1.Text = "LUISA"
                                             t.ComboBox3.Text = "NIÑA"
                                             t.TextBox2.Text = "77"
                                             Clic(t.Button1)
                                             ' After the change is saved, the form goes back to
                                             ' GRABAR with the next free list number, 3.
                                             despues = t.Button1.Text & " " & t.ComboBox2.Text
                                             ' Picked while the grid still refreshes: the refresh moves the grid's current row.
                                             Fila(t.DataGridView1, 1)
                                             Espera(1000)
                                             ' Only the ID changes in this save. The expected "A2
                                             ' LUISA NIÑA 88" shows it updated the same student,
                                             ' not ANA, and kept the first edit.
                                             t.TextBox2.Text = "88"
                                             Clic(t.Button1)
                                         End Sub
                    Dialogos("Form23") = Sub(d) Clic(F.Form23.Button1)
                    Clic(F.Form4.Button1)
                    Assert.Equal("MODIFICAR True 2 LUIS NIÑO 0", elegido)
                    Assert.Equal("A1 ANA NIÑA 0, A2 LUISA NIÑA 88", Alumnos())
                    Assert.Equal("GRABAR 3", despues)
                End Sub)
    End Sub

    <Fact>
    Public Sub Eliminar_PreguntaYBorraSoloConSi()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    Inserta("A", 1, "ANA", "NIÑA")
                    Inserta("A", 2, "LUIS", "NIÑO")
                    Dim conNo As String = "", lista As String = ""
                    Dialogos("Form13") = Sub(d)
                                             Dim t = F.Form13
                                             ' Picked while the grid still refreshes: the refresh moves the grid's current row.
                                             Fila(t.DataGridView1, 1)
                                             Espera(1000)
                                             ' With No, Button3 asks and deletes nothing, so conNo
                                             ' still lists both students.
                                             Respuesta = DialogResult.No
                                             Clic(t.Button3)
                                             conNo = Alumnos()
                                             ' With Yes, the same question is asked again and LUIS
                                             ' is deleted. That makes two identical messages in
                                             ' Mensajes.
                                             Respuesta = DialogResult.Yes
                                             Clic(t.Button3)
                                             Espera(1000)
                                             ' After the refresh, only ANA is left in the grid and
                                             ' Button1 reads GRABAR again.
                                             lista = Nombres(t.DataGridView1) & " " & t.Button1.Text
                                         End Sub
                    Dialogos("Form23") = Sub(d) Clic(F.Form23.Button1)
                    Clic(F.Form4.Button1)
                    Dim pregunta As String = "¡ SE ELIMINARÁ EL ESTUDIANTE SELECCIONADO !" & vbCrLf & "- DESEA CONTINUAR ?"
                    Assert.Equal({pregunta, pregunta}, Mensajes)
                    Assert.Equal("A1 ANA NIÑA 0, A2 LUIS NIÑO 0", conNo)
                    Assert.Equal("A1 ANA NIÑA 0", Alumnos())
                    Assert.Equal("ANA GRABAR", lista)
                End Sub)
    End Sub

    ''' <summary>
    ''' The workbook of the user's trial: three groups of this school, shift and grade, a list number
    ''' above 999, names empty, blank and with an apostrophe, genders in every spelling, and rows of
    ''' another grade and another school.
    ''' </summary>
    <Fact>
    Public Sub Importar_AgregaLosGruposDeLaHoja()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    Dim grupos As String = ""
                    ' The expected result traces each row. M and MUJER are stored as NIÑA, H and
                    ' HOMBRE as NIÑO. An empty or blank name becomes "*", and so does the
                    ' apostrophe in O'HARA. The row with list number 1200 is absent, and so are
                    ' the grade-5 row and the other school's row.
                    Dim archivo As String = Libro(Renglon("A", 1, "ANA LOPEZ", "M", "111"), Renglon("A", 2, Nothing, "H"), Renglon("A", 1200, "MIL", "H"), Renglon("A", 3, "   ", "NIÑA", "3"),
                                                  Renglon("B", 1, "BETO", "HOMBRE", "4"), Renglon("B", 2, "O'HARA", "X", "5"), Renglon("C", 1, "CARLA", "MUJER", "6"),
                                                  New Object() {CCT, TURNO, 5, "D", 1, "OTRO GRADO", "M"}, New Object() {"09DPR0002B", TURNO, 4, "E", 1, "OTRA ESCUELA", "M"})
                    ' The sheet's three groups label the first three checkboxes. The fourth box
                    ' has no group and is disabled.
                    Importa(archivo, Sub() grupos = String.Join(" ", F.Form6.CheckBox1.Text, F.Form6.CheckBox2.Text, F.Form6.CheckBox3.Text, F.Form6.CheckBox4.Text, F.Form6.CheckBox4.Enabled))
                    Assert.Equal({"Form23", "Form7", "Form6"}, Abiertos)
                    Assert.Equal("A B C - - False", grupos)
                    Assert.Equal({IMPORTADO}, Mensajes)
                    ' archivoexcel keeps the path given in Form7.
                    Assert.Equal(archivo, archivoexcel)
                    Assert.Equal("A1 ANA LOPEZ NIÑA 111, A2 * NIÑO -, A3 * NIÑA 3, B1 BETO NIÑO 4, B2 O*HARA - - 5, C1 CARLA NIÑA 6", Alumnos())
                    ' All six stored rows carry the derived values: entity, phase 4, EIA1_C1_B3
                    ' marked and EIA1_C5_A1 left NULL.
                    Assert.Equal(6L, Consulta("Select count(*) From alumnos Where ENTIDAD = 'CIUDAD DE MÉXICO' and TURNO = 'VESPERTINO' and NIVEL = 'PRIMARIA' and GRADO = '4' and FASE = '4' and EIA1_C1_B3 = 'X' and EIA1_C5_A1 Is Null"))
                    ' Form6 closes Form7; Form23 then enables the ratings.
                    Assert.False(sigueForm7)
                    Assert.True(F.Form23.Button3.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub Importar_GrupoYaCapturado_AvisaConForm8YSoloImportaLosMarcados()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    ' Group A already has a student, which makes Form6 open Form8 and block that
                    ' group.
                    Inserta("A", 5, "YA ESTABA", "NIÑA")
                    Dim estado As String = ""
                    Importa(Libro(Renglon("A", 1, "ANA", "M"), Renglon("B", 1, "BETO", "H"), Renglon("C", 1, "CARLA", "M")),
                            Sub()
                                ' Waits past Form6's 0.8 s timer so Form8 has opened. Then the
                                ' checkbox for group A is disabled while B and IMPORTAR stay
                                ' enabled.
                                Espera(1200)
                                estado = String.Join(" ", F.Form6.CheckBox1.Enabled, F.Form6.CheckBox2.Enabled, F.Form6.Button1.Enabled)
                                ' Unchecking group C leaves only B to import. The expected result
                                ' keeps A5 and adds B1 only.
                                F.Form6.CheckBox3.Checked = False
                            End Sub)
                    Assert.Equal({"Form23", "Form7", "Form6", "Form8"}, Abiertos)
                    Assert.Equal("False True True", estado)
                    Assert.Equal("A5 YA ESTABA NIÑA 0, B1 BETO NIÑO -", Alumnos())
                End Sub)
    End Sub

    <Fact>
    Public Sub Importar_Secundaria_GuardaHombreMujerYLosReactivosDeTercero()
        Ejecuta(Sub()
                    AlMenu("09DES0001Z", "MATUTINO", "SECUNDARIA", "3")
                    ' In secondary school, NIÑA is stored as MUJER and H as HOMBRE.
                    Importa(Libro(New Object() {"09DES0001Z", "MATUTINO", 3, "A", 1, "ANA", "NIÑA"}, New Object() {"09DES0001Z", "MATUTINO", 3, "A", 2, "LUIS", "H"}))
                    Assert.Equal("A1 ANA MUJER -, A2 LUIS HOMBRE -", Alumnos())
                    ' Grade 3 of secondary school gives phase 6, with EIA2_C1_A3 marked and
                    ' EIA1_C5_A1 NULL.
                    Assert.Equal(2L, Consulta("Select count(*) From alumnos Where FASE = '6' and EIA2_C1_A3 = 'X' and EIA1_C5_A1 Is Null"))
                End Sub)
    End Sub

    ''' <summary>
    ''' Each fault of the workbook and the message Form7 or Form6 gives for it: a list number that is
    ''' not a number (13: the groups imported so far are taken back), a missing column (3265), an ID
    ''' longer than the field (multiple-step: the rows before it stay), a column of the query gone
    ''' while Form6 is open, a sheet not named Hoja1, and no rows for this grade. Form7 stays open.
    ''' </summary>
    <Theory>
    <InlineData("numero")>
    <InlineData("columna")>
    <InlineData("largo")>
    <InlineData("consulta")>
    <InlineData("hoja")>
    <InlineData("grado")>
    Public Sub Importar_HojaConFallas_AvisaYDejaAbiertoForm7(ByVal falla As String)
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    ' The third row's list number "3A" is not a number. This is the "numero" case,
                    ' which changes nothing else; quedan stays "" because the groups imported
                    ' before it are taken back.
                    Dim archivo As String = Libro(Renglon("A", 1, "ANA", "M"), Renglon("B", 1, "BETO", "H", "123"), Renglon("B", "3A", "EVA", "M"))
                    Dim enForm6 As Action = Nothing
                    Dim esperado As String = CORRIJA, quedan As String = ""
                    Select Case falla
                        Case "columna"
                            ' Column 8 is MATRICULA_OPC.
                            Cambia(archivo, Sub(h) h.Column(8).Delete())
                        Case "largo"
                            ' This workbook has no "3A" row; the fault is the 18-character ID in
                            ' row B2, so only A1 and B1 remain.
                            archivo = Libro(Renglon("A", 1, "ANA", "M"), Renglon("B", 1, "BETO", "H", "123"), Renglon("B", 2, "LUIS", "H", "HEGL100101HDFRRS09"))
                            quedan = "A1 ANA NIÑA -, B1 BETO NIÑO 123"
                        Case "consulta"
                            ' Column 4 is Grupo. It is deleted only once Form6 is open, after
                            ' Form7 has already read the sheet.
                            enForm6 = Sub() Cambia(archivo, Sub(h) h.Column(4).Delete())
                            esperado = FORMATO
                        Case "hoja"
                            Cambia(archivo, Sub(h) h.Name = "Lista")
                            esperado = " ¡ LA HOJA EN EXCEL DEBE IDENTIFICARSE CON EL NOMBRE [Hoja1] !" & vbCrLf & "- VERIFIQUE SU HOJA DE EXCEL"
                        Case "grado"
                            ' The only row is grade 5, so nothing matches grade 4.
                            archivo = Libro(New Object() {CCT, TURNO, 5, "A", 1, "ANA", "M"})
                            esperado = "¡ LA HOJA DE EXCEL NO TIENE ESTUDIANTES DE ESTA CCT, TURNO Y GRADO !"
                    End Select
                    Importa(archivo, enForm6)
                    Assert.Equal({esperado}, Mensajes)
                    Assert.Equal(quedan, Alumnos())
                    ' In the "hoja" and "grado" cases Form7 rejects the workbook before Form6
                    ' opens. In the other cases Form6 opens and gives the message.
                    Assert.Equal(falla <> "hoja" AndAlso falla <> "grado", Abiertos.Contains("Form6"))
                    Assert.True(sigueForm7)
                End Sub)
    End Sub

    ''' <summary>
    ''' A student imported without an ID (MATRICULA is NULL) can be picked in Form13 and changed.
    ''' </summary>
    <Fact>
    Public Sub Importar_AlumnoSinMatricula_SeModificaEnLaCaptura()
        Ejecuta(Sub()
                    AlMenu(CCT, TURNO, "PRIMARIA", "4")
                    Dim elegido As String = ""
                    Dialogos("Form13") = Sub(d)
                                             Dim t = F.Form13
                                             Espera(1000)
                                             Fila(t.DataGridView1, 0)
                                             elegido = t.Button1.Text & " " & t.TextBox1.Text & " [" & t.TextBox2.Text & "]"
                                             t.TextBox1.Text = "ANA MARIA"
                                             Clic(t.Button1)
                                         End Sub
                    ' despues is Form23.Button1, which opens Form13 once the import has finished,
                    ' so the Form13 handler sees the imported student.
                    Importa(Libro(Renglon("A", 1, "ANA", "M")), Nothing, F.Form23.Button1)
                    Assert.Equal({IMPORTADO}, Mensajes)
                    ' The NULL ID shows as an empty TextBox2.
                    Assert.Equal("MODIFICAR ANA []", elegido)
                    ' Saving through Form13 stores ID 0 where the import had left NULL.
                    Assert.Equal("A1 ANA MARIA NIÑA 0", Alumnos())
                End Sub)
    End Sub
End Class

Imports System.IO
Imports ClosedXML.Excel
Imports Mono.Data.Sqlite

''' <summary>
''' Export of the results to Excel workbooks: grade menu, EXPORTAR, EXPORTAR A EXCEL (JOBS 20).
''' </summary>
Public Class ExcelPruebas

    ''' <summary>
    ''' Puts a rated student of 09DPR0001A (primary) straight into alumnos: the ratings differ from
    ''' column to column and from student to student.
    ''' </summary>
    Private Shared Sub Alumno(ByVal grado As String, ByVal nlista As Integer, ByVal nombre As String, Optional ByVal turno As String = "VESPERTINO")
        ' Opens its own connection to the test database instead of using Consulta, because the
        ' insert below needs one bound parameter per column of alumnos.
        Using cn As New SqliteConnection("Data Source=" & CarpetaDatos & "bd24.25.1.mdb")
            cn.Open()
            Dim columnas As New List(Of String)
            Using cmd As New SqliteCommand("PRAGMA table_info(alumnos)", cn), r = cmd.ExecuteReader()
                While r.Read()
                    columnas.Add(r.GetString(1))
                End While
            End Using
            ' These twelve values fill the first twelve columns in table order; later checks show
            ' they land under ENTIDAD through LLAVE ESTATAL. The sixth is (grado+1)\2+2, e.g.
            ' grade "1" gives 1+2 = 3 and grade "3" gives 2+2 = 4. The last is "0" & nlista & "7",
            ' e.g. list number 2 gives "027". CInt throws if grado is not numeric.
            Dim datosAlumno As Object() = {"CIUDAD DE MÉXICO", "09DPR0001A", "ESCUELA PRUEBA", turno, "PRIMARIA", CStr((CInt(grado) + 1) \ 2 + 2), grado, "A", nombre, nlista, "MUJER", "0" & nlista & "7"}
            ' The statement has one positional "?" per column, and the loop below adds the
            ' parameters in that same column order.
            Using cmd As New SqliteCommand("Insert Into alumnos Values (" & String.Join(",", columnas.Select(Function(c) "?")) & ")", cn)
                For k = 0 To columnas.Count - 1
                    ' Columns 0-11 take datosAlumno. Columns above 58 take one of four text
                    ' ratings chosen by (k+nlista) Mod 4, e.g. k=59 and nlista=1 give 60 Mod 4 =
                    ' 0, so "SE". Columns 12-58 take "0", "1" or "2" from (k+nlista) Mod 3, e.g.
                    ' k=12 and nlista=2 give 2. Adding nlista makes students differ in the same
                    ' column.
                    cmd.Parameters.AddWithValue("p" & k, If(k < 12, datosAlumno(k), If(k > 58, {"SE", "RA", "EPD", "AD"}((k + nlista) Mod 4), CStr((k + nlista) Mod 3))))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads a workbook from the data folder and returns its sheet. Single throws if the workbook
    ''' has no sheet or more than one, so every caller also checks that the export wrote exactly one
    ''' sheet.
    ''' </summary>
    Private Shared Function Hoja(ByVal archivo As String) As IXLWorksheet
        Return New XLWorkbook(New MemoryStream(File.ReadAllBytes(CarpetaDatos & archivo))).Worksheets.Single()
    End Function

    ''' <summary>
    ''' Grades 1 and 3 have students (grade 3 a different layout from the menu's grade 1): EXPORTAR A
    ''' EXCEL offers and checks both, writes one workbook each into ruta, tells where, and Form19
    ''' counts the rows.
    ''' </summary>
    <Fact>
    Public Sub ExportarAExcel_EscribeUnLibroPorGradoEnRuta()
        ' Ejecuta gives the test a fresh database, and its timer answers the message boxes and
        ' modal forms the export opens.
        Ejecuta(Sub()
                    Alumno("1", 1, "BETO")
                    Alumno("1", 2, "CARMEN")
                    Alumno("3", 1, "ANA")
                    Alumno("3", 2, "DIANA")
                    Alumno("3", 3, "ELISA")
                    ' This MATUTINO student is left out of every check below. The grade 3 sheet
                    ' lists three names and Form19 counts 3, so the VESPERTINO export does not
                    ' include it.
                    Alumno("3", 4, "OTRO TURNO", "MATUTINO")
                    ' The other shift's student makes the school screen ask for the shift (Form24).
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "1")
                    ' Clears Abiertos so that forms opened while reaching the menu, such as
                    ' Form24, do not enter the order checked below.
                    Abiertos.Clear()
                    Dim casillas As String = "", conteos As String = ""
                    Dialogos("Form22") = Sub(d) Clic(F.Form22.Button1)
                    Dialogos("Form18") = Sub(d)
                                             With F.Form18
                                                 ' Records each box as "Enabled/Checked" when Form18
                                                 ' opens, before Button2 exports. The expected string
                                                 ' shows only CheckBox2 and CheckBox4 are enabled and
                                                 ' ticked, one for each grade with students.
                                                 casillas = String.Join(",", { .CheckBox1, .CheckBox2, .CheckBox3, .CheckBox4, .CheckBox5, .CheckBox8}.Select(Function(c) c.Enabled & "/" & c.Checked))
                                                 Clic(.Button2)
                                             End With
                                         End Sub
                    Dialogos("Form19") = Sub(d) conteos = F.Form19.Label2.Text
                    ' Form22, Form18 and Form19 are modal. Ejecuta's timer answers them while this
                    ' click's handler waits, so all the captures above are filled in by the time
                    ' Clic returns.
                    Clic(F.Form4.Button6)

                    Assert.Equal("False/False,True/True,False/False,True/True,False/False,False/False", casillas)
                    Assert.Equal({"Form22", "Form18", "Form19"}, Abiertos)
                    Assert.Equal({"LA(S) HOJA(S) DE EXCEL CON LOS DATOS QUEDARÁ(N) GUARDADA(S) EN LA UBICACIÓN SIGUIENTE: [" & CarpetaDatos & "]" & vbCrLf &
                                  "CON EL(LOS) NOMBRE(S): [resultados09DPR0001A.2_1°_pri.xls],[resultados09DPR0001A.2_3°_pri.xls]"}, Mensajes)
                    ' Grade 2 is listed with 0, and grade 3 counts 3 because the other shift's
                    ' student is not counted.
                    Assert.Contains("1° PRIMARIA:  2" & vbNewLine & "2° PRIMARIA:  0" & vbNewLine & "3° PRIMARIA:  3" & vbNewLine, conteos)

                    ' Both sheets have 12 identity columns followed by ratings. Grade 1 has 26 -
                    ' 12 = 14 rating columns and grade 3 has 30, each ending with the four RES. EN
                    ' headings.
                    For Each caso In {New With {.Grado = "1", .Columnas = 26, .Alumnos = {"BETO", "CARMEN"}},
                                      New With {.Grado = "3", .Columnas = 42, .Alumnos = {"ANA", "DIANA", "ELISA"}}}
                        Dim h = Hoja("resultados09DPR0001A.2_" & caso.Grado & "°_pri.xls")
                        Assert.Equal("RESULTADOS " & caso.Grado & "°", h.Name)
                        Assert.Equal(caso.Columnas, h.LastColumnUsed().ColumnNumber())
                        ' One header row plus one row per student.
                        Assert.Equal(caso.Alumnos.Length + 1, h.LastRowUsed().RowNumber())
                        Assert.Equal({"ENTIDAD", "CCT", "TURNO", "NOMBRE DE LA ESCUELA", "NIVEL", "FASE", "GRADO", "GRUPO", "ESTUDIANTE", "N° LISTA", "GÉNERO", "LLAVE ESTATAL(Opcional)"},
                                     Enumerable.Range(1, 12).Select(Function(c) h.Cell(1, c).GetString()))
                        ' The last four headings start at Columnas-3, e.g. columns 23 to 26 on the
                        ' grade 1 sheet.
                        Assert.Equal({"RES. EN LEN", "RES. EN SPC", "RES. EN ENS", "RES. EN HYC"}, Enumerable.Range(caso.Columnas - 3, 4).Select(Function(c) h.Cell(1, c).GetString()))
                        For r = 2 To caso.Alumnos.Length + 1
                            Dim n = r - 1
                            ' Row r holds student n = r-1 in list order. The expected values are
                            ' rebuilt with the same formulas Alumno used, e.g. n=1 gives the key
                            ' "017".
                            Assert.Equal({"CIUDAD DE MÉXICO", "09DPR0001A", "VESPERTINO", "ESCUELA PRUEBA", "PRIMARIA", CStr((CInt(caso.Grado) + 1) \ 2 + 2), caso.Grado, "A", caso.Alumnos(n - 1), CStr(n), "MUJER", "0" & n & "7"},
                                         Enumerable.Range(1, 12).Select(Function(c) h.Cell(r, c).GetString()))
                            ' Each rating sits under the heading that names its field (RES. EN LEN is PLEN).
                            For c = 13 To caso.Columnas
                                ' Turns the heading into an alumnos column name; a heading without
                                ' the "RES. EN " prefix is used as it stands.
                                Dim campo = h.Cell(1, c).GetString().Replace("RES. EN ", "P")
                                ' The database value goes through CStr, so a stored text "2"
                                ' matches a cell written as the text "2".
                                Assert.Equal(CStr(Consulta("Select " & campo & " From alumnos Where ALUMNO = '" & caso.Alumnos(n - 1) & "'")), h.Cell(r, c).GetString())
                            Next
                            ' Every used cell in a student row, ratings and list number included,
                            ' must be written as text and not as a number.
                            Assert.True(h.Row(r).CellsUsed().All(Function(c) c.DataType = XLDataType.Text))
                        Next
                        ' Every written column is fitted to its text, on both sheets.
                        Assert.DoesNotContain(h.ColumnWidth, Enumerable.Range(1, caso.Columnas).Select(Function(c) h.Column(c).Width))
                    Next
                End Sub)
    End Sub

    ''' <summary>
    ''' On the same open Form18: with no grade checked the user is told to choose one and nothing is
    ''' written; a later export of one grade only counts that grade in Form19 and replaces its
    ''' earlier workbook.
    ''' </summary>
    <Fact>
    Public Sub ExportarAExcel_SinGradoAvisa_YOtraVezCuentaSoloLoExportado()
        Ejecuta(Sub()
                    Alumno("1", 1, "BETO")
                    Alumno("3", 1, "ANA")
                    AlMenu("09DPR0001A", "VESPERTINO", "PRIMARIA", "3")
                    Dim conteos As New List(Of String)
                    Dim archivos As String = ""
                    Dialogos("Form22") = Sub(d) Clic(F.Form22.Button1)
                    Dialogos("Form18") = Sub(d)
                                             With F.Form18
                                                 ' The first click keeps the default ticks, exports
                                                 ' both grades and opens Form19 for the first count.
                                                 Clic(.Button2)
                                                 .CheckBox2.Checked = False
                                                 .CheckBox4.Checked = False
                                                 ' With both boxes cleared, this click only shows the
                                                 ' warning and does not open Form19, which is why
                                                 ' Form19 appears just twice in Abiertos.
                                                 Clic(.Button2)
                                                 ' The file list is taken between the two exports and
                                                 ' sorted, so the comparison does not depend on
                                                 ' directory order.
                                                 archivos = String.Join(",", Directory.GetFiles(CarpetaDatos, "resultados*").Select(Function(a) Path.GetFileName(a)).OrderBy(Function(a) a))
                                                 ' Renaming ANA before the second export shows that
                                                 ' the grade 3 workbook is rewritten, as checked at
                                                 ' the end.
                                                 Consulta("Update alumnos Set ALUMNO = 'ANA MARÍA' Where ALUMNO = 'ANA'")
                                                 .CheckBox4.Checked = True
                                                 Clic(.Button2)
                                             End With
                                         End Sub
                    Dialogos("Form19") = Sub(d) conteos.Add(F.Form19.Label2.Text)
                    Clic(F.Form4.Button6)

                    Assert.Equal({"Form22", "Form18", "Form19", "Form19"}, Abiertos)
                    ' Mensajes(0) is the first export's location message, (1) the warning and (2)
                    ' the second location, which names only the grade 3 file.
                    Assert.Equal("¡ DEBE ELEGIR AL MENOS UN GRADO A EXPORTAR !", Mensajes(1))
                    Assert.EndsWith("[resultados09DPR0001A.2_3°_pri.xls]", Mensajes(2))
                    Assert.Equal(3, Mensajes.Count)
                    Assert.Equal("resultados09DPR0001A.2_1°_pri.xls,resultados09DPR0001A.2_3°_pri.xls", archivos)
                    Assert.Contains("1° PRIMARIA:  1" & vbNewLine & "2° PRIMARIA:  0" & vbNewLine & "3° PRIMARIA:  1", conteos(0))
                    ' Grade 1 shows 0 here although it still has a student: the second count
                    ' covers only what this export wrote.
                    Assert.Contains("1° PRIMARIA:  0" & vbNewLine & "2° PRIMARIA:  0" & vbNewLine & "3° PRIMARIA:  1", conteos(1))
                    Assert.Equal("ANA MARÍA", Hoja("resultados09DPR0001A.2_3°_pri.xls").Cell(2, 9).GetString())
                End Sub)
    End Sub
End Class

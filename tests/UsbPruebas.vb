Imports System.IO

''' <summary>
''' Export the database to a USB drive and import other PCs' databases from one (JOBS 21-22). The
''' drives are the folders of the setting UnidadesUSB, ready while the folder exists.
''' </summary>
Public Class UsbPruebas
    ''' <summary>
    ''' The setting lists drive folders separated by semicolons. These tests index the first two
    ''' entries, so it needs at least two. Each entry must end in "/", because folder names are
    ''' appended to it directly; the expected messages trim that "/" and add "\".
    ''' </summary>
    Private ReadOnly Unidades() As String = Configuration.ConfigurationManager.AppSettings("UnidadesUSB").Split(";"c)
    Private Const Cct As String = "09DPR0001A"

    ''' <summary>Inserts n students of the school in grade and shift, as a capture would leave them.</summary>
    Private Sub Alumnos(ByVal n As Integer, ByVal grado As String, Optional ByVal turno As String = "MATUTINO", Optional ByVal cct As String = Cct)
        ' Each call restarts NLISTA and the name at 1, so two calls give duplicate "ALUMNO 1"
        ' rows. Every student goes into group A of PRIMARIA.
        For i As Integer = 1 To n
            Consulta("Insert Into alumnos (CCT, TURNO, NIVEL, GRADO, GRUPO, NLISTA, ALUMNO, GENERO) Values ('" & cct & "', '" & turno & "', 'PRIMARIA', '" & grado & "', 'A', " & i & ", 'ALUMNO " & i & "', 'NIÑA')")
        Next
    End Sub

    ''' <summary>The folders SiCRER_PC&lt;desde&gt; to SiCRER_PC&lt;hasta&gt; on the drive, as earlier exports leave them.</summary>
    Private Sub Exportadas(ByVal unidad As String, ByVal desde As Integer, ByVal hasta As Integer)
        ' CreateDirectory does nothing for a folder that already exists, so a range may overlap
        ' folders made earlier.
        For n As Integer = desde To hasta
            Directory.CreateDirectory(unidad & "SiCRER_PC" & n)
        Next
    End Sub

    ''' <summary>Lets the program's timers run (the menu refresh after an export or import).</summary>
    Private Sub Espera()
        ' A Sleep would block the UI thread's message loop, and no timer Tick would fire. Pumping
        ' DoEvents for 300 ms lets the menu refresh run before the asserts.
        Dim fin As Date = Now.AddMilliseconds(300)
        Do While Now < fin
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub Exportar_AUnaUnidad_CopiaLaBaseEnUnaCarpetaNuevaCadaVez_YMuestraLosConteos()
        Ejecuta(Sub()
                    ' Only the first drive is made ready here. The next test shows that once two
                    ' drives are ready, Form25 asks which one to use.
                    Directory.CreateDirectory(Unidades(0))
                    AlMenu(Cct, "MATUTINO", "PRIMARIA", "4")
                    ' Three 4th-grade students of this school are added, plus two 2nd-grade ones
                    ' of another school and shift. The counts dialog lists both grades (2°
                    ' PRIMARIA: 2, 4° PRIMARIA: 3), so its counts cover the whole database, not
                    ' just the menu's school and shift.
                    Alumnos(3, "4")
                    Alumnos(2, "2", "VESPERTINO", "15EPR0002B")
                    Dim conteos As New List(Of String)
                    ' Each export's counts dialog adds its Label2 text, so two exports leave two
                    ' entries.
                    Dialogos("Form26") = Sub(d) conteos.Add(F.Form26.Label2.Text)
                    ' Both exports come from one Form22 session. The first finds an empty drive
                    ' and makes SiCRER_PC1. Folders 2 to 10 are then added, and the second export
                    ' must make SiCRER_PC11. That only holds if the highest number is found
                    ' numerically, because as text "SiCRER_PC10" sorts before "SiCRER_PC2".
                    Dialogos("Form22") = Sub(d)
                                             Clic(F.Form22.Button2)
                                             ' Nine exports later the next folder follows SiCRER_PC10.
                                             Exportadas(Unidades(0), 2, 10)
                                             Clic(F.Form22.Button2)
                                         End Sub
                    Clic(F.Form4.Button6)
                    ' The menu's PictureBox29 is updated by a timer after the export, so the wait
                    ' must come before that assert.
                    Espera()
                    Assert.True(File.Exists(Unidades(0) & "SiCRER_PC1/bd24.25.1.mdb"))
                    Assert.True(File.Exists(Unidades(0) & "SiCRER_PC11/bd24.25.1.mdb"))
                    Assert.Equal(2, Mensajes.Count)
                    ' The message joins the drive path without its trailing "/" to the folder
                    ' written with backslashes, as in the drive path followed by "\SiCRER_PC1\".
                    Assert.Contains("SE EXPORTÓ EN LA CARPETA: " & Unidades(0).TrimEnd("/"c) & "\SiCRER_PC1\", Mensajes(0))
                    Assert.Equal(2, conteos.Count)
                    Assert.Contains("2° PRIMARIA:  2" & vbNewLine, conteos(0))
                    Assert.Contains("4° PRIMARIA:  3" & vbNewLine, conteos(0))
                    Assert.False(F.Form4.PictureBox29.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Exportar_SinUnidadAvisa_ConDosSeEligeEnForm25()
        Ejecuta(Sub()
                    AlMenu(Cct, "MATUTINO", "PRIMARIA", "4")
                    Alumnos(1, "4")
                    ' Form25 lists both ready drives, and index 1 picks the second one.
                    Dialogos("Form25") = Sub(d)
                                             Assert.Equal(2, F.Form25.ListBox1.Items.Count)
                                             F.Form25.ListBox1.SelectedIndex = 1
                                             Clic(F.Form25.Button1)
                                         End Sub
                    Dialogos("Form22") = Sub(d)
                                             ' The first click finds no drive folder and warns the
                                             ' user to plug one in. The first drive then appears
                                             ' empty, and the second appears with SiCRER_PC1 to 10
                                             ' plus a folder with no number after the prefix. The
                                             ' second click exports to SiCRER_PC11, so the
                                             ' non-numeric name does not break the numbering.
                                             Clic(F.Form22.Button2)
                                             Directory.CreateDirectory(Unidades(0))
                                             Exportadas(Unidades(1), 1, 10)
                                             Directory.CreateDirectory(Unidades(1) & "SiCRER_PC_viejo")
                                             Clic(F.Form22.Button2)
                                         End Sub
                    Clic(F.Form4.Button6)
                    ' Form25 opens only on the second click, between the export form and the
                    ' counts dialog.
                    Assert.Equal({"Form22", "Form25", "Form26"}, Abiertos)
                    Assert.StartsWith("¡ CONECTE LA USB", Mensajes(0))
                    Assert.Contains("SE EXPORTÓ EN LA CARPETA: " & Unidades(1).TrimEnd("/"c) & "\SiCRER_PC11\", Mensajes(1))
                    Assert.True(File.Exists(Unidades(1) & "SiCRER_PC11/bd24.25.1.mdb"))
                    ' Nothing was written to the drive that was not chosen.
                    Assert.Empty(Directory.GetDirectories(Unidades(0)))
                End Sub)
    End Sub

    <Fact>
    Public Sub Importar_DosPcs_AgregaSusAlumnosDeLaEscuelaYTurno_YMuestraLosConteos()
        Ejecuta(Sub()
                    ' Two PCs' exports: 2 and 3 students of 4th grade, the second with one of another shift.
                    Dim usb As String = Unidades(0) & "SiCRER_PC"
                    ' Each copy of the live database file is taken after its students are in.
                    ' SiCRER_PC1 holds 2 MATUTINO students and one Graficas row. SiCRER_PC2,
                    ' copied without clearing, holds 3 MATUTINO students, 1 VESPERTINO student and
                    ' the same Graficas row.
                    Alumnos(2, "4")
                    Consulta("Insert Into Graficas (CCT, TURNO, NIVEL, GRADO, GRUPO, SE) Values ('" & Cct & "', 'MATUTINO', 'PRIMARIA', '4', 'A', 2)")
                    Directory.CreateDirectory(usb & "1")
                    File.Copy(CarpetaDatos & "bd24.25.1.mdb", usb & "1/bd24.25.1.mdb")
                    Alumnos(1, "4")
                    Alumnos(1, "4", "VESPERTINO")
                    Directory.CreateDirectory(usb & "2")
                    File.Copy(CarpetaDatos & "bd24.25.1.mdb", usb & "2/bd24.25.1.mdb")
                    ' The live tables are emptied so that only imported rows get counted; the menu
                    ' then shows the no-students cover PictureBox18.
                    Consulta("Delete From alumnos")
                    Consulta("Delete From Graficas")
                    AlMenu(Cct, "MATUTINO", "PRIMARIA", "4")
                    Assert.True(F.Form4.PictureBox18.Visible)
                    Dim conteos As String = Nothing
                    Dialogos("Form27") = Sub(d) conteos = F.Form27.Label2.Text
                    ' Form9's handler picks the first listed entry and accepts it. Form5 is
                    ' accepted with Button1, which leads on to Form9, giving the order Form5,
                    ' Form9, Form27.
                    Dialogos("Form9") = Sub(d)
                                            F.Form9.ListBox1.SelectedIndex = 0
                                            Clic(F.Form9.Button1)
                                        End Sub
                    Dialogos("Form5") = Sub(d) Clic(F.Form5.Button1)
                    Clic(F.Form4.Button7)
                    Espera()
                    Assert.Equal({"Form5", "Form9", "Form27"}, Abiertos)
                    Assert.Contains("IMPORTADO CORRECTAMENTE", Mensajes.Single())
                    ' Two students from the first copy plus 3 MATUTINO ones from the second make
                    ' 5. The second copy's VESPERTINO student is not imported, so the whole table
                    ' also holds 5.
                    Assert.Equal(5L, Consulta("Select Count(*) From alumnos Where CCT = '" & Cct & "' and TURNO = 'MATUTINO'"))
                    Assert.Equal(5L, Consulta("Select Count(*) From alumnos"))
                    ' One Graficas row comes from each copy.
                    Assert.Equal(2L, Consulta("Select Count(*) From Graficas"))
                    Assert.Contains("4° PRIMARIA:  5" & vbNewLine, conteos)
                    Assert.False(F.Form5.Visible)
                    ' After the timer refresh, the no-students cover is gone and Label4 shows.
                    Assert.False(F.Form4.PictureBox18.Visible)
                    Assert.True(F.Form4.Label4.Visible)
                    Assert.False(F.Form4.PictureBox29.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Importar_SinUnidadAvisa_SinBaseDeLaEscuelaAvisa_YCerrarBorraBDT()
        Ejecuta(Sub()
                    ' A drive, not plugged in yet, with another school's copy; the BDT.mdb an earlier import left.
                    Alumnos(2, "4", "MATUTINO", "15EPR0002B")
                    ' The copy sits under the test folder, not under a configured drive, so no
                    ' drive is ready yet.
                    Directory.CreateDirectory(Carpeta & "usb/SiCRER_PC1")
                    File.Copy(CarpetaDatos & "bd24.25.1.mdb", Carpeta & "usb/SiCRER_PC1/bd24.25.1.mdb")
                    ' This BDT.mdb must be gone once Form9 is closed.
                    File.Copy(CarpetaDatos & "bd24.25.1.mdb", CarpetaDatos & "BDT.mdb")
                    AlMenu(Cct, "MATUTINO", "PRIMARIA", "4")
                    Dialogos("Form9") = Sub(d)
                                            F.Form9.ListBox1.SelectedIndex = 0
                                            ' Button1 finds no database of this school and warns;
                                            ' Button2 then closes Form9.
                                            Clic(F.Form9.Button1)
                                            Clic(F.Form9.Button2)
                                        End Sub
                    Dialogos("Form5") = Sub(d)
                                            Clic(F.Form5.Button1)
                                            ' Moving the folder onto the second drive's path makes
                                            ' that drive ready, holding SiCRER_PC1, between the
                                            ' two clicks. The first click warns, and the second
                                            ' opens Form9.
                                            Directory.Move(Carpeta & "usb", Unidades(1))
                                            Clic(F.Form5.Button1)
                                        End Sub
                    Clic(F.Form4.Button7)
                    Assert.Equal({"Form5", "Form9"}, Abiertos)
                    Assert.StartsWith("¡ CONECTE LA USB", Mensajes(0))
                    Assert.StartsWith("¡ NO SE ENCONTRÓ NINGUNA BASE DE DATOS", Mensajes(1))
                    Assert.False(File.Exists(CarpetaDatos & "BDT.mdb"))
                    ' The live table still holds only the two rows it began with.
                    Assert.Equal(2L, Consulta("Select Count(*) From alumnos"))
                End Sub)
    End Sub
End Class

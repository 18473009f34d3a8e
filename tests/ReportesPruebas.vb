Imports System.IO

''' <summary>
''' Reports (JOBS 18-19): all reports to PDF (Form16), and a chosen report to preview (Form20),
''' printer or PDF (Form17). The 4th grade of a primary school has two groups rated differently:
''' A with 3 students and B with 2 (the ratings written into alumnos as Form14 saves them).
''' </summary>
Public Class ReportesPruebas
    Const Cct As String = "09DPR0001A"
    ' Group, list number, name, PLEN, PSPC, PENS, PHYC.
    Shared ReadOnly Calificados As String()() = {
        New String() {"A", "1", "ANA LOPEZ", "AD", "EPD", "AD", "RA"},
        New String() {"A", "2", "BETO RUIZ", "AD", "EPD", "RA", "RA"},
        New String() {"A", "3", "CARLA DIAZ", "RA", "EPD", "SE", "RA"},
        New String() {"B", "1", "DANIEL SOTO", "SE", "AD", "EPD", "AD"},
        New String() {"B", "2", "ELENA MORA", "EPD", "AD", "EPD", "SE"}}

    ''' <summary>The students with their ratings, then the grade menu of their grade.</summary>
    Private Shared Sub AlMenuCalificado()
        For Each a In Calificados
            Consulta("INSERT INTO alumnos (ENTIDAD, CCT, NOM_CCT, TURNO, NIVEL, FASE, GRADO, GRUPO, ALUMNO, NLISTA, GENERO, MATRICULA, PLEN, PSPC, PENS, PHYC) VALUES ('CIUDAD DE MÉXICO', '" & Cct & "', 'ESCUELA PRUEBA', 'VESPERTINO', 'PRIMARIA', '4', '4', '" & a(0) & "', '" & a(2) & "', " & a(1) & ", 'M', '', '" & a(3) & "', '" & a(4) & "', '" & a(5) & "', '" & a(6) & "')")
        Next
        AlMenu(Cct, "VESPERTINO", "PRIMARIA", "4")
    End Sub

    ''' <summary>
    ''' Runs a program, waits for it and returns its output, through the framework's Process (the
    ''' program's stand-in stubs/Process takes that name here).
    ''' </summary>
    Private Shared Function Corre(ByVal programa As String, ByVal argumentos As String) As String
        Dim p As Object = Activator.CreateInstance(GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process"))
        p.StartInfo = New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        p.Start()
        Dim texto As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return texto
    End Function

    ''' <summary>The text of a PDF, as pdftotext reads it.</summary>
    Private Shared Function Pdf(ByVal archivo As String) As String
        Assert.True(File.Exists(archivo), archivo)
        Return Corre("pdftotext", "-layout """ & archivo & """ -")
    End Function

    ''' <summary>
    ''' The desktop's opener for the test: an xdg-open, first in PATH, that writes down each file it
    ''' is given (in the test folder, which each test empties).
    ''' </summary>
    Private Shared Sub Abridor()
        Directory.CreateDirectory(Carpeta & "bin")
        File.WriteAllText(Carpeta & "bin/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> " & Carpeta & "abiertos.txt" & vbLf)
        Corre("chmod", "+x " & Carpeta & "bin/xdg-open")
        Dim camino = Environment.GetEnvironmentVariable("PATH")
        If Not camino.StartsWith(Carpeta & "bin:") Then Environment.SetEnvironmentVariable("PATH", Carpeta & "bin:" & camino)
    End Sub

    ''' <summary>The files given to the opener, in order, once n are there (it runs apart).</summary>
    Private Shared Function Abiertas(ByVal n As Integer) As String()
        Dim archivo = Carpeta & "abiertos.txt"
        For i = 1 To 100
            If File.Exists(archivo) AndAlso File.ReadAllLines(archivo).Length >= n Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return File.ReadAllLines(archivo).OrderBy(Function(a) a).ToArray()
    End Function

    ''' <summary>The texts of the printer's jobs of one report, in printing order.</summary>
    Private Shared Function Impresos(ByVal reporte As String) As String()
        Dim impresora = Configuration.ConfigurationManager.AppSettings("CarpetaImpresora")
        If Not Directory.Exists(impresora) Then Return {}
        Return Directory.GetFiles(impresora, "*_" & reporte & ".pdf").OrderBy(Function(a) a).Select(Function(a) Pdf(a)).ToArray()
    End Function

    ''' <summary>The grade menu's chosen report (Form17), with its output picked.</summary>
    Private Shared Function Elegir(ByVal salida As Func(Of Form17, RadioButton)) As Form17
        Clic(F.Form4.Button5)
        Clic(salida(F.Form17))
        Return F.Form17
    End Function

    <Fact>
    Public Sub Todos_Aceptar_GrabaLosCincoReportesEnLaCarpetaDeResultados()
        Ejecuta(Sub()
                    AlMenuCalificado()
                    Dim carpeta As String = ""
                    Dialogos("Form16") = Sub(f)
                                             carpeta = CType(f, Form16).Label4.Text
                                             CType(f, Form16).Button2.PerformClick()
                                         End Sub
                    Clic(F.Form4.Button4)
                    Assert.Equal({"¡ TODOS LOS REPORTES HAN QUEDADO GRABADOS EN PDF !"}, Mensajes)
                    Assert.Equal(CarpetaDatos & Cct & ".2_RESULTADOS\", carpeta)
                    Dim resultados = CarpetaDatos & Cct & ".2_RESULTADOS/" & Cct & ".2.Reporte_"
                    Dim est = Pdf(resultados & "Est_F4.4°.pdf")
                    Assert.Contains("alumnos - 5 registro(s)", est)
                    Assert.Contains("ELENA MORA", est)
                    Dim len = Pdf(resultados & "Esc_lenF4.4°.pdf")
                    Assert.Contains("graficas - 2 registro(s)", len)
                    Assert.Contains("GRUPO: A | C_FORMATIVO: LEN | SE: 0 | RA: 1 | EPD: 0 | AD: 2", len)
                    Assert.Contains("GRUPO: B | C_FORMATIVO: LEN | SE: 1 | RA: 0 | EPD: 1 | AD: 0", len)
                    Assert.Contains("GRUPO: A | C_FORMATIVO: ENS | SE: 1 | RA: 1 | EPD: 0 | AD: 1", Pdf(resultados & "Esc_ensF4.4°.pdf"))
                    Assert.Contains("GRUPO: B | C_FORMATIVO: HYC | SE: 1 | RA: 0 | EPD: 0 | AD: 1", Pdf(resultados & "Esc_hycF4.4°.pdf"))
                    Assert.Contains("GRUPO: A | C_FORMATIVO: SPC | SE: 0 | RA: 0 | EPD: 3 | AD: 0", Pdf(resultados & "Esc_spcF4.4°.pdf"))
                    ' Graficas2: each group's percentages, and the whole grade's as GLOBAL.
                    Assert.Equal(66.7, CDbl(Consulta("SELECT AD_E FROM Graficas2 WHERE GRUPO = 'A' AND C_FORMATIVO = 'LEN'")), 1)
                    Assert.Equal(40.0, CDbl(Consulta("SELECT AD_E FROM Graficas2 WHERE GRUPO = 'GLOBAL' AND C_FORMATIVO = 'LEN'")), 1)
                End Sub)
    End Sub

    <Fact>
    Public Sub Elegir_Pdf_GrabaElReporteDeUnGrupoYLosDeLaEscuela_YLosAbre()
        Ejecuta(Sub()
                    AlMenuCalificado()
                    Abridor()
                    Dim f17 = Elegir(Function(f) f.RadioButton3)
                    Clic(f17.Label3)
                    Assert.Equal({" →     A", " →     B", "TODOS"}, f17.ListBox1.Items.Cast(Of String))
                    f17.ListBox1.SelectedIndex = 1
                    Dim nombre = CarpetaDatos & Cct & ".2.Reporte_"
                    Dim est = Pdf(nombre & "Est_F4.4°.B.pdf")
                    Assert.Contains("alumnos - 2 registro(s)", est)
                    Assert.Contains("DANIEL SOTO", est)
                    Assert.DoesNotContain("ANA LOPEZ", est)
                    Clic(f17.Label4)
                    For Each area In {"ens", "hyc", "len", "spc"}
                        Assert.Contains("graficas - 2 registro(s)", Pdf(nombre & "Esc_" & area & "F4.4°.pdf"))
                    Next
                    Assert.Equal({nombre & "Esc_ensF4.4°.pdf", nombre & "Esc_hycF4.4°.pdf", nombre & "Esc_lenF4.4°.pdf", nombre & "Esc_spcF4.4°.pdf", nombre & "Est_F4.4°.B.pdf"}, Abiertas(5))
                    Assert.Empty(Mensajes)
                End Sub)
    End Sub

    <Fact>
    Public Sub Elegir_Impresora_ImprimeElReporteDeUnGrupoYLosDeLaEscuela()
        Ejecuta(Sub()
                    AlMenuCalificado()
                    Dim f17 = Elegir(Function(f) f.RadioButton2)
                    Clic(f17.Label3)
                    f17.ListBox1.SelectedIndex = 0
                    Assert.Single(Impresos("res_est_f4"))
                    For Each trabajo In Impresos("res_est_f4")
                        Assert.Contains("alumnos - 3 registro(s)", trabajo)
                        Assert.DoesNotContain("ELENA MORA", trabajo)
                    Next
                    Clic(f17.Label4)
                    Assert.Contains("GRUPO: B | C_FORMATIVO: SPC | SE: 0 | RA: 0 | EPD: 0 | AD: 2", Impresos("res_esc_spc").Single())
                    Assert.Equal(3, {"ens", "hyc", "len"}.Sum(Function(a) Impresos("res_esc_" & a).Length))
                    Assert.Equal({"¡ SE HA IMPRESO EL REPORTE !", "¡ SE HA IMPRESO EL REPORTE !"}, Mensajes)
                End Sub)
    End Sub

    ''' <summary>
    ''' With no students the covers lie over both report buttons; the keyboard still reaches them.
    ''' </summary>
    <Fact>
    Public Sub TodosYElegir_SinAlumnos_AvisanYVuelvenAlMenu()
        Ejecuta(Sub()
                    AlMenu(Cct, "VESPERTINO", "PRIMARIA", "4")
                    F.Form4.Button4.PerformClick()
                    F.Form4.Button5.PerformClick()
                    Assert.Equal(2, Mensajes.Count)
                    Assert.All(Mensajes, Sub(m) Assert.Equal("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", m))
                    Assert.True(F.Form4.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Elegir_VistaPrevia_MuestraElReporteElegido_OtraAreaTambien()
        Ejecuta(Sub()
                    AlMenuCalificado()
                    Dim vistas As New List(Of String)
                    Dialogos("Form20") = Sub(f) vistas.Add(CType(f, Form20).CrystalReportViewer1.Controls(0).Text)
                    Dim f17 = Elegir(Function(f) f.RadioButton1)
                    Clic(f17.Label3)
                    f17.ListBox1.SelectedIndex = 2
                    Clic(f17.Label4)
                    f17.ListBox1.SelectedIndex = 2
                    f17.ListBox1.SelectedIndex = 3
                    Assert.Equal({"Form20", "Form20", "Form20"}, Abiertos)
                    Assert.Contains("alumnos - 5 registro(s)", vistas(0))
                    Assert.Contains("GRUPO: A | C_FORMATIVO: LEN | SE: 0 | RA: 1 | EPD: 0 | AD: 2", vistas(1))
                    ' A second area picked after the first shows that area's report.
                    Assert.StartsWith("Reporte: res_esc_spc.rpt", vistas(2))
                    Assert.Contains("GRUPO: B | C_FORMATIVO: SPC | SE: 0 | RA: 0 | EPD: 0 | AD: 2", vistas(2))
                End Sub)
    End Sub
End Class

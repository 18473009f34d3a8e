' Builds summary results for one school, shift, level and grade, all taken from datos, and writes
' them as PDF reports. On load, the form gathers the distinct student groups into Cgrupos and
' fixes the output folder in carpetacct. Button2 then calls Imprime_todo, which first rebuilds the
' Graficas and Graficas2 tables through Genera_Graficas. It then loads five Crystal Reports files,
' points their tables at the Access database and exports each one through ExportToPDF.
' Genera_Graficas needs Cgrupos and ExportToPDF needs carpetacct, so the Load handler must have
' finished with at least one group before any report is produced.
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class Form16

    Dim s1 As Integer
    Dim s2 As Integer
    Dim s3 As Integer
    Dim s4 As Integer
    Dim tipo_impresora As Integer
    ''' <summary>
    ''' Distinct group names in ascending order, one entry per group, filled on load and walked by
    ''' Genera_Graficas to write one block of chart rows per group.
    ''' </summary>
    Dim Cgrupos() As String
    ''' <summary>
    ''' Comma-separated list of the groups, built on load only to be shown in Label3.
    ''' </summary>
    Dim Cgrup As String
    ''' <summary>
    ''' Report tag inserted into each PDF file name, such as "Est_" or "Esc_ens".
    ''' </summary>
    Dim tipo_rep As String
    Dim t As Integer
    Dim h As Integer
    Dim a As Integer
    ''' <summary>
    ''' Numeric shift code from the Load handler, used only to name the output folder.
    ''' </summary>
    Dim r_turno As String
    ''' <summary>
    ''' Output subfolder under ruta, set on load and added to every path by ExportToPDF.
    ''' </summary>
    Dim carpetacct As String
    ''' <summary>
    ''' Numeric shift code recomputed by Imprime_todo for the PDF file names, using the same mapping
    ''' as r_turno.
    ''' </summary>
    Dim regresa_turno As String


    ''' <summary>
    ''' Runs the full export with an empty group selection. The form closes before the confirmation
    ''' box appears. An exception from any export leaves this handler before Close, so the later
    ''' reports and the message are skipped.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        tipo_impresora = 1
        tipo_rep = ""
        SELGRUPO = ""
        Imprime_todo()
        Me.Close()
        MsgBox("¡ TODOS LOS REPORTES HAN QUEDADO GRABADOS EN PDF !", vbExclamation, "INFORMACIÓN PARA EL USUARIO")

    End Sub

    ''' <summary>
    ''' Reads the groups that match the selected CCT, level, grade and shift, shows them, and
    ''' derives the shift code and output folder that the export path relies on.
    ''' </summary>
    Private Sub Form16_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Cambia estilo del formulario
        Label1.Text = datos(7)
        Label2.Text = datos(5)
        h = Screen.PrimaryScreen.Bounds.Width
        a = Screen.PrimaryScreen.Bounds.Height
        Dim redimensionador As New clsResizeForm
        redimensionador.ResizeForm(Me, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        ' Screens 600 pixels tall or less get a second resize against a fixed 1152 by 800 size,
        ' which replaces the screen-based one.
        If a <= 600 Then
            redimensionador.ResizeForm(Me, 1152, 800)
        End If
        Cgrup = ""
        rt = Nothing
        rt = New ADODB.Recordset
        rt.Open("Select distinct(grupo) From alumnos Where cct = '" & Comillas(datos(0)) & "' and nivel = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and turno = '" & Comillas(datos(6)) & "' order by grupo asc", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' With no group there is nothing to report: as the capture does, the form closes with the
        ' message. Otherwise MoveFirst finds the first group.
        If rt.RecordCount = 0 Then
            MsgBox("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", vbCritical, "INFORMACIÓN PARA EL USUARIO")
            rt.Close()
            rt = Nothing
            Me.Close()
            Exit Sub
        End If
        ' The count is known to be non-zero here, so MoveFirst has a record to land on.
        rt.MoveFirst()
        t = 0
        Do While Not rt.EOF
            ' The array grows by one slot per row while keeping earlier entries. Three groups A, B
            ' and C end as Cgrupos(0) to Cgrupos(2).
            ReDim Preserve Cgrupos(t)
            Cgrupos(t) = rt.Fields("grupo").Value
            t = t + 1
            rt.MoveNext()
        Loop
        ' The second pass rewinds the same static recordset and resets t. It visits exactly as
        ' many rows as the first pass, so Cgrupos(t) stays in range.
        rt.MoveFirst()
        t = 0
        Do While Not rt.EOF()
            Cgrup = Cgrup + Cgrupos(t) + " , "
            t = t + 1
            rt.MoveNext()
        Loop
        rt.Close()
        rt = Nothing
        ' Drops the trailing " , " separator. For groups A and B the text "A , B , " has 8
        ' characters, and keeping the first 5 gives "A , B".
        Cgrup = Mid(Cgrup, 1, Len(Cgrup) - 3)
        Label3.Text = Cgrup

        ' Maps the shift name to a digit, for example "VESPERTINO" gives "2". Any unlisted name
        ' gives "0".
        Select Case datos(6)
            Case "MATUTINO"
                r_turno = "1"
            Case "VESPERTINO"
                r_turno = "2"
            Case "NOCTURNO"
                r_turno = "3"
            Case "CONTINUO"
                r_turno = "4"
            Case "DISCONTINUO"
                r_turno = "5"
            Case Else
                r_turno = "0"
        End Select

        ' With CCT "ABC" and shift code "2", the folder is "ABC.2_RESULTADOS\" under ruta, and the
        ' label shows the full path.
        Label4.Text = ruta & datos(0) & "." & r_turno & "_RESULTADOS\"
        carpetacct = datos(0) & "." & r_turno & "_RESULTADOS\"

    End Sub

    ''' <summary>
    ''' Refreshes the chart tables, then exports the student report and four school reports, one per
    ''' campo formativo, into the output folder. The progress bar moves through them in steps.
    ''' </summary>
    Public Sub Imprime_todo()

        Genera_Graficas()

        Dim myConnectionInfo As New ConnectionInfo
        Dim crTable As Table
        Dim logonInfo As TableLogOnInfo
        Dim thisTableLogOnInfos As New TableLogOnInfos
        logonInfo = New TableLogOnInfo
        '----------------------------
        regresa_turno = ""
        Select Case datos(6)
            Case "MATUTINO"
                regresa_turno = "1"
            Case "VESPERTINO"
                regresa_turno = "2"
            Case "NOCTURNO"
                regresa_turno = "3"
            Case "CONTINUO"
                regresa_turno = "4"
            Case "DISCONTINUO"
                regresa_turno = "5"
            Case Else
                regresa_turno = "0"
        End Select

        ProgressBar1.Visible = True
        Label5.Visible = True
        PictureBox1.Visible = True
        ProgressBar1.Value = 0
        ' Lets the form repaint so the progress bar and picture appear before the long export
        ' starts.
        Application.DoEvents()

        ' Creates the output folder on first use. An existing folder is reused, and its files are
        ' overwritten per name by ExportToPDF.
        If Directory.Exists(ruta & carpetacct) Then
        Else
            System.IO.Directory.CreateDirectory(ruta & carpetacct)
        End If

        '-------ALUMNOS--------'

        Dim cryRpt As ReportDocument
        cryRpt = New ReportDocument
        ' Phase 6 with grade 3 uses the report file with the "a" suffix. Every other combination
        ' uses the plain phase report. Both branches are otherwise the same.
        If datos(8) = "6" And datos(5) = "3" Then
            cryRpt.Load(ubicreporte & "res_est_f" & datos(8) & "a.rpt")
            With myConnectionInfo
                .ServerName = ruta & "bd24.25.1.mdb"
                .UserID = "Admin"
                .Password = "DB_PASSWORD_PLACEHOLDER"
            End With

            Dim tablas As Tables
            tablas = cryRpt.Database.Tables
            ' Each table in the loaded report gets the Access file and credentials applied, so the
            ' report reads from the database under ruta rather than from whatever was stored in
            ' the .rpt.
            For Each crTable In tablas
                logonInfo = crTable.LogOnInfo
                logonInfo.ConnectionInfo = myConnectionInfo
                crTable.ApplyLogOnInfo(logonInfo)
            Next
            '-------------------------------------------

            cryRpt.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and {alumnos.TURNO} = '" & datos(6) & "' and {alumnos.NIVEL} = '" & datos(7) & "' and {alumnos.GRADO} = '" & datos(5) & "'"
            tipo_rep = "Est_"
            ' For CCT "ABC", shift code "2", phase "6" and grade "3", the file is
            ' "ABC.2.Reporte_Est_F6.3°.pdf".
            ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        Else
            cryRpt.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt")

            With myConnectionInfo
                .ServerName = ruta & "bd24.25.1.mdb"
                .UserID = "Admin"
                .Password = "DB_PASSWORD_PLACEHOLDER"
            End With

            Dim tablas As Tables
            tablas = cryRpt.Database.Tables
            For Each crTable In tablas
                logonInfo = crTable.LogOnInfo
                logonInfo.ConnectionInfo = myConnectionInfo
                crTable.ApplyLogOnInfo(logonInfo)
            Next
            '-------------------------------------------

            cryRpt.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and {alumnos.TURNO} = '" & datos(6) & "' and {alumnos.NIVEL} = '" & datos(7) & "' and {alumnos.GRADO} = '" & datos(5) & "'"
            tipo_rep = "Est_"
            ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        End If
        ' Each of the five reports adds 20, so the bar reaches 100 after the last export.
        ProgressBar1.Value = ProgressBar1.Value + 20

        '-------ESCUELA ENS--------'
        cryRpt.Load(ubicreporte & "res_esc_ens.rpt")
        ' The same ReportDocument is reused. Loading a new .rpt brings in its own tables, so the
        ' logon must be applied again after every Load.
        With myConnectionInfo
            .ServerName = ruta & "bd24.25.1.mdb"
            .UserID = "Admin"
            .Password = "DB_PASSWORD_PLACEHOLDER"
        End With

        Dim tablesn As Tables
        tablesn = cryRpt.Database.Tables
        For Each crTable In tablesn
            logonInfo = crTable.LogOnInfo
            logonInfo.ConnectionInfo = myConnectionInfo
            crTable.ApplyLogOnInfo(logonInfo)
        Next
        '-------------------------------------------

        cryRpt.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and {graficas.TURNO} = '" & datos(6) & "' and {graficas.NIVEL} = '" & datos(7) & "' and {graficas.GRADO} = '" & datos(5) & "' and {Graficas.C_FORMATIVO} = 'ENS'"
        tipo_rep = "Esc_ens"
        ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        ProgressBar1.Value = ProgressBar1.Value + 20

        '-------ESCUELA HYC--------'
        cryRpt.Load(ubicreporte & "res_esc_hyc.rpt")
        With myConnectionInfo
            .ServerName = ruta & "bd24.25.1.mdb"
            .UserID = "Admin"
            .Password = "DB_PASSWORD_PLACEHOLDER"
        End With

        Dim tablesh As Tables
        tablesh = cryRpt.Database.Tables
        For Each crTable In tablesh
            logonInfo = crTable.LogOnInfo
            logonInfo.ConnectionInfo = myConnectionInfo
            crTable.ApplyLogOnInfo(logonInfo)
        Next
        '-------------------------------------------

        cryRpt.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and {graficas.TURNO} = '" & datos(6) & "' and {graficas.NIVEL} = '" & datos(7) & "' and {graficas.GRADO} = '" & datos(5) & "' and {Graficas.C_FORMATIVO} = 'HYC'"
        tipo_rep = "Esc_hyc"
        ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        ProgressBar1.Value = ProgressBar1.Value + 20

        '-------ESCUELA LENGUAJE--------'
        cryRpt.Load(ubicreporte & "res_esc_len.rpt")
        With myConnectionInfo
            .ServerName = ruta & "bd24.25.1.mdb"
            .UserID = "Admin"
            .Password = "DB_PASSWORD_PLACEHOLDER"
        End With

        Dim tablesl As Tables
        tablesl = cryRpt.Database.Tables
        For Each crTable In tablesl
            logonInfo = crTable.LogOnInfo
            logonInfo.ConnectionInfo = myConnectionInfo
            crTable.ApplyLogOnInfo(logonInfo)
        Next
        '-------------------------------------------

        cryRpt.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and {graficas.TURNO} = '" & datos(6) & "' and {graficas.NIVEL} = '" & datos(7) & "' and {graficas.GRADO} = '" & datos(5) & "' and {Graficas.C_FORMATIVO} = 'LEN'"
        tipo_rep = "Esc_len"
        ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        ProgressBar1.Value = ProgressBar1.Value + 20

        '-------ESCUELA SPC--------'
        cryRpt.Load(ubicreporte & "res_esc_spc.rpt")
        With myConnectionInfo
            .ServerName = ruta & "bd24.25.1.mdb"
            .UserID = "Admin"
            .Password = "DB_PASSWORD_PLACEHOLDER"
        End With

        Dim tablesp As Tables
        tablesp = cryRpt.Database.Tables
        For Each crTable In tablesp
            logonInfo = crTable.LogOnInfo
            logonInfo.ConnectionInfo = myConnectionInfo
            crTable.ApplyLogOnInfo(logonInfo)
        Next
        '-------------------------------------------

        cryRpt.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and {graficas.TURNO} = '" & datos(6) & "' and {graficas.NIVEL} = '" & datos(7) & "' and {graficas.GRADO} = '" & datos(5) & "' and {Graficas.C_FORMATIVO} = 'SPC'"
        tipo_rep = "Esc_spc"
        ExportToPDF(cryRpt, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
        ProgressBar1.Value = ProgressBar1.Value + 20
        ' Releases the report after the last export. The next run starts with a fresh
        ' ReportDocument.
        cryRpt.Close()

        ProgressBar1.Visible = False
        Label5.Visible = False
        PictureBox1.Visible = False

    End Sub


    ''' <summary>
    ''' Exports the given report as a PDF into ruta plus carpetacct under the given name and returns
    ''' the full path written.
    ''' </summary>
    Public Function ExportToPDF(ByVal rpt As ReportDocument, ByVal NombreArchivo As String) As String

        ExportToPDF = Nothing
        Dim DiskOpts As New DiskFileDestinationOptions
        Try
            rpt.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
            rpt.ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
            ExportToPDF = ruta & carpetacct & NombreArchivo
            ' Removes an earlier file with the same name, so a rerun replaces the previous output.
            If File.Exists(ExportToPDF) Then File.Delete(ExportToPDF)
            DiskOpts.DiskFileName = ExportToPDF
            rpt.ExportOptions.DestinationOptions = DiskOpts
            rpt.Export()
        Catch ex As Exception
            ' Any export failure is passed back to the caller, which stops the remaining reports
            ' in Imprime_todo.
            Throw (ex)
        End Try

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Counts the students of one group in the current selection whose column clave holds valor.
    ''' The column name has hyphens turned into underscores before it is put into the query.
    ''' </summary>
    Public Function CONTEO(ByVal valor As String, ByVal grp As String, ByVal clave As String) As Integer

        clave = Replace(clave, "-", "_")
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as cnt from Alumnos where cct = '" & Comillas(datos(0)) & "' and turno = '" & Comillas(datos(6)) & "' and Nivel = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and Grupo = '" & Comillas(grp) & "' and " & clave & " = '" & Comillas(valor) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        CONTEO = rz.Fields("cnt").Value
        rz.Close()
        rz = Nothing

    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        MsgBox("TÉRMINO DE RESULTADOS")
    End Sub

    '-------------

    Function Conteo_Campo(ByVal grupo_s As String, ByVal Campo As String, ByVal nvl As String) As Integer

        ' Counts students of one group in the current selection whose column Campo equals nvl.
        ' Genera_Graficas calls it with columns such as "PLEN" and levels such as "SE". The column
        ' name goes into the SQL as given, and only the values are quoted.
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as conteo From Alumnos Where CCT = '" & Comillas(datos(0)) & "' and TURNO = '" & Comillas(datos(6)) & "' and Nivel  = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and grupo = '" & Comillas(grupo_s) & "' and " & Campo & " = '" & Comillas(nvl) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        Conteo_Campo = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing

    End Function


    ''' <summary>
    ''' Share of one group's students having nvl in column Campo, as a percentage rounded to one
    ''' decimal. The local s2 and s3 hide the form fields with the same names.
    ''' </summary>
    Function PorcentajexCampo(ByVal grupo_s As String, ByVal Campo As String, ByVal nvl As String) As Single

        Dim s2 As Integer
        Dim s3 As Integer
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as conteo From Alumnos Where CCT = '" & Comillas(datos(0)) & "' and TURNO = '" & Comillas(datos(6)) & "' and Nivel  = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and grupo = '" & Comillas(grupo_s) & "' and " & Campo & " = '" & Comillas(nvl) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        s2 = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing
        'Función de total de alumnos por grupo
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as conteoxgrupo From Alumnos Where CCT = '" & Comillas(datos(0)) & "' and TURNO = '" & Comillas(datos(6)) & "' and Nivel  = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and grupo = '" & Comillas(grupo_s) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        s3 = rz.Fields("conteoxgrupo").Value
        rz.Close()
        rz = Nothing
        ' With 3 matching students in a group of 8, the result is 3 / 8 * 100 = 37.5. With 1 of 3,
        ' 33.333 is formatted as "33.3". The total is at least 1 for any group from Cgrupos, since
        ' those groups came from these same student rows.
        PorcentajexCampo = (s2 / s3) * 100
        Dim c As String
        c = PorcentajexCampo
        ' A zero share is stored directly. Only non-zero values go through the "##.#" pattern,
        ' which has no required digit.
        If c = "0" Then
            PorcentajexCampo = 0
        Else
            c = Format(PorcentajexCampo, "##.#")
            PorcentajexCampo = c
        End If


    End Function

    ''' <summary>
    ''' Same percentage as PorcentajexCampo, but taken over the whole grade with no group filter. It
    ''' feeds the GLOBAL rows of Graficas2.
    ''' </summary>
    Function PorcentajexCampoG(ByVal Campo As String, ByVal nvl As String) As Single

        Dim s2 As Integer
        Dim s3 As Integer
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as conteo From Alumnos Where CCT = '" & Comillas(datos(0)) & "' and TURNO = '" & Comillas(datos(6)) & "' and Nivel  = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "' and " & Campo & " = '" & Comillas(nvl) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        s2 = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing
        'Función de total de alumnos por grado
        rz = Nothing
        rz = New ADODB.Recordset
        rz.Open("Select count(*) as conteoxgrupo From Alumnos Where CCT = '" & Comillas(datos(0)) & "' and TURNO = '" & Comillas(datos(6)) & "' and Nivel  = '" & Comillas(datos(7)) & "' and grado = '" & Comillas(datos(5)) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        s3 = rz.Fields("conteoxgrupo").Value
        rz.Close()
        rz = Nothing
        PorcentajexCampoG = (s2 / s3) * 100
        Dim c As String
        c = PorcentajexCampoG
        If c = "0" Then
            PorcentajexCampoG = 0
        Else
            c = Format(PorcentajexCampoG, "##.#")
            PorcentajexCampoG = c
        End If


    End Function

    '----

    Sub Genera_Graficas()

        ' Rebuilds the chart tables for the current selection. Graficas gets raw counts per group
        ' and campo formativo. Graficas2 gets percentages per group plus one GLOBAL block for the
        ' whole grade. Campo formativo codes are written in the order LEN, SPC, ENS, HYC.
        Desc_Campo(0) = "LEN"
        Desc_Campo(1) = "SPC"
        Desc_Campo(2) = "ENS"
        Desc_Campo(3) = "HYC"

        ' Empties the whole table, not just the current CCT, so only the rows for this selection
        ' remain for the reports.
        db.Execute("Delete * From Graficas")
        Dim i, f, orden As Integer
        rx = Nothing
        rx = New ADODB.Recordset
        rx.Open("Select * From Graficas", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Writes four rows per group, one per campo formativo. Three groups give 12 rows.
        For i = 0 To UBound(Cgrupos)
            For f = 0 To 3
                rx.AddNew()
                rx.Fields!ENTIDAD.Value = datos(1)
                rx.Fields!CCT.Value = datos(0)
                rx.Fields!TURNO.Value = datos(6)
                rx.Fields!NIVEL.Value = datos(7)
                rx.Fields!FASE.Value = datos(8)
                rx.Fields!GRADO.Value = datos(5)
                rx.Fields!GRUPO.Value = Cgrupos(i)

                rx.Fields!C_FORMATIVO.Value = Desc_Campo(f)
                ' The column checked is "P" plus the code, for example "PLEN". Each of the four
                ' levels SE, RA, EPD and AD gets its own count.
                rx.Fields!SE.Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(f), "SE")
                rx.Fields!RA.Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(f), "RA")
                rx.Fields!EPD.Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(f), "EPD")
                rx.Fields!AD.Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(f), "AD")

                rx.Update()
            Next
        Next
        rx.Close()
        rx = Nothing

        db.Execute("Delete * From Graficas2")
        rx = Nothing
        rx = New ADODB.Recordset
        rx.Open("Select * From Graficas2", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' ORDEN numbers the group blocks from 1 in Cgrupos order, so the first group gets 1 and
        ' the third gets 3.
        torden = 0
        For i = 0 To UBound(Cgrupos)
            torden = i + 1

            For f = 0 To 3
                rx.AddNew()
                rx.Fields!ENTIDAD.Value = datos(1)
                rx.Fields!CCT.Value = datos(0)
                rx.Fields!TURNO.Value = datos(6)
                rx.Fields!NIVEL.Value = datos(7)
                rx.Fields!FASE.Value = datos(8)
                rx.Fields!GRADO.Value = datos(5)
                rx.Fields!GRUPO.Value = Cgrupos(i)

                rx.Fields!C_FORMATIVO.Value = Desc_Campo(f)
                rx.Fields!SE_E.Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(f), "SE")
                rx.Fields!RA_E.Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(f), "RA")
                rx.Fields!EPD_E.Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(f), "EPD")
                rx.Fields!AD_E.Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(f), "AD")
                rx.Fields!ORDEN.Value = torden
                rx.Update()
            Next
        Next

        ' The GLOBAL block takes the next order after the last group. With three groups it gets 4,
        ' so it sorts after them, and Graficas2 ends with 16 rows.
        torden = torden + 1
        For f = 0 To 3
            rx.AddNew()
            rx.Fields!ENTIDAD.Value = datos(1)
            rx.Fields!CCT.Value = datos(0)
            rx.Fields!TURNO.Value = datos(6)
            rx.Fields!NIVEL.Value = datos(7)
            rx.Fields!FASE.Value = datos(8)
            rx.Fields!GRADO.Value = datos(5)
            rx.Fields!GRUPO.Value = "GLOBAL"

            rx.Fields!C_FORMATIVO.Value = Desc_Campo(f)
            rx.Fields!SE_E.Value = PorcentajexCampoG("P" & Desc_Campo(f), "SE")
            rx.Fields!RA_E.Value = PorcentajexCampoG("P" & Desc_Campo(f), "RA")
            rx.Fields!EPD_E.Value = PorcentajexCampoG("P" & Desc_Campo(f), "EPD")
            rx.Fields!AD_E.Value = PorcentajexCampoG("P" & Desc_Campo(f), "AD")
            rx.Fields!ORDEN.Value = torden
            rx.Update()
        Next
        rx.Close()
        rx = Nothing

    End Sub

    'Duplica las comillas simples de un valor que va dentro de una consulta
    Private Function Comillas(ByVal valor As String) As String
        ' Doubling each single quote keeps a value such as "O'Brien" inside its quoted SQL
        ' literal, turning it into "O''Brien".
        Return Replace(valor, "'", "''")
    End Function

End Class

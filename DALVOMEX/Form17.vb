' Builds the grade's result reports for one school, grade and shift and shows, exports or prints
' them. The three radio buttons set the output mode in tipo_impresora: 1 opens a Form20 dialog, 2
' prints through Crystal Reports, 3 exports PDFs into ruta and opens them. Label3 lists the
' grade's groups and Label4 picks the school level, so the level handlers fill SELGRUPO and
' NREPORTE. A list selection, or Label4 in modes 2 and 3, then calls SALIDA. SALIDA first rebuilds
' the Graficas and Graficas2 tables through Genera_Graficas from counts over Alumnos, then loads
' the .rpt files and filters them with values from datos. Every parameterised query goes through
' AbrirConsulta, and the picture boxes act as hover and press buttons for closing the program or
' going back to Form4.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class Form17
    ''' <summary>
    ''' Output mode read by SALIDA: RadioButton1_CheckedChanged sets 1, RadioButton2_CheckedChanged
    ''' sets 2 and RadioButton3_CheckedChanged sets 3; any other value makes SALIDA only rebuild the
    ''' tables and close the report.
    ''' </summary>
    Dim tipo_impresora As Integer
    ''' <summary>
    ''' Middle part of the exported PDF name ("Est_", "Esc_ens", "Esc_hyc", "Esc_len", "Esc_spc"),
    ''' set in SALIDA just before each export and cleared by Load and the radio handlers.
    ''' </summary>
    Dim tipo_rep As String
    ''' <summary>
    ''' True when the grade and shift have exactly one group; Load uses it to decide whether the
    ''' school-level option Label4 is shown.
    ''' </summary>
    Dim unico As Boolean
    ''' <summary>
    ''' Numeric shift code written into PDF names; it is only assigned in the export branch of
    ''' SALIDA, which is also the only branch that reads it.
    ''' </summary>
    Dim regresa_turno As Integer
    ''' <summary>
    ''' Groups collected by Genera_Graficas in query order, grown one slot per row; index i drives
    ''' one block of four rows per group in Graficas and Graficas2.
    ''' </summary>
    Dim Cgrupos() As String
    ''' <summary>
    ''' Number of groups collected by Genera_Graficas, so UBound(Cgrupos) is t - 1 after it runs;
    ''' Load and Label3_Click_1 declare their own local t, which hides this field inside them.
    ''' </summary>
    Dim t As Integer

    ''' <summary>
    ''' Runs a query whose ? markers are filled, in order, from valores, and opens rs on it; rs must
    ''' be a new, closed recordset, and the caller closes it and sets the shared variable to Nothing
    ''' afterwards.
    ''' </summary>
    Private Sub AbrirConsulta(ByVal rs As ADODB.Recordset, ByVal consulta As String, ByVal ParamArray valores() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = db
        cmd.CommandText = consulta
        For Each valor As String In valores
            ' Nothing is turned into an empty string so Len and CreateParameter always get a
            ' string.
            Dim texto As String = If(valor, "")
            ' Each value becomes a positional wide-string input parameter; the size is at least 1,
            ' so an empty value still gets a positive size, and the number of values passed must
            ' match the number of ? markers in the query.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(texto)), texto))
        Next
        ' A static cursor with optimistic locking. The static cursor is what makes
        ' RecordCount return the real row count.
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Prepares the form: default colours and mode, captions from datos, sizing to the screen, and
    ''' a check that the grade has at least one group before anything else can run.
    ''' </summary>
    Private Sub Form17_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label3.BackColor = Color.CadetBlue
        Label3.ForeColor = Color.Black

        Label4.BackColor = Color.CadetBlue
        Label4.ForeColor = Color.Black

        ' Setting Checked raises RadioButton1_CheckedChanged when the value changes, which sets
        ' tipo_impresora to 1 and makes preview the starting mode; the Click handler that
        ' highlights the button is not raised by this.
        RadioButton1.Checked = True

        RadioButton2.Checked = False
        RadioButton3.Checked = False

        RadioButton2.BackColor = Color.Transparent
        RadioButton3.BackColor = Color.Transparent



        unico = False
        ' Label1 shows datos(7), the value later compared with NIVEL, and Label2 further down
        ' shows datos(5), the value compared with GRADO.
        Label1.Text = datos(7)
        tipo_rep = ""
        'PONERLE UN TAMAÑO ACORDE AL DE SU PADRE
        Dim w As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim h As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim redimensionador As New clsResizeForm
        redimensionador.ResizeForm(Me, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        If h <= 600 Then
            redimensionador.ResizeForm(Me, 1152, 800)
        End If

        Label2.Text = datos(5)

        ' Clears any group or school choice left from an earlier use of the form, so the first
        ' report cannot be filtered by a stale value.
        SELGRUPO = ""

        rt = Nothing
        rt = New ADODB.Recordset
        ' The group list is filtered by datos(0) as cct, datos(5) as grado and datos(6) as turno,
        ' in the order of the ? markers; this query does not filter by level, while
        ' Genera_Graficas does.
        AbrirConsulta(rt, "Select distinct(grupo) From alumnos Where cct = ? and grado = ? and turno = ? order by grupo asc", datos(0), datos(5), datos(6))
        ' With no group for this grade and shift there is nothing to report: as the capture does,
        ' the form closes with the message (FormClosing shows the menu again). MoveLast makes
        ' every row fetched before RecordCount is read.
        If rt.RecordCount = 0 Then
            MsgBox("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", vbCritical, "INFORMACIÓN PARA EL USUARIO")
            rt.Close()
            rt = Nothing
            Me.Close()
            Exit Sub
        End If
        rt.MoveFirst()
        rt.MoveLast()
        Dim t As Integer
        t = rt.RecordCount
        ' One group means unico is True, which hides Label4 below; two or more keep the school
        ' option visible.
        If t = 1 Then
            unico = True
        Else
            unico = False
        End If
        ' The shared recordset variable is closed and cleared here because Label3_Click_1 and
        ' Genera_Graficas create a new one each time they run.
        rt.Close()
        rt = Nothing
        ' With a single group the ESCUELA option is hidden.
        If unico = False Then
            Label4.Visible = True
        ElseIf unico = True Then
            Label4.Visible = False
        End If


    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)
        Label3.BackColor = Color.PowderBlue
        Label4.BackColor = Color.Gainsboro


    End Sub
    Private Sub Label4_Click(sender As Object, e As EventArgs)
        Label3.BackColor = Color.Gainsboro
        Label4.BackColor = Color.PowderBlue

    End Sub
    ''' <summary>
    ''' Hovering over the close icon swaps in its highlighted image; Form17_MouseMove restores the
    ''' normal one when the pointer moves back onto the form.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        PictureBox7.Visible = True
    End Sub

    ''' <summary>
    ''' Releasing the pressed close icon calls db.Close and then End, which stops the whole program
    ''' at once rather than returning to Form4.
    ''' </summary>
    Private Sub PictureBox7_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox8.Visible = False
        PictureBox7.Visible = True
        db.Close()
        db = Nothing
        End

    End Sub

    ''' <summary>
    ''' Pressing the mouse on the close icon shows the pressed image PictureBox8 until the button is
    ''' released.
    ''' </summary>
    Private Sub PictureBox7_Mousedown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox8.Visible = True
        PictureBox7.Visible = False

    End Sub

    ''' <summary>
    ''' Any movement over the form surface resets both icon pairs to their normal images, which
    ''' undoes the hover and press states set by the picture box handlers.
    ''' </summary>
    Private Sub Form17_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        PictureBox8.Visible = False
        PictureBox7.Visible = False
        PictureBox6.Visible = True
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        PictureBox3.Visible = True
    End Sub

    ''' <summary>
    ''' Hovering over the back icon swaps PictureBox3 for its highlighted image PictureBox4.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox3.Visible = False
        PictureBox4.Visible = True
    End Sub

    ''' <summary>
    ''' Releasing the back icon calls Activa_Botones, closes this form and shows Form4; FormClosing
    ''' also shows Form4, and Show on a form that is already visible leaves it as it is.
    ''' </summary>
    Private Sub PictureBox4_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.Visible = True
        PictureBox5.Visible = False
        Activa_Botones()
        Me.Close()
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Pressing on the back icon shows the pressed image PictureBox5 in place of PictureBox4.
    ''' </summary>
    Private Sub PictureBox4_Mousedown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Visible = False
        PictureBox5.Visible = True

    End Sub

    ''' <summary>
    ''' Every close through Close, including the empty-group exit in Load, brings Form4 back; End in
    ''' the close icon handler stops the program without this.
    ''' </summary>
    Private Sub Form17_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Exports rpt as a PDF named NombreArchivo in the ruta folder and returns the full path; the
    ''' callers rebuild the same path for Process.Start themselves, so any change to a name must be
    ''' made in both places.
    ''' </summary>
    Public Function ExportToPDF(ByVal rpt As ReportDocument, ByVal NombreArchivo As String) As String
        Dim ExpDiskOpts As New DiskFileDestinationOptions
        Dim destino As String = Nothing
        Try

            ' The destination and format are set on the document before Export, so each export
            ' uses the report's current selection formula and logon settings.
            rpt.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
            rpt.ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
            ' Exports always go to the data folder ruta. An existing file with the same name is
            ' deleted first, so repeated exports overwrite it.
            destino = ruta & NombreArchivo
            If System.IO.File.Exists(destino) = True Then
                System.IO.File.Delete(destino)
            End If
            ExpDiskOpts.DiskFileName = destino
            rpt.ExportOptions.DestinationOptions = ExpDiskOpts
            ' Any export error is passed back to the caller, so the Process.Start that follows is
            ' not reached for that report.
            rpt.Export()

        Catch ex As Exception
            Throw ex

        End Try

        Return (destino)

    End Function

    ''' <summary>
    ''' Switches to printer mode (2) and clears the level choice and list, so the user must pick a
    ''' level again; the handler does not test Checked, so it also runs when RadioButton2 is
    ''' unchecked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        tipo_rep = ""
        SELGRUPO = ""
        ListBox1.Items.Clear()
        Label4.BackColor = Color.CadetBlue
        Label4.ForeColor = Color.Black

        Label3.BackColor = Color.CadetBlue
        Label3.ForeColor = Color.Black
        tipo_impresora = 2
        If SELGRUPO = "ESCUELA" Then
            ListBox1.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Per-group level: NREPORTE is 1 and the list is filled with the grade's groups; picking an
    ''' item in ListBox1_SelectedIndexChanged then runs SALIDA for that group.
    ''' </summary>
    Private Sub Label3_Click_1(sender As Object, e As EventArgs) Handles Label3.Click
        SELGRUPO = ""
        'MODIFICAR EL SISTEMA
        'ASIGNANDOLE UNA VARIABLE "NIVEL DE REPORTE"
        'POR EL MOMENTO SE PONE 1
        NREPORTE = 1


        ListBox1.Visible = True
        ListBox1.Items.Clear()

        Label3.BackColor = Color.SteelBlue
        Label3.ForeColor = Color.Azure
        Label4.BackColor = Color.CadetBlue
        Label4.ForeColor = Color.Black

        rt = Nothing
        rt = New ADODB.Recordset
        ' Load has already closed the form when this query returns no rows, so the list is
        ' expected to get at least one group.
        AbrirConsulta(rt, "Select distinct(grupo) From alumnos Where cct = ? and grado = ? and turno = ? order by grupo asc", datos(0), datos(5), datos(6))
        rt.MoveFirst()
        rt.MoveLast()
        Dim t As Integer
        t = rt.RecordCount
        If (t = 1) Then
            rt.MoveFirst()

            ' The prefix Space(1) and "→" followed by five spaces is seven characters long, so the
            ' group name starts at character 8, where ListBox1_SelectedIndexChanged reads it with
            ' Mid; changing the prefix breaks that position.
            ListBox1.Items.Add(Space(1) & "→     " & rt.Fields("grupo").Value)
        Else
            rt.MoveFirst()
            Do While Not rt.EOF
                ListBox1.Items.Add(Space(1) & "→     " & rt.Fields("grupo").Value)
                rt.MoveNext()
            Loop
            ListBox1.Items.Add("TODOS")
        End If
        rt.Close()
        rt = Nothing


    End Sub

    ''' <summary>
    ''' School level: in preview mode the four campo names are listed so one can be chosen; in modes
    ''' 2 and 3 NREPORTE is set to 2 and SALIDA runs right away for all four campo reports.
    ''' </summary>
    Private Sub Label4_Click_1(sender As Object, e As EventArgs) Handles Label4.Click
        SELGRUPO = "ESCUELA"
        ListBox1.Items.Clear()
        Label4.BackColor = Color.SteelBlue
        Label4.ForeColor = Color.Azure

        Label3.BackColor = Color.CadetBlue
        Label3.ForeColor = Color.Black

        ' In mode 1 NREPORTE is not set here; ListBox1_SelectedIndexChanged recognises the school
        ' level by SELGRUPO being "ESCUELA" and sets NREPORTE to 2 there.
        If tipo_impresora = 1 Then
            ListBox1.Visible = True
            ListBox1.Items.Add("DE LO HUMANO Y LO COMUNITARIO")
            ListBox1.Items.Add("ÉTICA, NATURALEZA Y SOCIEDADES")
            ListBox1.Items.Add("LENGUAJES")
            ListBox1.Items.Add("SABERES Y PENSAMIENTO CIENTÍFICO")
        Else
            ListBox1.Visible = False
            'MODIFICAR EL SISTEMA
            'ASIGNANDOLE UNA VARIABLE "NIVEL DE REPORTE"
            'POR EL MOMENTO SE PONE 2
            NREPORTE = 2
            SALIDA()
        End If

    End Sub

    ''' <summary>
    ''' Preview mode (1): clears the level choice, the list and the label highlights, so an earlier
    ''' group or school choice cannot carry over into the new mode.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        tipo_rep = ""
        SELGRUPO = ""
        ListBox1.Items.Clear()
        Label4.BackColor = Color.CadetBlue
        Label4.ForeColor = Color.Black

        Label3.BackColor = Color.CadetBlue
        Label3.ForeColor = Color.Black
        tipo_impresora = 1

    End Sub

    ''' <summary>
    ''' PDF export mode (3): clears the level choice, the list and the label highlights in the same
    ''' way as the other two radio handlers.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        tipo_rep = ""
        SELGRUPO = ""
        ListBox1.Items.Clear()
        Label4.BackColor = Color.CadetBlue
        Label4.ForeColor = Color.Black
        Label3.BackColor = Color.CadetBlue
        Label3.ForeColor = Color.Black
        tipo_impresora = 3
        If SELGRUPO = "ESCUELA" Then
            ListBox1.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Produces the chosen output: it refreshes the chart tables, then opens Form20 (mode 1),
    ''' exports and opens PDFs (mode 3) or prints (mode 2), for one group or the whole grade
    ''' (NREPORTE 1) or for the four campo reports (NREPORTE 2).
    ''' </summary>
    Sub SALIDA()

        Dim myConnectionInfo As New ConnectionInfo
        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim myTableLogonInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim myTableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim myReportDocument As New ReportDocument ' Document

        myTableLogonInfo = New TableLogOnInfo
        ProgressBar1.Value = 0

        'POR IMPLEMENTAR CON EL NUEVO SISTEMA


        '1' NIVEL 1
        '2' NIVEL 2
        '3' NIVEL 3
        '4' ESCUELA GENERAL
        Genera_Graficas()



        Select Case tipo_impresora
            Case 1

                ' A new Form20 is created on every call, and ShowDialog keeps this form waiting
                ' until it closes.
                f20 = Nothing
                f20 = New Form20
                f20.ShowDialog()
            Case 3

                PictureBox1.Visible = True
                ProgressBar1.Visible = True


                ' Shift name to code for file names: "MATUTINO" gives 1, "VESPERTINO" 2,
                ' "NOCTURNO" 3, "CONTINUO" 4, "DISCONTINUO" 5, and any other text 0; for example a
                ' VESPERTINO run writes names starting with the CCT value, then ".2.Reporte_".
                Select Case datos(6)
                    Case "MATUTINO"
                        regresa_turno = 1
                    Case "VESPERTINO"
                        regresa_turno = 2
                    Case "NOCTURNO"
                        regresa_turno = 3
                    Case "CONTINUO"
                        regresa_turno = 4
                    Case "DISCONTINUO"
                        regresa_turno = 5
                    Case Else
                        regresa_turno = 0

                End Select

                Select Case NREPORTE
                    Case 1 'ESTUDIANTES

                        ProgressBar1.Value = 50
                        ' The report file is res_est_f plus datos(8) plus ".rpt", except that
                        ' datos(8) "6" with datos(5) "3" loads the "a" variant: "6" and "3" give
                        ' res_est_f6a.rpt, while "6" and "2" give res_est_f6.rpt.
                        If datos(8) = "6" Then
                            If datos(5) = "3" Then
                                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & "a.rpt") 'VISTA PREVIA
                            Else
                                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt") 'VISTA PREVIA
                            End If


                        Else
                            myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt") 'VISTA PREVIA
                        End If

                        ' Every table in the loaded report is pointed at the .mdb file in ruta;
                        ' this has to follow Load, since loading replaces the report's tables.
                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        Select Case SELGRUPO
                            Case ""

                                myReportDocument.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and " &
                                                            "{alumnos.TURNO} = '" & datos(6) & "' and " &
                                                            "{alumnos.NIVEL} = '" & datos(7) & "' and " &
                                                            "{alumnos.GRADO} = '" & datos(5) & "'"
                            Case Else

                                myReportDocument.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and " &
                                                            "{alumnos.TURNO} = '" & datos(6) & "' and " &
                                                            "{alumnos.NIVEL} = '" & datos(7) & "' and " &
                                                            "{alumnos.GRADO} = '" & datos(5) & "' and " &
                                                            "{alumnos.GRUPO} = '" & SELGRUPO & "'"
                        End Select
                        tipo_rep = "Est_"
                        ' The group, when there is one, is added before ".pdf": CCT value C1,
                        ' shift code 1, datos(8) "6", datos(5) "3" and group "A" give
                        ' "C1.1.Reporte_Est_F6.3°.A.pdf". Process.Start then opens the file with
                        ' the program the system associates with PDFs.
                        Select Case SELGRUPO
                            Case ""
                                ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                                Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                            Case Else
                                ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°." & SELGRUPO & ".pdf")
                                Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°." & SELGRUPO & ".pdf")
                        End Select

                        ProgressBar1.Value = ProgressBar1.Value + 50
                        ProgressBar1.Value = 100

                        PictureBox1.Visible = False
                        ProgressBar1.Visible = False


                    ' The four school reports are handled one after another in the order ENS, HYC,
                    ' LEN, SPC, reusing one ReportDocument; each Load replaces the report, so
                    ' logon and selection formula are set again after every Load.
                    Case 2 'ESCUELA


                        'ENS'
                        myReportDocument.Load(ubicreporte & "res_esc_ens.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        ' These rows come from the graficas table that Genera_Graficas has just
                        ' filled, one row per group and campo, so C_FORMATIVO picks out the campo
                        ' of this report.
                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{Graficas.C_FORMATIVO} = 'ENS'"
                        tipo_rep = "Esc_ens"

                        ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                        Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")

                        ' The bar rises from 0 by 15, 15 and 20 (15, 30, 50) after the first three
                        ' exports and is set to 100 after the fourth.
                        ProgressBar1.Value = ProgressBar1.Value + 15

                        'HYC'
                        myReportDocument.Load(ubicreporte & "res_esc_hyc.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{Graficas.C_FORMATIVO} = 'HYC'"
                        tipo_rep = "Esc_hyc"

                        ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                        Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")

                        ProgressBar1.Value = ProgressBar1.Value + 15
                        'LEN'
                        myReportDocument.Load(ubicreporte & "res_esc_len.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{Graficas.C_FORMATIVO} = 'LEN'"
                        tipo_rep = "Esc_len"

                        ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                        Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")

                        ProgressBar1.Value = ProgressBar1.Value + 20
                        'SPC'
                        myReportDocument.Load(ubicreporte & "res_esc_spc.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{Graficas.C_FORMATIVO} = 'SPC'"
                        tipo_rep = "Esc_spc"

                        ExportToPDF(myReportDocument, datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")
                        Process.Start(ruta & datos(0) & "." & regresa_turno & ".Reporte_" & tipo_rep & "F" & datos(8) & "." & datos(5) & "°.pdf")

                        ProgressBar1.Value = 100
                        PictureBox1.Visible = False
                        ProgressBar1.Visible = False


                End Select

            ' Printer mode: the same reports as the export branch are sent to the printer instead
            ' of being saved, and a message confirms the end of the run.
            Case 2


                ' Pending window messages are handled before the long print job starts, so the
                ' form is repainted before it stays busy.
                Application.DoEvents()
                Label5.Visible = True
                ProgressBar1.Visible = True


                Select Case NREPORTE
                    Case 1 'ESTUDIANTES

                        ProgressBar1.Value = 50


                        If datos(8) = "6" Then
                            If datos(5) = "3" Then
                                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & "a.rpt") 'VISTA PREVIA
                            Else
                                myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt") 'VISTA PREVIA
                            End If

                        Else
                            myReportDocument.Load(ubicreporte & "res_est_f" & datos(8) & ".rpt") 'VISTA PREVIA
                        End If

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        Select Case SELGRUPO
                            Case ""

                                myReportDocument.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and " &
                                                            "{alumnos.TURNO} = '" & datos(6) & "' and " &
                                                            "{alumnos.NIVEL} = '" & datos(7) & "' and " &
                                                            "{alumnos.GRADO} = '" & datos(5) & "'"
                            Case Else

                                myReportDocument.RecordSelectionFormula = "{alumnos.CCT} = '" & datos(0) & "' and " &
                                                            "{alumnos.TURNO} = '" & datos(6) & "' and " &
                                                            "{alumnos.NIVEL} = '" & datos(7) & "' and " &
                                                            "{alumnos.GRADO} = '" & datos(5) & "' and " &
                                                            "{alumnos.GRUPO} = '" & SELGRUPO & "'"
                        End Select

                        ' Prints one copy, not collated; start and end page 0 mean every page of
                        ' the report.
                        myReportDocument.PrintToPrinter(1, False, 0, 0)

                        ProgressBar1.Value = ProgressBar1.Value + 50
                        ProgressBar1.Value = 100

                        Label5.Visible = False
                        ProgressBar1.Visible = False
                        MsgBox("¡ SE HA IMPRESO EL REPORTE !", vbInformation, "INFORMACIÓN PARA EL USUARIO")

                    ' School printing: the bar is reset to 0 and raised before each of the four
                    ' print calls (15, 30, 50, then 100), in the same campo order as the export
                    ' branch.
                    Case 2

                        ProgressBar1.Value = 0

                        'ENS'
                        myReportDocument.Load(ubicreporte & "res_esc_ens.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                            "{graficas.C_FORMATIVO} = 'ENS'"

                        ProgressBar1.Value = ProgressBar1.Value + 15

                        myReportDocument.PrintToPrinter(1, False, 0, 0)


                        'HYC'
                        myReportDocument.Load(ubicreporte & "res_esc_hyc.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{graficas.C_FORMATIVO} = 'HYC'"


                        ProgressBar1.Value = ProgressBar1.Value + 15

                        myReportDocument.PrintToPrinter(1, False, 0, 0)


                        'LEN'
                        myReportDocument.Load(ubicreporte & "res_esc_len.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{graficas.C_FORMATIVO} = 'LEN'"


                        ProgressBar1.Value = ProgressBar1.Value + 20

                        myReportDocument.PrintToPrinter(1, False, 0, 0)

                        'SPC'
                        myReportDocument.Load(ubicreporte & "res_esc_spc.rpt") 'VISTA PREVIA

                        With myConnectionInfo
                            .ServerName = ruta & "bd24.25.1.mdb"
                            .UserID = "Admin"
                            .Password = "<DB_PASSWORD>"
                        End With

                        Tables = myReportDocument.Database.Tables

                        For Each myTable In Tables
                            myTableLogonInfo = myTable.LogOnInfo()
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next

                        myReportDocument.RecordSelectionFormula = "{graficas.CCT} = '" & datos(0) & "' and " &
                                                    "{graficas.TURNO} = '" & datos(6) & "' and " &
                                                    "{graficas.NIVEL} = '" & datos(7) & "' and " &
                                                    "{graficas.GRADO} = '" & datos(5) & "' and " &
                                                    "{graficas.C_FORMATIVO} = 'SPC'"

                        ProgressBar1.Value = 100

                        myReportDocument.PrintToPrinter(1, False, 0, 0)

                        Label5.Visible = False
                        ProgressBar1.Visible = False
                        MsgBox("¡ SE HA IMPRESO EL REPORTE !", vbInformation, "INFORMACIÓN PARA EL USUARIO")
                End Select

        End Select
        ' The report document is closed after every branch, including mode 1 and an unknown mode,
        ' where nothing was loaded into it.
        myReportDocument.Close()
    End Sub


    Private Sub Form17_Load_1(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Highlights the clicked mode button and returns the other two to a transparent background
    ''' with dark grey text; RadioButton2_Click and RadioButton3_Click do the same for their own
    ''' buttons.
    ''' </summary>
    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        RadioButton1.BackColor = Color.SteelBlue
        RadioButton1.ForeColor = Color.Azure

        RadioButton2.BackColor = Color.Transparent
        RadioButton2.ForeColor = Color.FromArgb(64, 64, 64)

        RadioButton3.BackColor = Color.Transparent
        RadioButton3.ForeColor = Color.FromArgb(64, 64, 64)
    End Sub

    Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
        RadioButton2.BackColor = Color.SteelBlue
        RadioButton2.ForeColor = Color.Azure

        RadioButton1.BackColor = Color.Transparent
        RadioButton1.ForeColor = Color.FromArgb(64, 64, 64)

        RadioButton3.BackColor = Color.Transparent
        RadioButton3.ForeColor = Color.FromArgb(64, 64, 64)

    End Sub

    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click
        RadioButton3.BackColor = Color.SteelBlue
        RadioButton3.ForeColor = Color.Azure

        RadioButton2.BackColor = Color.Transparent
        RadioButton2.ForeColor = Color.FromArgb(64, 64, 64)

        RadioButton1.BackColor = Color.Transparent
        RadioButton1.ForeColor = Color.FromArgb(64, 64, 64)
    End Sub

    Private Sub PictureBox11_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub Form17_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp

    End Sub

    Private Sub Form17_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

    End Sub

    ''' <summary>
    ''' Picking a list item sets the level filter from the item and runs SALIDA; Items.Clear in the
    ''' other handlers can raise this event with an empty Text, which the first check turns into a
    ''' return.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.Text = "" Then
            Exit Sub
        End If
        ' School level: SELGRUPO takes the whole item text, such as "LENGUAJES", and NREPORTE
        ' becomes 2; NREPORTE stays 2 after a school run until Label3_Click_1 sets it back to 1
        ' before refilling the list.
        If SELGRUPO = "ESCUELA" Or NREPORTE = 2 Then
            'MODIFICAR EL SISTEMA
            'ASIGNANDOLE UNA VARIABLE "NIVEL DE REPORTE"
            'POR EL MOMENTO SE PONE 2
            NREPORTE = 2
            SELGRUPO = ListBox1.Text

        Else
            SELGRUPO = Mid(ListBox1.SelectedItem.ToString, 8, 1)
        End If
        SALIDA()
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click

    End Sub

    ''' <summary>
    ''' While the title picture is held, the form follows the cursor at the offset saved on
    ''' MouseDown: Left 100 with cursor X 150 stores 50, so a cursor at X 300 moves Left to 250.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If valor_move = True Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    ''' <summary>
    ''' Stores the cursor's distance from the form's top-left corner so the form does not jump under
    ''' the pointer when dragging starts.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top

    End Sub

    ''' <summary>
    ''' Releasing the button ends the drag, so later mouse movement over the title picture no longer
    ''' moves the form.
    ''' </summary>
    Private Sub PictureBox2_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseUp
        valor_move = False
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
    ''' <summary>
    ''' Percentage of one group's students whose column Campo equals nvl, out of all students in
    ''' that group, rounded to one decimal; for example, 1 of 3 gives 33.333, which Format turns
    ''' into "33.3" and then 33.3.
    ''' </summary>
    Public Function PorcentajexCampo(ByVal grupo_s As String, ByVal Campo As String, ByVal nvl As String) As Single
        Dim conteo As Integer
        Dim conteoxgrupo As Integer
        Dim valor_s As Single
        Dim vs As String

        rz = Nothing
        rz = New ADODB.Recordset
        ' Campo is a column name, such as "PLEN", so it is joined into the SQL text; only values
        ' can go through the ? parameters.
        AbrirConsulta(rz, "Select count(*) as conteo From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ? and grupo = ? and " & Campo & " = ?", datos(0), datos(6), datos(7), datos(5), grupo_s, nvl)
        rz.MoveFirst()
        conteo = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing
        rz = Nothing
        rz = New ADODB.Recordset
        AbrirConsulta(rz, "Select count(*) as conteoxgrupo From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ? and grupo = ?", datos(0), datos(6), datos(7), datos(5), grupo_s)
        rz.MoveFirst()
        conteoxgrupo = rz.Fields("conteoxgrupo").Value
        rz.Close()
        rz = Nothing

        ' Integer / Integer in Visual Basic gives a Double, so the division keeps its fraction
        ' before the value is stored in the Single.
        valor_s = (conteo / conteoxgrupo) * 100

        vs = valor_s
        ' A zero result is returned as 0 without going through Format; every other value is
        ' rounded by formatting it with "##.#" and converting the text back to a Single.
        If vs = "0" Then
            valor_s = 0
        Else
            vs = Format(valor_s, "##.#")
            valor_s = vs
        End If
        PorcentajexCampo = valor_s
        Exit Function


    End Function

    ''' <summary>
    ''' Same percentage as PorcentajexCampo but over the whole grade with no group condition;
    ''' Genera_Graficas uses it for the GLOBAL rows.
    ''' </summary>
    Public Function PorcentajexCampoG(ByVal Campo As String, ByVal nvl As String) As Single
        Dim conteo As Integer
        Dim conteoxgrupo As Integer
        Dim valor_s As Single
        Dim vs As String

        rz = Nothing
        rz = New ADODB.Recordset
        AbrirConsulta(rz, "Select count(*) as conteo From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ? and " & Campo & " = ?", datos(0), datos(6), datos(7), datos(5), nvl)
        rz.MoveFirst()
        conteo = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing
        rz = Nothing
        rz = New ADODB.Recordset
        AbrirConsulta(rz, "Select count(*) as conteoxgrupo From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ?", datos(0), datos(6), datos(7), datos(5))
        rz.MoveFirst()
        conteoxgrupo = rz.Fields("conteoxgrupo").Value
        rz.Close()
        rz = Nothing

        valor_s = (conteo / conteoxgrupo) * 100

        vs = valor_s
        If vs = "0" Then
            valor_s = 0
        Else
            vs = Format(valor_s, "##.#")
            valor_s = vs
        End If
        PorcentajexCampoG = valor_s
        Exit Function


    End Function
    ''' <summary>
    ''' Replaces the contents of Graficas and Graficas2 for the current selection: for each group
    ''' and each of the four campo codes it writes four counts into Graficas and four percentages
    ''' into Graficas2, then adds four GLOBAL rows to Graficas2; with groups A and B that makes 8
    ''' rows in Graficas and 12 in Graficas2.
    ''' </summary>
    Public Sub Genera_Graficas()

        Dim i, k As Integer
        ' Campo codes in a fixed order; the student columns are named with a "P" prefix, so "LEN"
        ' reads column PLEN.
        Desc_Campo(0) = "LEN"
        Desc_Campo(1) = "SPC"
        Desc_Campo(2) = "ENS"
        Desc_Campo(3) = "HYC"
        rt = Nothing
        rt = New ADODB.Recordset
        AbrirConsulta(rt, "Select distinct(Grupo) From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ? order by Grupo asc", datos(0), datos(6), datos(7), datos(5))
        rt.MoveFirst()
        ' Cgrupos is rebuilt from index 0, so a longer list from an earlier run is cut down to the
        ' new number of groups by ReDim Preserve.
        t = 0
        Do While rt.EOF = False
            ReDim Preserve Cgrupos((t))
            Cgrupos(t) = rt.Fields("grupo").Value
            t = t + 1
            rt.MoveNext()
        Loop
        rt.Close()
        rt = Nothing

        ' Both chart tables are emptied before being filled, so they only ever hold the grade,
        ' shift and school of the latest run.
        db.Execute("Delete * From Graficas")
        rx = Nothing
        rx = New ADODB.Recordset
        rx.Open("Select * From Graficas", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        For i = 0 To UBound(Cgrupos)
            For k = 0 To 3
                rx.AddNew()
                rx.Fields("ENTIDAD").Value = datos(1)
                rx.Fields("CCT").Value = datos(0)
                rx.Fields("TURNO").Value = datos(6)
                rx.Fields("NIVEL").Value = datos(7)
                rx.Fields("FASE").Value = datos(8)
                rx.Fields("GRADO").Value = datos(5)
                rx.Fields("GRUPO").Value = Cgrupos(i)
                rx.Fields("C_FORMATIVO").Value = Desc_Campo(k)
                ' Each of SE, RA, EPD and AD is a separate count query, so one group costs four
                ' queries per campo here and eight more in the Graficas2 loop below.
                rx.Fields("SE").Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(k), "SE")
                rx.Fields("RA").Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(k), "RA")
                rx.Fields("EPD").Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(k), "EPD")
                rx.Fields("AD").Value = Conteo_Campo(Cgrupos(i), "P" & Desc_Campo(k), "AD")
                rx.Update()
            Next

        Next
        rx.Close()
        rx = Nothing

        db.Execute("Delete * From Graficas2")
        rx = Nothing
        rx = New ADODB.Recordset
        rx.Open("Select * From Graficas2", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        torden = 0
        For i = 0 To UBound(Cgrupos)
            ' ORDEN numbers groups from 1 in Cgrupos order, so the reports can sort group rows
            ' before the GLOBAL row.
            torden = i + 1
            For k = 0 To 3
                rx.AddNew()
                rx.Fields("ENTIDAD").Value = datos(1)
                rx.Fields("CCT").Value = datos(0)
                rx.Fields("TURNO").Value = datos(6)
                rx.Fields("NIVEL").Value = datos(7)
                rx.Fields("FASE").Value = datos(8)
                rx.Fields("GRADO").Value = datos(5)
                rx.Fields("GRUPO").Value = Cgrupos(i)
                rx.Fields("C_FORMATIVO").Value = Desc_Campo(k)
                rx.Fields("SE_E").Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(k), "SE")
                rx.Fields("RA_E").Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(k), "RA")
                rx.Fields("EPD_E").Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(k), "EPD")
                rx.Fields("AD_E").Value = PorcentajexCampo(Cgrupos(i), "P" & Desc_Campo(k), "AD")
                rx.Fields("ORDEN").Value = torden
                rx.Update()
            Next

        Next
        ' After the loop torden holds the last group's number, so GLOBAL gets one more: three
        ' groups give ORDEN 1, 2 and 3 and GLOBAL gets 4.
        torden = torden + 1
        For k = 0 To 3
            rx.AddNew()
            rx.Fields("ENTIDAD").Value = datos(1)
            rx.Fields("CCT").Value = datos(0)
            rx.Fields("TURNO").Value = datos(6)
            rx.Fields("NIVEL").Value = datos(7)
            rx.Fields("FASE").Value = datos(8)
            rx.Fields("GRADO").Value = datos(5)
            rx.Fields("GRUPO").Value = "GLOBAL"
            rx.Fields("C_FORMATIVO").Value = Desc_Campo(k)
            rx.Fields("SE_E").Value = PorcentajexCampoG("P" & Desc_Campo(k), "SE")
            rx.Fields("RA_E").Value = PorcentajexCampoG("P" & Desc_Campo(k), "RA")
            rx.Fields("EPD_E").Value = PorcentajexCampoG("P" & Desc_Campo(k), "EPD")
            rx.Fields("AD_E").Value = PorcentajexCampoG("P" & Desc_Campo(k), "AD")
            rx.Fields("ORDEN").Value = torden
            rx.Update()
        Next


        rx.Close()
        rx = Nothing
    End Sub

    ''' <summary>
    ''' Counts the students of one group whose column Campo equals nvl; Genera_Graficas calls it
    ''' with Campo "P" plus a campo code and nvl SE, RA, EPD or AD.
    ''' </summary>
    Public Function Conteo_Campo(ByVal grupo_s As String, ByVal Campo As String, ByVal nvl As String) As Integer
        Dim conteo As Integer

        rz = Nothing
        rz = New ADODB.Recordset
        AbrirConsulta(rz, "Select count(*) as conteo From Alumnos Where CCT = ? and TURNO = ? and Nivel  = ? and grado = ? and grupo = ? and " & Campo & " = ?", datos(0), datos(6), datos(7), datos(5), grupo_s, nvl)
        rz.MoveFirst()
        conteo = rz.Fields("conteo").Value
        rz.Close()
        rz = Nothing

        Return conteo

    End Function
End Class

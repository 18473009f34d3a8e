Imports ADODB
''' <summary>
''' Form that lets the user pick which of up to ten groups get their student list from an Excel
''' sheet. It works from the shared values datos (CCT, TURNO, GRADO, NIVEL and other keys by index),
''' gruposele (group names), archivoexcel (workbook path) and db (database connection). Load fills
''' the boxes and marks groups that already have students. The check boxes keep Button1 usable only
''' while something is ticked, and Button1 runs the import.
''' </summary>
Public Class Form6

    ''' <summary>
    ''' Shared by Load and all ten CheckedChanged handlers; Button1 is enabled exactly when it is
    ''' not zero. Button1_Click does not read it. It reads the Checked state of each box instead.
    ''' </summary>
    Dim statusboton As Integer
    ''' <summary>
    ''' True only from the start to the end of Load, so the handlers ignore the Checked changes that
    ''' Load makes.
    ''' </summary>
    Dim inicial As Boolean
    ''' <summary>
    ''' Raised by Load when at least one group in gruposele already has rows in alumnos; it decides
    ''' whether Timer1 is started to show Form8.
    ''' </summary>
    Dim emergente As Boolean
    ''' <summary>
    ''' Counts Timer1 ticks so that Form8 opens on the second tick; Load sets it back to 0.
    ''' </summary>
    Dim tick As Integer

    ''' <summary>
    ''' Keeps statusboton equal to the number of ticked, enabled groups, and disables the import
    ''' button at zero. CheckBox2 to CheckBox10 follow the same pattern. Disabled boxes stay Checked
    ''' but cannot fire this handler.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Load sets Checked on many boxes. Without this exit, each of those changes would move
        ' statusboton on top of the value Load counts itself.
        If inicial = True Then Exit Sub
        If CheckBox1.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox1.Checked = True Then
            statusboton = statusboton + 1
        End If
        ' Example: two enabled boxes ticked gives 2. Unticking one gives 1 and keeps Button1 on,
        ' unticking the other gives 0 and turns it off, and ticking one again gives 1.
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters. inicial is raised first, then the boxes are reset and filled from gruposele
    ''' and groups with existing students are marked and disabled. Next statusboton is counted from
    ''' the controls, and only then is inicial lowered so that user clicks start to count.
    ''' </summary>
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' While inicial is True, the CheckedChanged handlers return at once, so the Checked
        ' changes made during Load do not move statusboton.
        inicial = True
        ' statusboton counts the enabled, ticked boxes. It starts at 10, and the loop below
        ' subtracts one for each disabled box. Example: three groups, one of which already has
        ' students, gives 10 - 7 - 1 = 2.
        statusboton = 10
        ' Both are reset on each Load; emergente is raised only by the database check below.
        emergente = False
        tick = 0

        ' The same datos indices (0 CCT, 5 GRADO, 6 TURNO, 7 NIVEL) are used in every query,
        ' insert and delete of this form, so the labels show the exact key the import will use.
        Label1.Text = datos(0) ' CCT
        Label2.Text = datos(6) ' TURNO
        Label4.Text = datos(5) ' GRADO
        Label3.Text = datos(7) ' NIVEL

        ' Every box starts unchecked, disabled, gray and labelled "- -". The loop below turns on
        ' only the boxes that have a group, so the rest stay as inert placeholders.
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        CheckBox7.Checked = False
        CheckBox8.Checked = False
        CheckBox9.Checked = False
        CheckBox10.Checked = False

        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        CheckBox3.Enabled = False
        CheckBox4.Enabled = False
        CheckBox5.Enabled = False
        CheckBox6.Enabled = False
        CheckBox7.Enabled = False
        CheckBox8.Enabled = False
        CheckBox9.Enabled = False
        CheckBox10.Enabled = False

        CheckBox1.ForeColor = Color.DarkGray
        CheckBox2.ForeColor = Color.DarkGray
        CheckBox3.ForeColor = Color.DarkGray
        CheckBox4.ForeColor = Color.DarkGray
        CheckBox5.ForeColor = Color.DarkGray
        CheckBox6.ForeColor = Color.DarkGray
        CheckBox7.ForeColor = Color.DarkGray
        CheckBox8.ForeColor = Color.DarkGray
        CheckBox9.ForeColor = Color.DarkGray
        CheckBox10.ForeColor = Color.DarkGray

        CheckBox1.Text = "- -"
        CheckBox2.Text = "- -"
        CheckBox3.Text = "- -"
        CheckBox4.Text = "- -"
        CheckBox5.Text = "- -"
        CheckBox6.Text = "- -"
        CheckBox7.Text = "- -"
        CheckBox8.Text = "- -"
        CheckBox9.Text = "- -"
        CheckBox10.Text = "- -"

        ' Only the first ten entries match a Case; later indices leave every box unchanged.
        For i As Integer = LBound(gruposele) To UBound(gruposele)
            ' Box n shows gruposele(n - 1). With four groups, boxes 1 to 4 become black, enabled,
            ' ticked and named, while 5 to 10 keep the placeholder state.
            Select Case i + 1
                Case 1
                    CheckBox1.ForeColor = Color.Black
                    CheckBox1.Enabled = True
                    ' This fires the box's CheckedChanged handler, which returns at once because
                    ' inicial is still True.
                    CheckBox1.Checked = True
                    CheckBox1.Text = gruposele(0)
                Case 2
                    CheckBox2.ForeColor = Color.Black
                    CheckBox2.Enabled = True
                    CheckBox2.Checked = True
                    CheckBox2.Text = gruposele(1)
                Case 3
                    CheckBox3.ForeColor = Color.Black
                    CheckBox3.Enabled = True
                    CheckBox3.Checked = True
                    CheckBox3.Text = gruposele(2)
                Case 4
                    CheckBox4.ForeColor = Color.Black
                    CheckBox4.Enabled = True
                    CheckBox4.Checked = True
                    CheckBox4.Text = gruposele(3)
                Case 5
                    CheckBox5.ForeColor = Color.Black
                    CheckBox5.Enabled = True
                    CheckBox5.Checked = True
                    CheckBox5.Text = gruposele(4)
                Case 6
                    CheckBox6.ForeColor = Color.Black
                    CheckBox6.Enabled = True
                    CheckBox6.Checked = True
                    CheckBox6.Text = gruposele(5)
                Case 7
                    CheckBox7.ForeColor = Color.Black
                    CheckBox7.Enabled = True
                    CheckBox7.Checked = True
                    CheckBox7.Text = gruposele(6)
                Case 8
                    CheckBox8.ForeColor = Color.Black
                    CheckBox8.Enabled = True
                    CheckBox8.Checked = True
                    CheckBox8.Text = gruposele(7)
                Case 9
                    CheckBox9.ForeColor = Color.Black
                    CheckBox9.Enabled = True
                    CheckBox9.Checked = True
                    CheckBox9.Text = gruposele(8)
                Case 10
                    CheckBox10.ForeColor = Color.Black
                    CheckBox10.Enabled = True
                    CheckBox10.Checked = True
                    CheckBox10.Text = gruposele(9)
            End Select
        Next

        ' VERIFICA, SI YA EXISTEN REGISTROS EN LA TABLA DE ALUMNOS, PARA LA CAPTURA, QUE SE LES IMPORTARAN LOS NOMBRES DE ESTUDIANTES DE LA HOJA DE EXCEL
        For i As Integer = LBound(gruposele) To UBound(gruposele)
            ' verifica_nlista also uses and releases rt, so it is recreated on each pass rather
            ' than kept.
            rt = Nothing
            rt = New ADODB.Recordset
            ' The static cursor makes RecordCount a real count
            ' that can be tested against zero.
            rt.Open("Select * From alumnos where CCT = '" & Replace(datos(0), "'", "''") & "' and TURNO = '" & Replace(datos(6), "'", "''") & "' and GRADO = '" & Replace(datos(5), "'", "''") & "' and grupo = '" & Replace(gruposele(i), "'", "''") & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            ' No students yet: the box keeps its ticked, enabled state and the group stays
            ' importable.
            If rt.RecordCount = 0 Then
            Else
                ' "-" marks a group to skip; the import loop and the rollback both test for it.
                ' The box stays Checked, but because it is disabled, the count below drops it.
                gruposele(i) = "-"
                emergente = True
                Select Case i + 1
                    Case 1
                        CheckBox1.Enabled = False
                    Case 2
                        CheckBox2.Enabled = False
                    Case 3
                        CheckBox3.Enabled = False
                    Case 4
                        CheckBox4.Enabled = False
                    Case 5
                        CheckBox5.Enabled = False
                    Case 6
                        CheckBox6.Enabled = False
                    Case 7
                        CheckBox7.Enabled = False
                    Case 8
                        CheckBox8.Enabled = False
                    Case 9
                        CheckBox9.Enabled = False
                    Case 10
                        CheckBox10.Enabled = False
                End Select
            End If
            ' Closed on both branches before the next group reuses rt.
            rt.Close()
        Next

        ' Disabled boxes include those with no group (index past the end of gruposele) and those
        ' for groups that already have students.
        For Each c As Object In Me.Controls
            If TypeOf c Is CheckBox Then
                If c.enabled = True Then
                Else
                    statusboton = statusboton - 1
                End If
            End If
        Next
        ' Same rule as the CheckedChanged handlers: if every group already has students,
        ' statusboton is 0 and the import cannot be started.
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
        ' Form8 is shown from the timer rather than here, so it opens after Load has returned.
        If emergente = True Then
            Timer1.Enabled = True
        End If

        ' From here on, each user tick or untick moves statusboton by one.
        inicial = False

    End Sub

    ''' <summary>
    ''' Opens the workbook and turns every unticked box into a "-" entry. Then, for each remaining
    ''' group among the first ten, it reads the matching sheet rows and appends one alumnos row per
    ''' accepted row. On success it closes this form and Form7 and reports. On failure the Catch
    ''' picks a message by Err.Number and closes this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Lets pending window messages run before the cursor changes and the long import
            ' starts.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            dbxl = New ADODB.Connection
            ' HDR=Yes makes the first sheet row supply the column names used in the queries below,
            ' such as NLISTA, ESTUDIANTE and GENERO.
            dbxl.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & archivoexcel & ";Extended Properties= ""Excel 12.0 Xml;HDR=Yes"";")
            rsxl = Nothing
            rsxl = New ADODB.Recordset

            ' gruposele is changed in place. A box that Load disabled for an existing group is
            ' still Checked, so its entry stays "-" from Load, while an unticked enabled box is
            ' turned into "-" here. Example: groups A, B, C with B unticked gives A, -, C.
            For i As Integer = LBound(gruposele) To UBound(gruposele)
                Select Case i
                    Case 0
                        ' An unticked group becomes "-" so that the import loop and the rollback
                        ' both skip it.
                        gruposele(i) = IIf(CheckBox1.Checked = True, gruposele(i), "-")
                    Case 1
                        gruposele(i) = IIf(CheckBox2.Checked = True, gruposele(i), "-")
                    Case 2
                        gruposele(i) = IIf(CheckBox3.Checked = True, gruposele(i), "-")
                    Case 3
                        gruposele(i) = IIf(CheckBox4.Checked = True, gruposele(i), "-")
                    Case 4
                        gruposele(i) = IIf(CheckBox5.Checked = True, gruposele(i), "-")
                    Case 5
                        gruposele(i) = IIf(CheckBox6.Checked = True, gruposele(i), "-")
                    Case 6
                        gruposele(i) = IIf(CheckBox7.Checked = True, gruposele(i), "-")
                    Case 7
                        gruposele(i) = IIf(CheckBox8.Checked = True, gruposele(i), "-")
                    Case 8
                        gruposele(i) = IIf(CheckBox9.Checked = True, gruposele(i), "-")
                    Case 9
                        gruposele(i) = IIf(CheckBox10.Checked = True, gruposele(i), "-")
                End Select
            Next

            For i As Integer = LBound(gruposele) To UBound(gruposele)
                ' gruposele may hold more than ten entries; only the first ten have a check box.
                If i = 10 Then
                    Exit For
                End If

                ' A "-" entry is a group that already holds students or that the user unticked;
                ' nothing is read from the sheet for it.
                If gruposele(i) = "-" Then
                Else
                    ' rsxl is recreated for each group and closed after that group's rows are
                    ' read.
                    rsxl = Nothing
                    rsxl = New ADODB.Recordset
                    ' The sheet's GRADO is compared as a number, so datos(5) goes in without
                    ' quotes. In alumnos, GRADO is compared as quoted text.
                    rsxl.Open("Select * From [Hoja1$] Where CCT = '" & Replace(datos(0), "'", "''") & "' and TURNO = '" & Replace(datos(6), "'", "''") & "' and GRADO = " & datos(5) & " and  Grupo = '" & Replace(gruposele(i), "'", "''") & "'", dbxl, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rsxl.MoveFirst()
                    ' Each sheet row is either skipped by the tests below or turned into one new
                    ' alumnos row; every path ends at siguiente.
                    Do While rsxl.EOF = False
                        ' A sheet row is skipped when NLISTA is null, blank, above 999 by Val (so
                        ' "1000" and "1200abc" are both skipped), or already used in the group. A
                        ' blank value falls through the empty branch below to siguiente. Only the
                        ' last test queries the database.
                        If IsDBNull(rsxl.Fields("NLISTA").Value) = True Then
                            GoTo siguiente
                        ElseIf Trim(rsxl.Fields("NLISTA").Value) = "" Then
                        ElseIf Val(rsxl.Fields("NLISTA").Value) > 999 Then
                            GoTo siguiente
                        ElseIf verifica_nlista(rsxl.Fields("NLISTA").Value, gruposele(i)) = True Then
                        Else
                            ' rs is recreated for each accepted row and closed after Update.
                            rs = Nothing
                            rs = New Recordset
                            ' Opened only to append one row. Update below saves it before
                            ' verifica_nlista checks the next sheet row.
                            rs.Open("Select * From alumnos", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                            rs.AddNew()
                            With rs
                                ' entidad and nom_cct come from datos(1) and datos(2), and fase
                                ' from datos(8). cct, turno, grado and grupo use the same values
                                ' as the lookups, so the next verifica_nlista call and the
                                ' rollback DELETE both find the new row.
                                .Fields("entidad").Value = datos(1)
                                .Fields("cct").Value = datos(0)
                                .Fields("turno").Value = datos(6)
                                .Fields("nom_cct").Value = datos(2)
                                .Fields("grupo").Value = gruposele(i)
                                .Fields("grado").Value = datos(5)
                                .Fields("nivel").Value = datos(7)

                                ' MATRICULA_OPC is copied as read, with no null or blank rule like
                                ' the one the name gets.
                                .Fields("MATRICULA").Value = rsxl.Fields("MATRICULA_OPC").Value
                                ' Name rules: null or blank becomes "*", and each apostrophe
                                ' becomes "*", so "A'B" is stored as "A*B".
                                .Fields("ALUMNO").Value = IIf(IsDBNull(rsxl.Fields("ESTUDIANTE").Value) = True, "*", rsxl.Fields("ESTUDIANTE").Value)
                                .Fields("ALUMNO").Value = Replace(.Fields("ALUMNO").Value, "'", "*")
                                .Fields("ALUMNO").Value = IIf(Trim(.Fields("ALUMNO").Value) = "", "*", .Fields("ALUMNO").Value)
                                ' The sheet value is stored as read, not the Integer that
                                ' verifica_nlista received.
                                .Fields("nlista").Value = rsxl.Fields("NLISTA").Value

                                ' The sheet may give H/M, NIÑO/NIÑA or HOMBRE/MUJER. SECUNDARIA
                                ' stores HOMBRE/MUJER, every other level stores NIÑO/NIÑA, and any
                                ' other value stores "- -".
                                Select Case rsxl.Fields("GENERO").Value
                                    Case "H"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "HOMBRE"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑO"
                                        End Select
                                    Case "M"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "MUJER"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑA"
                                        End Select
                                    Case "NIÑO"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "HOMBRE"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑO"
                                        End Select
                                    Case "NIÑA"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "MUJER"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑA"
                                        End Select
                                    Case "HOMBRE"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "HOMBRE"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑO"
                                        End Select
                                    Case "MUJER"
                                        Select Case datos(7)
                                            Case "SECUNDARIA"
                                                .Fields("genero").Value = "MUJER"
                                            Case Else
                                                'PREESCOLAR,PRIMARIA
                                                .Fields("genero").Value = "NIÑA"
                                        End Select
                                    Case Else
                                        .Fields("genero").Value = "- -"
                                End Select

                                .Fields("fase").Value = datos(8)

                                ' CARGAR EN LA TABLA DE ALUMNOS LAS OPCIONES QUE SE TENGAN EN DECLARADAS EN CADA CICLO ESCOLAR
                                Select Case datos(7)
                                    Case "PREESCOLAR"
                                        rs.Fields("EIA1_C1_A1").Value = "X"
                                        rs.Fields("EIA1_C1_A2").Value = "X"
                                        rs.Fields("EIA1_C2_A1").Value = "X"
                                        rs.Fields("EIA1_C2_A2").Value = "X"
                                        rs.Fields("EIA1_C3_A1").Value = "X"
                                        rs.Fields("EIA1_C3_A2").Value = "X"
                                        rs.Fields("EIA2_C1_A1").Value = "X"
                                        rs.Fields("EIA2_C2_A1").Value = "X"
                                        rs.Fields("EIA2_C3_A1").Value = "X"
                                        rs.Fields("EIA2_C4_A1").Value = "X"
                                        rs.Fields("EIA2_C4_A2").Value = "X"
                                    Case "PRIMARIA"
                                        ' datos(5) is matched as text, so "1" matches Case "1",
                                        ' but a value such as "01" matches no case and sets no
                                        ' fields.
                                        Select Case datos(5)
                                            Case "1", "2"
                                                rs.Fields("EIA1_C1_A1").Value = "X"
                                                rs.Fields("EIA1_C2_A1").Value = "X"
                                                rs.Fields("EIA1_C2_A2").Value = "X"
                                                rs.Fields("EIA1_C3_A1").Value = "X"
                                                rs.Fields("EIA1_C4_A1").Value = "X"
                                                rs.Fields("EIA2_C1_A1").Value = "X"
                                                rs.Fields("EIA2_C2_A1").Value = "X"
                                                rs.Fields("EIA2_C3_A1").Value = "X"
                                                rs.Fields("EIA2_C3_A2").Value = "X"
                                                rs.Fields("EIA2_C4_A1").Value = "X"
                                            Case "3", "4"
                                                rs.Fields("EIA1_C1_A1").Value = "X"
                                                rs.Fields("EIA1_C1_A2").Value = "X"
                                                rs.Fields("EIA1_C1_B1").Value = "X"
                                                rs.Fields("EIA1_C1_B2").Value = "X"
                                                rs.Fields("EIA1_C1_B3").Value = "X"
                                                rs.Fields("EIA1_C2_A1").Value = "X"
                                                rs.Fields("EIA1_C2_A2").Value = "X"
                                                rs.Fields("EIA1_C2_A3").Value = "X"
                                                rs.Fields("EIA1_C2_B1").Value = "X"
                                                rs.Fields("EIA1_C3_A1").Value = "X"
                                                rs.Fields("EIA1_C3_B1").Value = "X"
                                                rs.Fields("EIA1_C4_A1").Value = "X"
                                                rs.Fields("EIA1_C4_A2").Value = "X"
                                                rs.Fields("EIA1_C4_A3").Value = "X"
                                                rs.Fields("EIA2_C1_A1").Value = "X"
                                                rs.Fields("EIA2_C1_B1").Value = "X"
                                                rs.Fields("EIA2_C2_A1").Value = "X"
                                                rs.Fields("EIA2_C3_A1").Value = "X"
                                                rs.Fields("EIA2_C3_B1").Value = "X"
                                                rs.Fields("EIA2_C3_C1").Value = "X"
                                                rs.Fields("EIA2_C3_C2").Value = "X"
                                                rs.Fields("EIA2_C4_A1").Value = "X"
                                                rs.Fields("EIA2_C4_B1").Value = "X"
                                                rs.Fields("EIA2_C5_A1").Value = "X"
                                                rs.Fields("EIA2_C5_A2").Value = "X"
                                                rs.Fields("EIA2_C5_A3").Value = "X"
                                            Case "5", "6"
                                                rs.Fields("EIA1_C1_A1").Value = "X"
                                                rs.Fields("EIA1_C1_B1").Value = "X"
                                                rs.Fields("EIA1_C1_B2").Value = "X"
                                                rs.Fields("EIA1_C2_A1").Value = "X"
                                                rs.Fields("EIA1_C2_B1").Value = "X"
                                                rs.Fields("EIA1_C2_C1").Value = "X"
                                                rs.Fields("EIA1_C3_A1").Value = "X"
                                                rs.Fields("EIA1_C3_B1").Value = "X"
                                                rs.Fields("EIA1_C4_A1").Value = "X"
                                                rs.Fields("EIA1_C4_B1").Value = "X"
                                                rs.Fields("EIA2_C1_A1").Value = "X"
                                                rs.Fields("EIA2_C1_B1").Value = "X"
                                                rs.Fields("EIA2_C1_C1").Value = "X"
                                                rs.Fields("EIA2_C1_C2").Value = "X"
                                                rs.Fields("EIA2_C1_C3").Value = "X"
                                                rs.Fields("EIA2_C2_A1").Value = "X"
                                                rs.Fields("EIA2_C2_B1").Value = "X"
                                                rs.Fields("EIA2_C2_C1").Value = "X"
                                                rs.Fields("EIA2_C2_D1").Value = "X"
                                                rs.Fields("EIA2_C3_A1").Value = "X"
                                                rs.Fields("EIA2_C3_A2").Value = "X"
                                                rs.Fields("EIA2_C3_B1").Value = "X"
                                                rs.Fields("EIA2_C3_C1").Value = "X"
                                                rs.Fields("EIA2_C4_A1").Value = "X"
                                                rs.Fields("EIA2_C4_B1").Value = "X"
                                        End Select
                                    Case "SECUNDARIA"
                                        Select Case datos(5)
                                            Case "1", "2"
                                                rs.Fields("EIA1_C1_A1").Value = "X"
                                                rs.Fields("EIA1_C1_A2").Value = "X"
                                                rs.Fields("EIA1_C1_A3").Value = "X"
                                                rs.Fields("EIA1_C2_A1").Value = "X"
                                                rs.Fields("EIA1_C2_A2").Value = "X"
                                                rs.Fields("EIA1_C3_A1").Value = "X"
                                                rs.Fields("EIA1_C4_A1").Value = "X"
                                                rs.Fields("EIA1_C4_B1").Value = "X"
                                                rs.Fields("EIA1_C5_A1").Value = "X"
                                                rs.Fields("EIA1_C5_B1").Value = "X"
                                                rs.Fields("EIA1_C5_C1").Value = "X"
                                                rs.Fields("EIA2_C1_A1").Value = "X"
                                                rs.Fields("EIA2_C1_A2").Value = "X"
                                                rs.Fields("EIA2_C2_A1").Value = "X"
                                                rs.Fields("EIA2_C2_A2").Value = "X"
                                                rs.Fields("EIA2_C2_B1").Value = "X"
                                                rs.Fields("EIA2_C2_B2").Value = "X"
                                                rs.Fields("EIA2_C3_A1").Value = "X"
                                                rs.Fields("EIA2_C3_B1").Value = "X"
                                                rs.Fields("EIA2_C3_C1").Value = "X"
                                                rs.Fields("EIA2_C4_A1").Value = "X"
                                            Case "3"
                                                rs.Fields("EIA1_C1_A1").Value = "X"
                                                rs.Fields("EIA1_C1_A2").Value = "X"
                                                rs.Fields("EIA1_C1_A3").Value = "X"
                                                rs.Fields("EIA1_C2_A1").Value = "X"
                                                rs.Fields("EIA1_C2_A2").Value = "X"
                                                rs.Fields("EIA1_C2_B1").Value = "X"
                                                rs.Fields("EIA1_C3_A1").Value = "X"
                                                rs.Fields("EIA1_C3_A2").Value = "X"
                                                rs.Fields("EIA1_C4_A1").Value = "X"
                                                rs.Fields("EIA1_C4_A2").Value = "X"
                                                rs.Fields("EIA2_C1_A1").Value = "X"
                                                rs.Fields("EIA2_C1_A2").Value = "X"
                                                rs.Fields("EIA2_C1_A3").Value = "X"
                                                rs.Fields("EIA2_C2_A1").Value = "X"
                                                rs.Fields("EIA2_C2_A2").Value = "X"
                                                rs.Fields("EIA2_C3_A1").Value = "X"
                                                rs.Fields("EIA2_C3_A2").Value = "X"
                                                rs.Fields("EIA2_C3_A3").Value = "X"
                                                rs.Fields("EIA2_C4_A1").Value = "X"
                                                rs.Fields("EIA2_C4_A2").Value = "X"
                                        End Select
                                End Select

                                ' Update writes the row to alumnos now, and Close releases rs
                                ' before the next sheet row.
                                .Update()
                                .Close()
                            End With

                        End If
' Target of the skip branches; it is also reached after an insert.
siguiente:
                        rsxl.MoveNext()
                    Loop
                    ' Closed before the next group opens a new rsxl.
                    rsxl.Close()
                End If
            Next
            ' The workbook connection is released before the forms close.
            dbxl.Close()
            dbxl = Nothing

            ' Closing here, before the message, means the success message appears after this form
            ' and Form7 are closed.
            Me.Close()
            Form7.Close()
            MsgBox("¡ SE HA IMPORTADO CORRECTAMENTE LA LISTA CON LOS NOMBRES DE LA HOJA DE EXCEL !", MsgBoxStyle.Exclamation, "INFORMACIÓN PARA EL USUARIO")

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Select Case Err.Number
                ' Visual Basic fills Err.Number from the caught exception. A failed conversion,
                ' such as non-numeric NLISTA text passed to the Integer parameter of
                ' verifica_nlista, arrives here as 13.
                Case 13
                    MsgBox(" ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL, CORRIJA Y VUELVA A EJECUTAR EL PROCEDIMIENTO NUEVAMENTE", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    dbxl.Close()
                    dbxl = Nothing

                    ' HEMOS ENCOTRAMOS UN ERROR, SE DEBE BORRAR TODO EN LA DB CONCIDO Y VUELVA E INTENTE R CARGARLO NUEVAMENTE

                    For i As Integer = LBound(gruposele) To UBound(gruposele)
                        If i = 10 Then
                            Exit For
                        End If

                        If gruposele(i) = "-" Then
                        Else
                            ' The filter matches the one Load used for its existence check, with
                            ' GRADO as quoted text.
                            db.Execute("DELETE * From Alumnos Where CCT = '" & Replace(datos(0), "'", "''") & "' and TURNO = '" & Replace(datos(6), "'", "''") & "' and GRADO = '" & Replace(datos(5), "'", "''") & "' and Grupo = '" & Replace(gruposele(i), "'", "''") & "'")
                            db.Execute("DELETE * From Rubricas Where CCT = '" & Replace(datos(0), "'", "''") & "' and TURNO = '" & Replace(datos(6), "'", "''") & "' and GRADO = '" & Replace(datos(5), "'", "''") & "' and Grupo = '" & Replace(gruposele(i), "'", "''") & "'")
                        End If
                    Next
                ' Each remaining numbered branch shows a message for its code and closes dbxl;
                ' none of them deletes rows.
                Case -2147467259
                    MsgBox(" ¡ LA HOJA EN EXCEL DEBE IDENTIFICARSE CON EL NOMBRE [Hoja1] !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    ' The same code comes when the workbook itself could not be opened (missing or
                    ' locked), and ADO refuses to close a connection that never opened.
                    If dbxl.State = ADODB.ObjectStateEnum.adStateOpen Then dbxl.Close()
                    dbxl = Nothing
                Case -2147217904
                    MsgBox(" ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    dbxl.Close()
                    dbxl = Nothing
                Case -2147217887
                    MsgBox(" ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL, CORRIJA Y VUELVA A EJECUTAR EL PROCEDIMIENTO NUEVAMENTE", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    ' Only this branch also closes rsxl.
                    rsxl.Close()
                    dbxl.Close()
                    rsxl = Nothing : dbxl = Nothing
                Case 3265
                    MsgBox(" ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL, CORRIJA Y VUELVA A EJECUTAR EL PROCEDIMIENTO NUEVAMENTE", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    dbxl.Close()
                    dbxl = Nothing
                Case Else
                    ' Any other error shows its own description and number.
                    MsgBox(Err.Description & vbNewLine & "- " & Err.Number, MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
                    If dbxl.State = ADODB.ObjectStateEnum.adStateOpen Then dbxl.Close()
                    dbxl = Nothing
            End Select
            ' Every error path ends here: the error is cleared and the form closes, so the import
            ' is not retried from this form.
            Err.Clear()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' True when this CCT, grade, shift and group already has a student with this list number.
    ''' numlista is Integer, so the sheet value is converted when the function is called.
    ''' </summary>
    Function verifica_nlista(ByVal numlista As Integer, ByVal grupos As String) As Boolean
        ' rt is shared with Load's existence check; it is recreated here and released at the end.
        rt = Nothing
        rt = New ADODB.Recordset
        ' Static cursor, so RecordCount can be tested against zero.
        rt.Open("Select * From alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and grupo = '" & Replace(grupos, "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and nlista = " & numlista, db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The result is set by assigning to the function name, so any matching row returns True.
        If rt.RecordCount = 0 Then
            verifica_nlista = False
        Else
            verifica_nlista = True
        End If
        rt.Close()
        rt = Nothing
    End Function

    ''' <summary>
    ''' The timer ticks every 400 ms. The first tick only advances tick; the second stops the timer
    ''' and shows Form8, about 800 ms after Load.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Select Case tick
            Case 0
            Case 1
                tick = 0
                ' The timer is stopped before ShowDialog, so no further ticks arrive while Form8
                ' is open.
                Timer1.Enabled = False

                ' ShowDialog waits until Form8 closes, so the increment below runs afterwards and
                ' leaves tick at 1; the next Load sets it back to 0.
                Form8.ShowDialog()
        End Select
        tick = tick + 1
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox2.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox2.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox3.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox3.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox4.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox4.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox5.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox5.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox6.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox6.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox7.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox7.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox8.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox8.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox9.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox9.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If inicial = True Then Exit Sub
        If CheckBox10.Checked = False Then
            statusboton = statusboton - 1
        ElseIf CheckBox10.Checked = True Then
            statusboton = statusboton + 1
        End If
        If statusboton = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Form6_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Copies ALUMNO, NLISTA and GENERO from the first Matriculas row with this key into the row rs
    ''' is positioned on, so rs must be open and editable. A blank key or no match leaves rs
    ''' unchanged.
    ''' </summary>
    Sub Extrae_Datos_LLaveEstatal(ByVal valor As String)
        ' Returns before any query for an empty or all-space key.
        If Trim(valor) = "" Then Exit Sub
        Dim nr As Integer
        rm = New Recordset
        ' Static cursor, so RecordCount below is a real count.
        rm.Open("Select * From Matriculas where Matricula = '" & Replace(valor, "'", "''") & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        nr = rm.RecordCount

        If nr = 0 Then
        Else
            ' Only the first matching row is used.
            rm.MoveFirst()
            ' rs must already be open on a current row; this sub only sets values and does not
            ' call Update, which is left to the caller.
            rs.Fields("ALUMNO").Value = rm.Fields("ALUMNO").Value
            rs.Fields("NLISTA").Value = rm.Fields("NLISTA").Value
            rs.Fields("GENERO").Value = rm.Fields("GENERO").Value
        End If
        rm.Close()
        rm = Nothing
    End Sub

    ''' <summary>
    ''' Asc of the Esc key character is 27, the same value as Keys.Escape.
    ''' </summary>
    Private Sub Form6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Esc closes the form even when a check box has focus.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub
End Class

' Maintains the student list for one school, shift, level and grade, taken from the shared datos
' array. A grid shows one group at a time, and the inputs add, change or delete a student in that
' group. The grid is filled through an OleDb adapter in actualiza, while every lookup, insert,
' update and delete goes through ADODB recordsets and commands built by ComandoAlumnos on db.
' Button1's caption acts as the mode flag: "GRABAR" inserts, and any other caption (set to
' "MODIFICAR" by a grid click) updates the row whose list number sits in ComboBox2, which Button3
' can instead delete. Each write enables Timer1, which reloads the grid on four ticks and then
' stops, and tt holds the grid's row count to guard the handlers that touch the current cell.
Imports System.Data.OleDb
Public Class Form13
    ''' <summary>
    ''' Used only by the OleDb adapter that fills the grid. The database file sits in the folder
    ''' held by ruta.
    ''' </summary>
    Public cnn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "\bd24.25.1.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
    ''' <summary>
    ''' Replaced with a parameterised adapter each time actualiza runs, so this initial query never
    ''' fills the grid.
    ''' </summary>
    Public da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM alumnos", cnn)
    ''' <summary>
    ''' Cleared and refilled by actualiza, and its first table is the grid's data source.
    ''' </summary>
    Public ds As New DataSet
    Private sqlsentencia As String
    ''' <summary>
    ''' u counts Timer1 ticks within one refresh burst, from 0 to 4. tt is the row count of the last
    ''' grid load and is zero when the group has no students.
    ''' </summary>
    Private u, tt As Integer
    ''' <summary>
    ''' Holds the chosen group while ComboBox1's items are rebuilt, so that group can be put back
    ''' afterwards. It is emptied again once the rebuild is done.
    ''' </summary>
    Private ga As String

    Private Sub Form13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim f As Integer
        Dim longru As Integer

        ' Starts in insert mode, where Delete has no picked student to act on.
        Button3.Enabled = False
        valor_move = False
        ' Marks the first refresh burst, which the setting of ComboBox1.Text below starts through
        ' SelectedIndexChanged. While the tag reads INICIAL, Timer1_Tick keeps Label5 hidden.
        Timer1.Tag = "INICIAL"
        ga = ""

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        u = 0
        tt = 0

        ' The header labels show datos(0), datos(6), datos(7) and datos(5), the same entries that
        ' are written to CCT, TURNO, NIVEL and GRADO when a student is saved.
        Label1.Text = datos(0)
        Label2.Text = datos(6)
        Label3.Text = datos(7)
        Label4.Text = datos(5)

        ' Group choices are A to Z followed by 0 to 9, 36 entries in all. The same list is rebuilt
        ' after each edit or reset.
        For f = Asc("A") To Asc("Z")
            ComboBox1.Items.Add(Chr(f))
        Next

        ComboBox1.Items.Add("0")
        For f = 1 To 9
            ComboBox1.Items.Add(CStr(f))
        Next

        ' Setting the text to a listed item raises SelectedIndexChanged, which proposes a list
        ' number, clears the inputs and starts the first refresh burst.
        ComboBox1.Text = "A"

        For f = 1 To 99
            ComboBox2.Items.Add(f)
        Next

        TextBox1.Text = ""
        TextBox2.Text = "0"

        ' A datos(8) value of 6, which is the value saved to FASE, switches the gender choices to
        ' the MUJER/HOMBRE pair. regenera uses the same test to restore the default.
        If datos(8) = 6 Then
            ComboBox3.Items.Add("MUJER")
            ComboBox3.Items.Add("HOMBRE")
            ComboBox3.Text = "MUJER"
        Else
            ComboBox3.Items.Add("NIÑA")
            ComboBox3.Items.Add("NIÑO")
            ComboBox3.Text = "NIÑA"
        End If


        ' Loads the grid at once instead of waiting for the first timer tick.
        Call actualiza()

        rt = Nothing
        rt = New ADODB.Recordset
        ' Proposes the next list number. Rows come ordered by NLISTA, so the last one holds the
        ' highest number: with numbers 1, 2 and 5 on file the box shows 6, and an empty group
        ' starts at 1.
        rt.Open(ComandoAlumnos("Select * From Alumnos Where cct = ? and turno = ? and NIVEL = ? And grado = ? and grupo = ? order by NLISTA asc", datos(0), datos(6), datos(7), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        longru = rt.RecordCount
        If longru = 0 Then
            ComboBox2.Text = "1"
        Else
            rt.MoveFirst()
            rt.MoveLast()
            ComboBox2.Text = rt.Fields("NLISTA").Value + 1
        End If
        rt.Close()
        rt = Nothing

    End Sub

    ''' <summary>
    ''' Rebinds the grid to the current group of this school, shift and grade, ordered by the shared
    ''' sqlorder suffix, and records the row count in tt. It runs once from the load and again on
    ''' every Timer1 tick, and it only reads from the database.
    ''' </summary>
    Public Sub actualiza()
        Dim cont As Integer
        sqlorder = " order by NLISTA asc"
        ' Unbinding before clearing rows and columns lets the columns be rebuilt from the fresh
        ' table. ds.Clear empties the old rows so Fill does not append to them.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        ds.Clear()

        DataGridView1.DefaultCellStyle.Font = New Font("Arial", 7)
        DataGridView1.RowHeadersDefaultCellStyle.Font = New Font("Arial", 7)

        sqlsentencia = "Select NIVEL,CCT,TURNO,GRADO,GRUPO,NLISTA,ALUMNO,GENERO From Alumnos where cct = ? and turno = ? and Grado = ? and grupo = ?" & sqlorder

        ' Only list number, name and gender reach the grid. The column setup below indexes them as
        ' 0, 1 and 2, and CellClick reads the list number from column 0, so a change to this
        ' column list must change those indexes too.
        sqlsentencia = "Select NLISTA,ALUMNO,GENERO From Alumnos where cct = ? and turno = ? and Grado = ? and grupo = ?" & sqlorder

        da = New OleDbDataAdapter(sqlsentencia, cnn)
        ' OleDb binds ? placeholders by position, not by name, so these four calls must follow the
        ' query's order: cct, turno, grado, grupo.
        da.SelectCommand.Parameters.AddWithValue("cct", datos(0))
        da.SelectCommand.Parameters.AddWithValue("turno", datos(6))
        da.SelectCommand.Parameters.AddWithValue("grado", datos(5))
        da.SelectCommand.Parameters.AddWithValue("grupo", ComboBox1.Text)
        da.Fill(ds)
        DataGridView1.DataSource = (ds.Tables(0))
        ' The binding manager's count equals the table's row count. tt keeps it for the click
        ' handlers that touch CurrentCell.
        cont = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember).Count
        tt = cont


        DataGridView1.Columns(0).HeaderText = "N°LISTA"
        DataGridView1.Columns(1).HeaderText = "ESTUDIANTE"
        DataGridView1.Columns(2).HeaderText = "GÉNERO"

        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns(0).Width = 50
        DataGridView1.Columns(1).Width = 240
        DataGridView1.Columns(2).Width = 80

        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Binding selects the first row by default, so it is deselected to leave no student
        ' looking picked. With no rows there is nothing to deselect, and Rows(0) would fail.
        If cont = 0 Then
        Else
            DataGridView1.Rows(0).Selected = False
        End If

    End Sub

    ''' <summary>
    ''' Saves the inputs as a new student in insert mode, or writes them over the picked student in
    ''' modify mode. It then starts a refresh burst so the grid and the success message show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cad, modop, gra As String
        Dim reg, longru, numlista, f As Integer


        ' The success text is set first so Timer1 can reveal Label5 with it later in the burst.
        Select Case Button1.Text

            Case "GRABAR"
                Label5.Text = "GRABADO CON ÉXITO"
            Case Else
                Label5.Text = "MODIFICADO CON ÉXITO"
        End Select

        ' A name made only of spaces counts as empty.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("¡ PARA CONTINUAR CON LA CAPTURA, ASIGNAR EL NOMBRE DEL ESTUDIANTE !", vbOKOnly + vbInformation, "INFORMACIÓN PARA EL USUARIO")
            TextBox1.Focus()
            Exit Sub
        End If

        Select Case Button1.Text
            Case "GRABAR"
                rs = Nothing
                rs = New ADODB.Recordset
                ' Duplicate check within the same school, shift, level, grade and group. CDbl
                ' throws if the list number box holds non-numeric text.
                rs.Open(ComandoAlumnos("Select * From Alumnos Where cct = ? and turno = ? and NIVEL = ? And grado = ? and grupo = ? and NLISTA = ?", datos(0), datos(6), datos(7), datos(5), ComboBox1.Text, CDbl(ComboBox2.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                longru = rs.RecordCount
                If longru = 0 Then
                Else
                    MsgBox("! EL NÚMERO DE LISTA QUE INTENTA INGRESAR YA EXISTE EN BASE DE DATOS ¡" & vbCrLf & "- ASIGNAR OTRO NÚMERO", vbOKOnly + vbExclamation, "INFORMACIÓN PARA EL USUARIO")
                    TextBox1.Focus()
                    rs.Close()
                    Exit Sub
                End If
                rs.Close()
                rs = Nothing

                rs = Nothing
                rs = New ADODB.Recordset
                ' The insert opens a recordset over the whole table. AddNew followed by Update
                ' writes one new row.
                rs.Open("Select * From alumnos", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                rs.AddNew()
                With rs
                    ' datos supplies the school-level values and the inputs supply the student's
                    ' own. The modify branch repeats these assignments, so a new column must be
                    ' added in both places.
                    .Fields("ENTIDAD").Value = datos(1)
                    .Fields("CCT").Value = datos(0)
                    .Fields("TURNO").Value = datos(6)
                    .Fields("NOM_CCT").Value = datos(2)
                    .Fields("NIVEL").Value = datos(7)
                    .Fields("FASE").Value = datos(8)
                    .Fields("GRUPO").Value = ComboBox1.Text
                    .Fields("GRADO").Value = datos(5)
                    .Fields("NLISTA").Value = ComboBox2.Text
                    .Fields("ALUMNO").Value = TextBox1.Text
                    .Fields("GENERO").Value = ComboBox3.Text
                    ' A blank enrolment box is saved as 0.
                    If Trim(TextBox2.Text) = "" Then
                        .Fields("MATRICULA").Value = "0"
                    Else
                        .Fields("MATRICULA").Value = TextBox2.Text
                    End If
                    ' By level, and for PRIMARIA and SECUNDARIA also by grade, a fixed set of
                    ' evaluation fields gets an X. Grade is compared as text, so a value outside
                    ' the listed ones, such as SECUNDARIA grade 4, marks no field, and any other
                    ' level marks none either.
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
                            gra = datos(5)
                            If gra = "1" OrElse gra = "2" Then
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
                            ElseIf gra = "3" OrElse gra = "4" Then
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
                            ElseIf gra = "5" OrElse gra = "6" Then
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
                            End If
                        Case "SECUNDARIA"
                            gra = datos(5)
                            If gra = "1" OrElse gra = "2" Then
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
                            ElseIf gra = "3" Then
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
                            End If
                    End Select

                    .Update()
                End With

                rs.Close()
                rs = Nothing

                ' Starts a four-tick refresh burst. Label5 shows during it once the initial burst
                ' has cleared the INICIAL tag.
                Timer1.Enabled = True

                TextBox1.Text = ""
                TextBox2.Text = "0"
                ' Moves to the number after the one just saved, so 7 becomes 8. Val reads the
                ' leading digits of the text.
                ComboBox2.Text = Val(ComboBox2.Text) + 1

                TextBox1.Focus()

            Case Else
                rs = Nothing
                rs = New ADODB.Recordset
                ' The row is found by the NLISTA of the student picked in the grid, which ComboBox2
                ' alone holds during editing (a grid refresh may move the grid's current row), so
                ' NLISTA is written back unchanged.
                rs.Open(ComandoAlumnos("Select * From Alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? and NLISTA = ?", datos(0), datos(6), datos(5), ComboBox1.Text, CDbl(ComboBox2.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                ' When no row matches, nothing is written, but the form still leaves modify mode
                ' below.
                longru = rs.RecordCount
                If longru = 0 Then
                Else
                    rs.MoveFirst()
                    With rs
                        .Fields("ENTIDAD").Value = datos(1)
                        .Fields("CCT").Value = datos(0)
                        .Fields("TURNO").Value = datos(6)
                        .Fields("NOM_CCT").Value = datos(2)
                        .Fields("NIVEL").Value = datos(7)
                        .Fields("FASE").Value = datos(8)
                        .Fields("GRUPO").Value = ComboBox1.Text
                        .Fields("GRADO").Value = datos(5)
                        .Fields("NLISTA").Value = ComboBox2.Text
                        .Fields("ALUMNO").Value = TextBox1.Text
                        .Fields("GENERO").Value = ComboBox3.Text
                        If Trim(TextBox2.Text) = "" Then
                            .Fields("MATRICULA").Value = "0"
                        Else
                            .Fields("MATRICULA").Value = TextBox2.Text
                        End If
                        .Update()
                    End With
                End If
                rs.Close()
                rs = Nothing

                ' Starts the refresh burst so the grid shows the new values.
                Timer1.Enabled = True

                ' Drops the highlight left by the grid click. Modify mode is entered only through
                ' CellClick, so a current cell exists here.
                DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
                ' Back in insert mode, so ComboBox1's change handler runs in full when its text is
                ' set below instead of skipping.
                Button1.Text = "GRABAR"
                Button3.Enabled = False

                ' CellClick cut ComboBox1 down to the edited group alone. ga keeps that group
                ' while the full list is rebuilt, and setting the text again raises
                ' SelectedIndexChanged, which clears the fields and sets Label5 to its updating
                ' text, so the success text is set again.
                ga = ComboBox1.Text
                ComboBox1.Items.Clear()
                ComboBox2.Items.Clear()

                For f = Asc("A") To Asc("Z")
                    ComboBox1.Items.Add(Chr(f))
                Next

                ComboBox1.Items.Add("0")
                For f = 1 To 9
                    ComboBox1.Items.Add(CStr(f))
                Next

                ComboBox1.Text = ga
                Label5.Text = "MODIFICADO CON ÉXITO"

                ' Restores the full 1 to 99 range after CellClick narrowed the list to the edited
                ' number.
                For f = 1 To 99
                    ComboBox2.Items.Add(f)
                Next

                rt = Nothing
                rt = New ADODB.Recordset
                ' Same next-number rule as at load: the highest NLISTA in the group plus one.
                rt.Open(ComandoAlumnos("Select * From Alumnos Where cct = ? and turno = ? and NIVEL = ? And grado = ? and grupo = ? order by NLISTA asc", datos(0), datos(6), datos(7), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                longru = rt.RecordCount
                If longru = 0 Then
                    ComboBox2.Text = "1"
                Else
                    rt.MoveFirst()
                    rt.MoveLast()
                    ComboBox2.Text = rt.Fields("NLISTA").Value + 1
                End If
                rt.Close()
                rt = Nothing

                ga = ""


                ' Enabling an already running timer leaves it running, and u is not reset, so the
                ' current burst keeps its place in the count.
                Timer1.Enabled = True
                TextBox1.Text = ""
                TextBox2.Text = "0"
                TextBox1.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Each tick reloads the grid, and the fourth tick ends the burst, hides Label5 and resets the
    ''' counter. For example, after a save ticks 1 to 4 each call actualiza, and tick 4 disables the
    ''' timer with u back at 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' During the initial burst the message label is skipped, so loading the form shows no save
        ' message.
        If Timer1.Tag = "INICIAL" Then
            GoTo proxi
        End If
        Label5.Visible = True
proxi:

        u = u + 1
        Call actualiza()

        If u = 4 Then
            ' Clearing the tag after the initial burst lets later bursts show Label5.
            If Timer1.Tag = "INICIAL" Then
                Timer1.Tag = ""
            End If
            Label5.Visible = False
            Timer1.Enabled = False
            u = 0
        End If

    End Sub

    ''' <summary>
    ''' Deletes the picked student after a yes/no prompt. In insert mode, or when the answer is No,
    ''' it returns without changes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim respuesta As MsgBoxResult
        Dim reg As Integer

        Select Case Button1.Text
            Case "GRABAR"
                GoTo salir
            Case Else
                respuesta = MsgBox("¡ SE ELIMINARÁ EL ESTUDIANTE SELECCIONADO !" & vbCrLf & "- DESEA CONTINUAR ?", vbYesNo, "INFORMACIÓN PARA EL USUARIO")
                If respuesta = vbYes Then
                    ' Deletes by the list number of the student picked in the grid (ComboBox2),
                    ' within this school, shift, grade and group, then leaves edit mode as a
                    ' click on the form does. The shown refresh burst updates the grid afterwards.
                    ComandoAlumnos("Delete * From Alumnos Where cct = ? and turno = ? and Grado = ? and grupo = ? and NLISTA = ?", datos(0), datos(6), datos(5), ComboBox1.Text, CDbl(ComboBox2.Text)).Execute()
                    Button1.Text = "GRABAR"
                    Button3.Enabled = False
                    Form13_Click(sender, e)
                Else
                    GoTo salir
                End If
                ' Starts the refresh burst so the deleted row leaves the grid.
                Timer1.Enabled = True
        End Select
salir:

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Before closing, enables Form23's Button3 only if at least one student exists for this
    ''' school, shift, level and grade, in any group.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim longru As Integer

        rt = Nothing
        rt = New ADODB.Recordset
        rt.Open(ComandoAlumnos("Select * From Alumnos Where cct = ? and turno = ? and NIVEL = ? And grado = ?", datos(0), datos(6), datos(7), datos(5)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        longru = rt.RecordCount
        If longru = 0 Then
            Form23.Button3.Enabled = False
        Else
            Form23.Button3.Enabled = True
        End If
        rt.Close()
        rt = Nothing

        Me.Close()
    End Sub

    ''' <summary>
    ''' A click on the form background leaves modify mode. It hides the message, deselects the row,
    ''' restores the full group and number lists with the current group kept, and proposes the next
    ''' free number. Button3 also calls it after a delete, and nothing happens while the grid is
    ''' empty, since CurrentCell would then be Nothing.
    ''' </summary>
    Private Sub Form13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click

        Dim longru, f As Integer

        Label5.Visible = False

        If tt > 0 Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
            Button1.Text = "GRABAR"
            Button3.Enabled = False

            ga = ComboBox1.Text
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            For f = Asc("A") To Asc("Z")
                ComboBox1.Items.Add(Chr(f))
            Next

            ComboBox1.Items.Add("0")
            For f = 1 To 9
                ComboBox1.Items.Add(CStr(f))
            Next

            ' Putting the group back raises SelectedIndexChanged in insert mode, which clears the
            ' inputs and starts a refresh burst. Its proposed number is then replaced by the one
            ' computed below.
            ComboBox1.Text = ga

            For f = 1 To 99
                ComboBox2.Items.Add(f)
            Next

            rt = Nothing
            rt = New ADODB.Recordset
            rt.Open(ComandoAlumnos("Select * From Alumnos Where cct = ? and turno = ? and NIVEL = ? And grado = ? and grupo = ? order by NLISTA asc", datos(0), datos(6), datos(7), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            longru = rt.RecordCount
            If longru = 0 Then
                ComboBox2.Text = "1"
            Else
                rt.MoveFirst()
                rt.MoveLast()
                ComboBox2.Text = rt.Fields("NLISTA").Value + 1
            End If
            rt.Close()
            rt = Nothing

            ga = ""
        End If

    End Sub

    ''' <summary>
    ''' Resets like a click on the form, but the group goes back to A and the number to 1. Setting
    ''' ComboBox1 to A raises SelectedIndexChanged, and the number that handler proposes is
    ''' overwritten by the 1 set at the end.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim f As Integer

        If tt > 0 Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
            Button1.Text = "GRABAR"
            Button3.Enabled = False

            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            For f = Asc("A") To Asc("Z")
                ComboBox1.Items.Add(Chr(f))
            Next

            ComboBox1.Items.Add("0")
            For f = 1 To 9
                ComboBox1.Items.Add(CStr(f))
            Next

            ComboBox1.Text = "A"

            For f = 1 To 99
                ComboBox2.Items.Add(f)
            Next

            ComboBox2.Text = "1"
        End If

    End Sub

    ''' <summary>
    ''' Performs the same reset to group A and number 1 as Label1_Click.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Dim f As Integer

        If tt > 0 Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
            Button1.Text = "GRABAR"
            Button3.Enabled = False

            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            For f = Asc("A") To Asc("Z")
                ComboBox1.Items.Add(Chr(f))
            Next

            ComboBox1.Items.Add("0")
            For f = 1 To 9
                ComboBox1.Items.Add(CStr(f))
            Next

            ComboBox1.Text = "A"

            For f = 1 To 99
                ComboBox2.Items.Add(f)
            Next

            ComboBox2.Text = "1"

        End If

    End Sub

    ''' <summary>
    ''' Performs the same reset to group A and number 1 as Label1_Click.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim f As Integer

        If tt > 0 Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
            Button1.Text = "GRABAR"
            Button3.Enabled = False

            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            For f = Asc("A") To Asc("Z")
                ComboBox1.Items.Add(Chr(f))
            Next

            ComboBox1.Items.Add("0")
            For f = 1 To 9
                ComboBox1.Items.Add(CStr(f))
            Next

            ComboBox1.Text = "A"

            For f = 1 To 99
                ComboBox2.Items.Add(f)
            Next

            ComboBox2.Text = "1"

        End If

    End Sub

    ''' <summary>
    ''' Performs the same reset to group A and number 1 as Label1_Click.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Dim f As Integer

        If tt > 0 Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = False
            Button1.Text = "GRABAR"
            Button3.Enabled = False

            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            For f = Asc("A") To Asc("Z")
                ComboBox1.Items.Add(Chr(f))
            Next

            ComboBox1.Items.Add("0")
            For f = 1 To 9
                ComboBox1.Items.Add(CStr(f))
            Next

            ComboBox1.Text = "A"

            For f = 1 To 99
                ComboBox2.Items.Add(f)
            Next

            ComboBox2.Text = "1"

        End If


    End Sub

    ''' <summary>
    ''' In insert mode, switching groups proposes a list number, clears the inputs and starts a
    ''' refresh burst that shows the new group. In modify mode it does nothing, because CellClick
    ''' sets ComboBox1 itself while the edited student's values must stay in the inputs.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim longru As Integer

        If Button1.Text = "MODIFICAR" Then
            GoTo fsu
        End If

        rt = Nothing
        rt = New ADODB.Recordset
        ' Here the proposal is the group's row count plus one, without a NIVEL filter. For
        ' example, three students numbered 1, 2 and 5 give 4.
        rt.Open(ComandoAlumnos("Select * From Alumnos where cct = ? and turno = ? and Grado = ? and grupo = ?", datos(0), datos(6), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        longru = rt.RecordCount
        If longru = 0 Then
            ComboBox2.Text = 1
        Else
            rt.MoveFirst()
            rt.MoveLast()
            ComboBox2.Text = rt.RecordCount + 1
        End If
        ' Label5 shows this text during the burst unless the tag still reads INICIAL.
        Label5.Text = "ACTUALIZANDO"
        Timer1.Enabled = True
        Call regenera()
        rt.Close()
        rt = Nothing
fsu:

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Builds a command on db with one positional input parameter per value, in order, for the ?
    ''' placeholders of sql. Strings become wide-text parameters sized to their length, with a
    ''' minimum of 1 so an empty string still gets a valid size. Anything else goes through CDbl as
    ''' a double and throws if it is not numeric. For example, (sql, "B", 3) gives a text parameter
    ''' of size 1 and a double 3.
    ''' </summary>
    Private Function ComandoAlumnos(ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = db
        cmd.CommandText = sql
        For Each v As Object In valores
            If TypeOf v Is String Then
                cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, CStr(v).Length), v))
            Else
                cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , CDbl(v)))
            End If
        Next
        ' Callers either call Execute on the command or pass it to Recordset.Open with no
        ' connection, which runs it on the command's own connection.
        Return cmd
    End Function
    ''' <summary>
    ''' Resets the name, enrolment and gender inputs to their defaults and puts the cursor in the
    ''' name box. The default gender follows the same datos(8) test as the load.
    ''' </summary>
    Public Sub regenera()
        TextBox1.Text = ""
        TextBox2.Text = "0"
        ComboBox3.Text = IIf(datos(8) = "6", "MUJER", "NIÑA")
        TextBox1.Focus()

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus

    End Sub

    Private Sub Form13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' The enrolment box accepts only digits, backspace, space and Enter.
        If Asc(e.KeyChar) = Keys.Back Or Asc(e.KeyChar) = Keys.Space Or Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = False
        Else
            ' Keys.Back, Keys.Space and Keys.Enter equal the character codes 8, 32 and 13, which
            ' is why the test above compares them with Asc. Setting Handled to True drops the key.
            Select Case e.KeyChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    e.Handled = False
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' Empties the system clipboard whenever the enrolment box gains focus, so a paste, which
        ' the KeyPress filter does not see, brings in nothing copied earlier.
        Clipboard.Clear()

    End Sub

    Private Sub Form13_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click

    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        ' While the picture is held down, the form follows the cursor with the offset recorded on
        ' MouseDown.
        If valor_move = True Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        valor_move = True
        ' Records the cursor's offset from the form's corner. For example, with Left at 100 and
        ' the cursor at X 130 the offset is 30, so moving the cursor to 200 puts Left at 170.
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        valor_move = False
    End Sub


    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enters modify mode for the clicked row: it reads the list number from column 0 of the
    ''' current row, loads that student into the inputs, and narrows ComboBox1 and ComboBox2 to that
    ''' one group and number so they stay fixed while editing. Button1 is set to MODIFICAR first, so
    ''' setting ComboBox1.Text below leaves its change handler idle.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Dim longru As Integer
        Dim cad, ca, nl, modop As String
        Dim reg, lista As Integer

        nl = ""
        ca = ""
        Button1.Text = "MODIFICAR"
        Button3.Enabled = True

        rs = Nothing
        rs = New ADODB.Recordset
        ' The grid cell's value is passed as it stands, and ComandoAlumnos makes it a text or
        ' double parameter by its type.
        rs.Open(ComandoAlumnos("Select * From Alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? and NLISTA = ?", datos(0), datos(6), datos(5), ComboBox1.Text, DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        longru = rs.RecordCount
        If longru = 0 Then
        Else
            ca = ComboBox1.Text
            nl = DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value.ToString()
            rs.MoveFirst()
            TextBox1.Text = rs.Fields("ALUMNO").Value
            ' Appending an empty string turns a null MATRICULA into empty text instead of failing
            ' the assignment.
            TextBox2.Text = rs.Fields("MATRICULA").Value & ""
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add(nl)
            ComboBox1.Items.Add(ca)
            ComboBox1.Text = ca
            ComboBox2.Text = nl
            ComboBox3.Text = rs.Fields("GENERO").Value

        End If
        rs.Close()
        rs = Nothing
   
    End Sub


End Class

' Shows the students of one group in a grid for review, and lets the user open one in Form14 for
' editing or delete one. It also colours rows by their evaluation values and by repeated names. On
' load, the form reads datos to find the cct, grade and turno, and lists their groups in
' ComboBox1. Choosing a group runs actualiza, which builds a column list for the level and grade,
' fills the grid through an OleDb adapter and paints red every row that has an X. It then runs
' DUPLICADOS, which uses ADODB to find names repeated in the group and paints those rows blue
' unless they are already red. Button1 and Button2 act on the grid's current row. Only a click on
' a student row enables them, and every group change disables them again. The remaining handlers
' swap hover images on the close and back controls and let three panels drag the window.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' The form reads its context from the shared datos array. As the queries below use it, datos(0) is
''' the cct, datos(5) the grade, datos(6) the turno and datos(7) the level. Before handing control
''' to Form14, it writes datos(3), datos(4) and the datosa fields.
''' </summary>
Public Class Form15
    Dim T As Integer
    ''' <summary>
    ''' b is the loop index that turns off column sorting in each branch of actualiza, and it is set
    ''' back to 0 after every such loop.
    ''' </summary>
    Dim b As Integer
    ''' <summary>
    ''' The form sets this field to 0 on load. actualiza and Button2_Click each declare their own
    ''' local c for the row count, and inside those methods the local hides this field.
    ''' </summary>
    Dim c As Integer
    ''' <summary>
    ''' InitializeComponent creates the grid, combo box, buttons, labels and picture boxes. Load and
    ''' every handler below assume it has already run.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' This OleDb connection serves only the adapter that actualiza builds. Its data source path is
    ''' joined from ruta when the form object is constructed, so a later change to ruta does not
    ''' reach a Form15 that already exists. The ADODB queries in this form pass through db, not
    ''' through this connection.
    ''' </summary>
    Public cnn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" &
        "Data Source=" & ruta & "\bd24.25.1.mdb;Jet OLEDB:Database Password=DB_PASSWORD;")
    ''' <summary>
    ''' Initial adapter. actualiza replaces it with a new adapter built from sqlsentencia and four
    ''' positional parameters before each Fill, so this SELECT text is never what fills the grid in
    ''' the code shown.
    ''' </summary>
    Public da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM alumnos", cnn)
    ''' <summary>
    ''' One DataSet is reused by every refresh, and the grid binds to its first table. Without the
    ''' ds.Clear at the start of actualiza, each Fill would add the new group's rows after the old
    ''' ones.
    ''' </summary>
    Public ds As New DataSet()
    ''' <summary>
    ''' Holds the SELECT chosen in actualiza by level and grade. A level or grade that matches none
    ''' of the cases there leaves the text from the previous call in place.
    ''' </summary>
    Private sqlsentencia As String
    ''' <summary>
    ''' Runs once when the form opens. It resets the drag flag, shows level and grade, reads the
    ''' grade's students, resizes the form to the screen, and loads the distinct groups into
    ''' ComboBox1, leaving the first group selected. If no group exists, it closes and returns to
    ''' Form4 before any grid work.
    ''' </summary>
    Private Sub Form15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with no drag in progress, so the panel MouseMove handlers move the window only
        ' after a MouseDown on Panel1, Panel2 or Panel3 has set valor_move and the offsets.
        valor_move = False
        ' Label1 shows the level from datos(7) and Label2 the grade from datos(5). These are the
        ' same two values that decide the SELECT and the column layout in actualiza.
        Label1.Text = datos(7)
        Label2.Text = datos(5)

        c = 0

        ' rt is emptied and given a fresh Recordset before each query in this form, so a recordset
        ' from an earlier query is never reopened with new text.
        rt = Nothing
        rt = New ADODB.Recordset
        ' Reads every student of the grade, matched on Grado alone through one string parameter
        ' built by ComandoAlumnos. A static cursor is used because ADO reports a real RecordCount
        ' for it, while a forward-only cursor reports -1. That makes the zero test on the next
        ' line meaningful.
        rt.Open(ComandoAlumnos("Select * from alumnos where Grado = ?", datos(5)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If rt.RecordCount = 0 Then
            ' SI NO HAY DATOS
        Else
            rt.MoveFirst()
            While Not rt.EOF
                rt.MoveNext()
            End While
        End If
        ' rt is closed and released before the next use. ADODB refuses Open on a recordset that is
        ' still open, so this order must be kept if queries are added between here and DUPLICADOS.
        rt.Close()
        rt = Nothing
        ' Resets shared state before any group is shown: integrar returns to 0 and sqlorder is
        ' emptied. actualiza sets sqlorder again on every refresh.
        integrar = 0
        sqlorder = ""
        b = 0
        T = 6
        ' The primary screen size is read once. Only the height decides whether the fallback
        ' layout below is applied.
        Dim stval_hres, stval_vres As Integer
        stval_hres = Screen.PrimaryScreen.Bounds.Width
        stval_vres = Screen.PrimaryScreen.Bounds.Height

        'Creamos el objeto
        Dim cls_ResizerFrm As New clsResizeForm

        'Llamamos a la class pasando el formulario y la resolución actual
        cls_ResizerFrm.ResizeForm(Me, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)

        ' Short screens get a second resize to a fixed 1152 by 800 layout, applied after the
        ' resize to the real resolution. A 1366 by 768 screen keeps only the first call. A 1024 by
        ' 600 screen gets both, and the fixed size wins because it comes last.
        If stval_vres <= 600 Then
            cls_ResizerFrm.ResizeForm(Me, 1152, 800)
        End If
        rs = Nothing
        rs = New ADODB.Recordset
        ' Lists each group of this cct, grade and turno once, in ascending order, so a grade with
        ' 30 students in A and 28 in B yields just A and B. The three parameters bind by position,
        ' so their order must follow the question marks: datos(0) for cct, datos(5) for Grado,
        ' datos(6) for turno.
        rs.Open(ComandoAlumnos("Select distinct(grupo) From alumnos Where cct = ? and Grado = ? and turno = ? order by grupo asc", datos(0), datos(5), datos(6)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' With no group for this cct, grade and turno there is nothing to review: as the capture
        ' does, the form closes and the menu that hid itself to open it shows again.
        If rs.RecordCount = 0 Then
            MsgBox("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", vbCritical, "INFORMACIÓN PARA EL USUARIO")
            rs.Close()
            rs = Nothing
            Me.Close()
            Form4.Show()
            ' Exit Sub is needed: without it, MoveFirst would run on an empty recordset and ADODB
            ' would raise an error, and the form would keep loading after Close.
            Exit Sub
        End If
        ' Every row of the distinct query becomes one combo item, added as the field returns it.
        ' An item list with no duplicates depends on the DISTINCT in the query, not on a check
        ' here.
        rs.MoveFirst()
        While Not rs.EOF
            ComboBox1.Items.Add(rs.Fields("grupo").Value)
            rs.MoveNext()
        End While
        ' Rewinds to the first group and puts it in ComboBox1. The form therefore opens on the
        ' lowest group in the query's ascending order, and the recordset is released right after.
        rs.MoveFirst()
        ComboBox1.Text = rs.Fields("grupo").Value
        rs.Close()
        rs = Nothing
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
    ''' <summary>
    ''' Hovering the close image shows its alternate image, PictureBox5. The MouseMove handlers of
    ''' the form and of the grid hide it again, so the highlight lasts only while the pointer is
    ''' near the control.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        PictureBox5.Visible = True
    End Sub
    ''' <summary>
    ''' Releasing the close control runs the VB End statement, which stops the whole program at once
    ''' instead of returning to another form.
    ''' </summary>
    Private Sub PictureBox5_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Visible = True
        End
        Me.Close()
    End Sub
    ''' <summary>
    ''' Pressing the close control swaps the hover image for the pressed image, PictureBox4. The
    ''' MouseUp handler above then ends the program.
    ''' </summary>
    Private Sub PictureBox5_Mousedown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Visible = False
        PictureBox4.Visible = True
    End Sub
    ''' <summary>
    ''' Hovering the back control shows its alternate image, PictureBox2, in place of PictureBox3.
    ''' Form15_MouseMove and DataGridView1_MouseMove restore PictureBox3 when the pointer leaves.
    ''' </summary>
    Private Sub PictureBox3_Mousemove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox2.Visible = True ' reverso
        PictureBox3.Visible = False
    End Sub
    ''' <summary>
    ''' Pressing the back control hides both of its normal images and shows the pressed image,
    ''' PictureBox1, until MouseUp.
    ''' </summary>
    Private Sub PictureBox2_Mousedown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox3.Visible = False ' s regresar
        PictureBox2.Visible = False
        PictureBox1.Visible = True
    End Sub
    ''' <summary>
    ''' Releasing the back control restores its images, calls Activa_Botones, closes this form and
    ''' shows Form4. This is the same screen the form returns to when the chosen grade has no
    ''' groups.
    ''' </summary>
    Private Sub PictureBox2_Mouseup(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox1.Visible = False
        PictureBox2.Visible = True
        Call Activa_Botones()
        Me.Close()
        Form4.Show()
    End Sub
    ''' <summary>
    ''' A new group rebuilds the grid and then re-marks repeated names. The order matters, because
    ''' DUPLICADOS colours rows that actualiza has just bound and skips those it painted red. Both
    ''' buttons are disabled because the new grid has no student chosen.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        actualiza()
        DUPLICADOS()
        Button2.Enabled = False
        Button1.Enabled = False
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the group in ComboBox1. It picks the SELECT for the level in datos(7)
    ''' and the grade in datos(5), fills ds through a new adapter, binds the first table, then sets
    ''' headers, alignment, widths, row colours, selection and sorting for the same column set. The
    ''' second Select Case must keep exactly the cases and column counts of the first, or Columns(n)
    ''' would point past the bound table.
    ''' </summary>
    Public Sub actualiza()
        sqlorder = " order by a.nlista asc"
        ' The grid is unbound before clearing. A DataGridView bound to a data source throws
        ' InvalidOperationException on Rows.Clear, so DataSource must be Nothing first.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        ' Clearing ds removes the rows of the previous group, so the Fill below starts from an
        ' empty table instead of adding to the old rows.
        ds.Clear()
        ' Cell and row header fonts are set again on each refresh, because the grid is cleared and
        ' rebound every time the group changes.
        DataGridView1.DefaultCellStyle.Font = New Font("Montserrat", 8)
        DataGridView1.RowHeadersDefaultCellStyle.Font = New Font("Montserrat", 8)
        DataGridView1.Refresh()

        ' The level picks the column list. Every SELECT starts with the same six columns (cct,
        ' turno, grado, nlista, alumno, genero), so indexes 0 to 5 mean the same thing at every
        ' level, and the evaluation columns start at index 6.
        Select Case datos(7)
            Case "PREESCOLAR"

                ' Preschool uses 11 evaluation columns, for 17 columns in all, indexes 0 to 16.
                ' The formatting branch below addresses exactly these indexes.
                sqlsentencia = "Select cct,turno,grado,nlista,alumno,genero,eia1_c1_a1,eia1_c1_a2,eia1_c2_a1,eia1_c2_a2,eia1_c3_a1,eia1_c3_a2,eia2_c1_a1,eia2_c2_a1,eia2_c3_a1,eia2_c4_a1,eia2_c4_a2 from alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? order by nlista asc"
            Case "PRIMARIA"
                ' Primary grades come in pairs that share a column set: 1 and 2, 3 and 4, 5 and 6.
                ' Each pair has its own SELECT and its own formatting branch further down.
                Select Case datos(5)
                    Case "1", "2"
                        ' Grades 1 and 2 use 10 evaluation columns, for 16 in all, indexes 0 to
                        ' 15.
                        sqlsentencia = "Select cct,turno,grado,nlista,alumno,genero,eia1_c1_a1,eia1_c2_a1,eia1_c2_a2,eia1_c3_a1,eia1_c4_a1,eia2_c1_a1,eia2_c2_a1,eia2_c3_a1,eia2_c3_a2,eia2_c4_a1 from alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? order by nlista asc"
                    Case "3", "4"
                        ' Grades 3 and 4 use 26 evaluation columns, for 32 in all, indexes 0 to
                        ' 31, which is the widest layout in this form.
                        sqlsentencia = "Select cct,turno,grado,nlista,alumno,genero,eia1_c1_a1,eia1_c1_a2,eia1_c1_b1,eia1_c1_b2,eia1_c1_b3,eia1_c2_a1,eia1_c2_a2,eia1_c2_a3,eia1_c2_b1,eia1_c3_a1,eia1_c3_b1,eia1_c4_a1,eia1_c4_a2,eia1_c4_a3,eia2_c1_a1,eia2_c1_b1,eia2_c2_a1,eia2_c3_a1,eia2_c3_b1,eia2_c3_c1,eia2_c3_c2,eia2_c4_a1,eia2_c4_b1,eia2_c5_a1,eia2_c5_a2,eia2_c5_a3 from alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? order by nlista asc"
                    Case "5", "6"
                        ' Grades 5 and 6 use 25 evaluation columns, for 31 in all, indexes 0 to
                        ' 30.
                        sqlsentencia = "Select cct,turno,grado,nlista,alumno,genero,eia1_c1_a1,eia1_c1_b1,eia1_c1_b2,eia1_c2_a1,eia1_c2_b1,eia1_c2_c1,eia1_c3_a1,eia1_c3_b1,eia1_c4_a1,eia1_c4_b1,eia2_c1_a1,eia2_c1_b1,eia2_c1_c1,eia2_c1_c2,eia2_c1_c3,eia2_c2_a1,eia2_c2_b1,eia2_c2_c1,eia2_c2_d1,eia2_c3_a1,eia2_c3_a2,eia2_c3_b1,eia2_c3_c1,eia2_c4_a1,eia2_c4_b1 from alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? order by nlista asc"
                End Select
            Case "SECUNDARIA"
                Select Case datos(5)
                    Case "1", "2"
                        ' Secondary grades 1 and 2 use 21 evaluation columns, for 27 in all. Nivel
                        ' is fixed as a literal in the text, so this query still takes exactly
                        ' four ? parameters, in the same order as the others.
                        sqlsentencia = "Select cct, turno, grado, nlista, alumno, genero,eia1_c1_a1,eia1_c1_a2,eia1_c1_a3,eia1_c2_a1,eia1_c2_a2,eia1_c3_a1,eia1_c4_a1,eia1_c4_b1,eia1_c5_a1,eia1_c5_b1,eia1_c5_c1,eia2_c1_a1,eia2_c1_a2,eia2_c2_a1,eia2_c2_a2,eia2_c2_b1,eia2_c2_b2,eia2_c3_a1,eia2_c3_b1,eia2_c3_c1,eia2_c4_a1 from alumnos where cct = ? and turno = ? and nivel = 'SECUNDARIA' and Grado = ? and grupo = ? order by nlista asc"
                    Case "3"
                        ' Secondary grade 3 uses 20 evaluation columns, for 26 in all, indexes 0
                        ' to 25.
                        sqlsentencia = "Select cct,turno,grado,nlista,alumno,genero,eia1_c1_a1,eia1_c1_a2,eia1_c1_a3,eia1_c2_a1,eia1_c2_a2,eia1_c2_b1,eia1_c3_a1,eia1_c3_a2,eia1_c4_a1,eia1_c4_a2,eia2_c1_a1,eia2_c1_a2,eia2_c1_a3,eia2_c2_a1,eia2_c2_a2,eia2_c3_a1,eia2_c3_a2,eia2_c3_a3,eia2_c4_a1,eia2_c4_a2 from alumnos where cct = ? and turno = ? and Grado = ? and grupo = ? order by nlista asc"
                End Select
        End Select
        ' A new adapter is built on each refresh so that its SELECT matches the current level and
        ' grade. OleDb binds ? parameters by position, not by name, so the four AddWithValue calls
        ' below must stay in the order cct, turno, grado, grupo.
        da = New System.Data.OleDb.OleDbDataAdapter(sqlsentencia, cnn)
        ' If returns the second operand when the first is Nothing. An unset datos(0) is therefore
        ' sent as an empty string rather than a null parameter, and it matches no cct.
        da.SelectCommand.Parameters.AddWithValue("cct", If(datos(0), ""))
        da.SelectCommand.Parameters.AddWithValue("turno", If(datos(6), ""))
        da.SelectCommand.Parameters.AddWithValue("grado", If(datos(5), ""))
        ' The group comes straight from ComboBox1.Text, so the grid shows whatever text the combo
        ' holds at the moment of the call.
        da.SelectCommand.Parameters.AddWithValue("grupo", ComboBox1.Text)
        ' Fill opens cnn when it is closed and closes it again afterwards, so the connection is
        ' never kept open between refreshes.
        da.Fill(ds)
        ' Binding Tables(0) creates one grid column per selected field, in SELECT order. That is
        ' why the fixed indexes below line up with the query text.
        DataGridView1.DataSource = ds.Tables(0)
        Dim c As Integer
        ' c is the number of rows in the bound table, taken from the binding context. For a group
        ' of 25 students it is 25, and it both guards Rows(0) and fills Label4.
        c = Me.DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember).Count()
        ' This second Select Case must mirror the one above. Each branch formats exactly the
        ' columns its SELECT returned, and a branch with fewer cases than the first would leave
        ' the grid unformatted.
        Select Case datos(7)
            Case "PREESCOLAR"
                ' Header texts replace the raw field names. Columns 0 to 5 get readable Spanish
                ' labels, and the evaluation columns show their field names in capitals.
                DataGridView1.Columns(0).HeaderText = "CCT"
                DataGridView1.Columns(1).HeaderText = "TURNO"
                DataGridView1.Columns(2).HeaderText = "GRADO"
                DataGridView1.Columns(3).HeaderText = "N°"
                DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                DataGridView1.Columns(5).HeaderText = "GÉNERO"
                DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                DataGridView1.Columns(7).HeaderText = " EIA1_C1_A2"
                DataGridView1.Columns(8).HeaderText = " EIA1_C2_A1"
                DataGridView1.Columns(9).HeaderText = " EIA1_C2_A2"
                DataGridView1.Columns(10).HeaderText = " EIA1_C3_A1"
                DataGridView1.Columns(11).HeaderText = " EIA1_C3_A2"
                DataGridView1.Columns(12).HeaderText = " EIA2_C1_A1"
                DataGridView1.Columns(13).HeaderText = " EIA2_C2_A1"
                DataGridView1.Columns(14).HeaderText = " EIA2_C3_A1"
                DataGridView1.Columns(15).HeaderText = " EIA2_C4_A1"
                DataGridView1.Columns(16).HeaderText = " EIA2_C4_A2"
                ' Each column is centred in both its cells and its header cell. The pairs come in
                ' varying order, and only the assignments matter.
                DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Fixed pixel widths. The six identifying columns add up to 85 + 120 + 65 + 28 +
                ' 250 + 110 = 658, and each evaluation column adds 95. The preschool grid is
                ' therefore 658 + 11 × 95 = 1703 pixels wide, wider than the form on most screens,
                ' so the grid scrolls horizontally.
                DataGridView1.Columns(0).Width = 85
                DataGridView1.Columns(1).Width = 120
                DataGridView1.Columns(2).Width = 65
                DataGridView1.Columns(3).Width = 28
                DataGridView1.Columns(4).Width = 250
                DataGridView1.Columns(5).Width = 110
                DataGridView1.Columns(6).Width = 95
                DataGridView1.Columns(7).Width = 95
                DataGridView1.Columns(8).Width = 95
                DataGridView1.Columns(9).Width = 95
                DataGridView1.Columns(10).Width = 95
                DataGridView1.Columns(11).Width = 95
                DataGridView1.Columns(12).Width = 95
                DataGridView1.Columns(13).Width = 95
                DataGridView1.Columns(14).Width = 95
                DataGridView1.Columns(15).Width = 95
                DataGridView1.Columns(16).Width = 95
                ' A row turns red when any evaluation cell, index 6 to 16 here, contains a capital
                ' X anywhere. InStr returns the 1-based position, 0 when X is absent. A cell
                ' holding "X" gives 1 and a cell holding "AX" gives 2, both above 0. Other rows
                ' are set back to black explicitly.
                For Each objRow As DataGridViewRow In DataGridView1.Rows
                    If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Or InStr(objRow.Cells(16).Value, "X") > 0 Then

                        objRow.DefaultCellStyle.ForeColor = Color.Red
                    Else
                        objRow.DefaultCellStyle.ForeColor = Color.Black


                    End If
                Next
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                ' Rows(0) exists only when c is above 0. Deselecting it clears the grid's default
                ' first-row selection, so no student looks chosen until the user clicks one.
                If c = 0 Then
                Else
                    DataGridView1.Rows(0).Selected = False
                End If
                ' Single-row selection matches Button1 and Button2, which read only CurrentRow.
                DataGridView1.MultiSelect = False
                ' Shows the row count, for example "Registros: 25" for a group of 25 students.
                Label4.Text = "Registros: " & c
                b = 0
                ' Sorting is turned off on all 17 columns, so a header click cannot reorder the
                ' grid away from the nlista order the query returned.
                For b = 0 To 16
                    DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                b = 0
            ' The primary branches repeat the preschool steps with their own column counts. The
            ' upper bound of each sort loop and the last index in each colour test must equal that
            ' branch's column count minus one.
            Case "PRIMARIA"
                Select Case datos(5)
                    ' Grades 1 and 2: 16 columns. Headers, alignment and widths cover indexes 0 to
                    ' 15, and the colour test checks cells 6 to 15.
                    Case "1", "2"
                        DataGridView1.Columns(0).HeaderText = "CCT"
                        DataGridView1.Columns(1).HeaderText = "TURNO"
                        DataGridView1.Columns(2).HeaderText = "GRADO"
                        DataGridView1.Columns(3).HeaderText = "N°"
                        DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                        DataGridView1.Columns(5).HeaderText = "GÉNERO"
                        DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                        DataGridView1.Columns(7).HeaderText = " EIA1_C2_A1"
                        DataGridView1.Columns(8).HeaderText = " EIA1_C2_A2"
                        DataGridView1.Columns(9).HeaderText = " EIA1_C3_A1"
                        DataGridView1.Columns(10).HeaderText = " EIA1_C4_A1"
                        DataGridView1.Columns(11).HeaderText = " EIA2_C1_A1"
                        DataGridView1.Columns(12).HeaderText = " EIA2_C2_A1"
                        DataGridView1.Columns(13).HeaderText = " EIA2_C3_A1"
                        DataGridView1.Columns(14).HeaderText = " EIA2_C3_A2"
                        DataGridView1.Columns(15).HeaderText = " EIA2_C4_A1"
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).Width = 85
                        DataGridView1.Columns(1).Width = 120
                        DataGridView1.Columns(2).Width = 65
                        DataGridView1.Columns(3).Width = 28
                        DataGridView1.Columns(4).Width = 250
                        DataGridView1.Columns(5).Width = 110
                        DataGridView1.Columns(6).Width = 95
                        DataGridView1.Columns(7).Width = 95
                        DataGridView1.Columns(8).Width = 95
                        DataGridView1.Columns(9).Width = 95
                        DataGridView1.Columns(10).Width = 95
                        DataGridView1.Columns(11).Width = 95
                        DataGridView1.Columns(12).Width = 95
                        DataGridView1.Columns(13).Width = 95
                        DataGridView1.Columns(14).Width = 95
                        DataGridView1.Columns(15).Width = 95
                        For Each objRow As DataGridViewRow In DataGridView1.Rows
                            ' The red rule applied to the 10 evaluation cells of this layout. A
                            ' single X in any of them colours the whole row.
                            If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Then
                                objRow.DefaultCellStyle.ForeColor = Color.Red
                            Else
                                objRow.DefaultCellStyle.ForeColor = Color.Black


                            End If
                        Next
                        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                        If c = 0 Then
                        Else
                            DataGridView1.Rows(0).Selected = False
                        End If
                        DataGridView1.MultiSelect = False
                        Label4.Text = "Registros: " & c
                        b = 0
                        ' The loop bound 15 is the last column index of the 16-column layout for
                        ' grades 1 and 2.
                        For b = 0 To 15
                            DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next
                        b = 0
                    ' Grades 3 and 4: 32 columns. Formatting runs through index 31. At 95 pixels
                    ' per evaluation column, the grid is 658 + 26 × 95 = 3128 pixels wide.
                    Case "3", "4"
                        DataGridView1.Columns(0).HeaderText = "CCT"
                        DataGridView1.Columns(1).HeaderText = "TURNO"
                        DataGridView1.Columns(2).HeaderText = "GRADO"
                        DataGridView1.Columns(3).HeaderText = "N°"
                        DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                        DataGridView1.Columns(5).HeaderText = "GÉNERO"
                        DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                        DataGridView1.Columns(7).HeaderText = " EIA1_C1_A2"
                        DataGridView1.Columns(8).HeaderText = " EIA1_C1_B1"
                        DataGridView1.Columns(9).HeaderText = " EIA1_C1_B2"
                        DataGridView1.Columns(10).HeaderText = " EIA1_C1_B3"
                        DataGridView1.Columns(11).HeaderText = " EIA1_C2_A1"
                        DataGridView1.Columns(12).HeaderText = " EIA1_C2_A2"
                        DataGridView1.Columns(13).HeaderText = " EIA1_C2_A3"
                        DataGridView1.Columns(14).HeaderText = " EIA1_C2_B1"
                        DataGridView1.Columns(15).HeaderText = " EIA1_C3_A1"
                        DataGridView1.Columns(16).HeaderText = " EIA1_C3_B1"
                        DataGridView1.Columns(17).HeaderText = " EIA1_C4_A1"
                        DataGridView1.Columns(18).HeaderText = " EIA1_C4_A2"
                        DataGridView1.Columns(19).HeaderText = " EIA1_C4_A3"
                        DataGridView1.Columns(20).HeaderText = " EIA2_C1_A1"
                        DataGridView1.Columns(21).HeaderText = " EIA2_C1_B1"
                        DataGridView1.Columns(22).HeaderText = " EIA2_C2_A1"
                        DataGridView1.Columns(23).HeaderText = " EIA2_C3_A1"
                        DataGridView1.Columns(24).HeaderText = " EIA2_C3_B1"
                        DataGridView1.Columns(25).HeaderText = " EIA2_C3_C1"
                        DataGridView1.Columns(26).HeaderText = " EIA2_C3_C2"
                        DataGridView1.Columns(27).HeaderText = " EIA2_C4_A1"
                        DataGridView1.Columns(28).HeaderText = " EIA2_C4_B1"
                        DataGridView1.Columns(29).HeaderText = " EIA2_C5_A1"
                        DataGridView1.Columns(30).HeaderText = " EIA2_C5_A2"
                        DataGridView1.Columns(31).HeaderText = " EIA2_C5_A3"
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(27).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(28).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(29).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(30).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(31).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).Width = 85
                        DataGridView1.Columns(1).Width = 120
                        DataGridView1.Columns(2).Width = 65
                        DataGridView1.Columns(3).Width = 28
                        DataGridView1.Columns(4).Width = 250
                        DataGridView1.Columns(5).Width = 110
                        DataGridView1.Columns(6).Width = 95
                        DataGridView1.Columns(7).Width = 95
                        DataGridView1.Columns(8).Width = 95
                        DataGridView1.Columns(9).Width = 95
                        DataGridView1.Columns(10).Width = 95
                        DataGridView1.Columns(11).Width = 95
                        DataGridView1.Columns(12).Width = 95
                        DataGridView1.Columns(13).Width = 95
                        DataGridView1.Columns(14).Width = 95
                        DataGridView1.Columns(15).Width = 95
                        DataGridView1.Columns(16).Width = 95
                        DataGridView1.Columns(17).Width = 95
                        DataGridView1.Columns(18).Width = 95
                        DataGridView1.Columns(19).Width = 95
                        DataGridView1.Columns(20).Width = 95
                        DataGridView1.Columns(21).Width = 95
                        DataGridView1.Columns(22).Width = 95
                        DataGridView1.Columns(23).Width = 95
                        DataGridView1.Columns(24).Width = 95
                        DataGridView1.Columns(25).Width = 95
                        DataGridView1.Columns(26).Width = 95
                        DataGridView1.Columns(27).Width = 95
                        DataGridView1.Columns(28).Width = 95
                        DataGridView1.Columns(29).Width = 95
                        DataGridView1.Columns(30).Width = 95
                        DataGridView1.Columns(31).Width = 95
                        For Each objRow As DataGridViewRow In DataGridView1.Rows
                            ' The red rule for grades 3 and 4 checks all 26 evaluation cells,
                            ' indexes 6 to 31.
                            If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Or InStr(objRow.Cells(16).Value, "X") > 0 Or InStr(objRow.Cells(17).Value, "X") > 0 Or InStr(objRow.Cells(18).Value, "X") > 0 Or InStr(objRow.Cells(19).Value, "X") > 0 Or InStr(objRow.Cells(20).Value, "X") > 0 Or InStr(objRow.Cells(21).Value, "X") > 0 Or InStr(objRow.Cells(22).Value, "X") > 0 Or InStr(objRow.Cells(23).Value, "X") > 0 Or InStr(objRow.Cells(24).Value, "X") > 0 Or InStr(objRow.Cells(25).Value, "X") > 0 Or InStr(objRow.Cells(26).Value, "X") > 0 Or InStr(objRow.Cells(27).Value, "X") > 0 Or InStr(objRow.Cells(28).Value, "X") > 0 Or InStr(objRow.Cells(29).Value, "X") > 0 Or InStr(objRow.Cells(30).Value, "X") > 0 Or InStr(objRow.Cells(31).Value, "X") > 0 Then
                                objRow.DefaultCellStyle.ForeColor = Color.Red
                            Else
                                objRow.DefaultCellStyle.ForeColor = Color.Black


                            End If
                        Next
                        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                        If c = 0 Then
                        Else
                            DataGridView1.Rows(0).Selected = False
                        End If
                        DataGridView1.MultiSelect = False
                        Label4.Text = "Registros: " & c
                        b = 0
                        ' The loop bound 31 covers all 32 columns of this layout.
                        For b = 0 To 31
                            DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next
                        b = 0
                    ' Grades 5 and 6: 31 columns. Formatting, the colour test and the sort loop
                    ' all stop at index 30.
                    Case "5", "6"
                        DataGridView1.Columns(0).HeaderText = "CCT"
                        DataGridView1.Columns(1).HeaderText = "TURNO"
                        DataGridView1.Columns(2).HeaderText = "GRADO"
                        DataGridView1.Columns(3).HeaderText = "N°"
                        DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                        DataGridView1.Columns(5).HeaderText = "GÉNERO"
                        DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                        DataGridView1.Columns(7).HeaderText = " EIA1_C1_B1"
                        DataGridView1.Columns(8).HeaderText = " EIA1_C1_B2"
                        DataGridView1.Columns(9).HeaderText = " EIA1_C2_A1"
                        DataGridView1.Columns(10).HeaderText = " EIA1_C2_B1"
                        DataGridView1.Columns(11).HeaderText = " EIA1_C2_C1"
                        DataGridView1.Columns(12).HeaderText = " EIA1_C3_A1"
                        DataGridView1.Columns(13).HeaderText = " EIA1_C3_B1"
                        DataGridView1.Columns(14).HeaderText = " EIA1_C4_A1"
                        DataGridView1.Columns(15).HeaderText = " EIA1_C4_B1"
                        DataGridView1.Columns(16).HeaderText = " EIA2_C1_A1"
                        DataGridView1.Columns(17).HeaderText = " EIA2_C1_B1"
                        DataGridView1.Columns(18).HeaderText = " EIA2_C1_C1"
                        DataGridView1.Columns(19).HeaderText = " EIA2_C1_C2"
                        DataGridView1.Columns(20).HeaderText = " EIA2_C1_C3"
                        DataGridView1.Columns(21).HeaderText = " EIA2_C2_A1"
                        DataGridView1.Columns(22).HeaderText = " EIA2_C2_B1"
                        DataGridView1.Columns(23).HeaderText = " EIA2_C2_C1"
                        DataGridView1.Columns(24).HeaderText = " EIA2_C2_D1"
                        DataGridView1.Columns(25).HeaderText = " EIA2_C3_A1"
                        DataGridView1.Columns(26).HeaderText = " EIA2_C3_A2"
                        DataGridView1.Columns(27).HeaderText = " EIA2_C3_B1"
                        DataGridView1.Columns(28).HeaderText = " EIA2_C3_C1"
                        DataGridView1.Columns(29).HeaderText = " EIA2_C4_A1"
                        DataGridView1.Columns(30).HeaderText = " EIA2_C4_B1"
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(27).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(28).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(29).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(30).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).Width = 85
                        DataGridView1.Columns(1).Width = 120
                        DataGridView1.Columns(2).Width = 65
                        DataGridView1.Columns(3).Width = 28
                        DataGridView1.Columns(4).Width = 250
                        DataGridView1.Columns(5).Width = 110
                        DataGridView1.Columns(6).Width = 95
                        DataGridView1.Columns(7).Width = 95
                        DataGridView1.Columns(8).Width = 95
                        DataGridView1.Columns(9).Width = 95
                        DataGridView1.Columns(10).Width = 95
                        DataGridView1.Columns(11).Width = 95
                        DataGridView1.Columns(12).Width = 95
                        DataGridView1.Columns(13).Width = 95
                        DataGridView1.Columns(14).Width = 95
                        DataGridView1.Columns(15).Width = 95
                        DataGridView1.Columns(16).Width = 95
                        DataGridView1.Columns(17).Width = 95
                        DataGridView1.Columns(18).Width = 95
                        DataGridView1.Columns(19).Width = 95
                        DataGridView1.Columns(20).Width = 95
                        DataGridView1.Columns(21).Width = 95
                        DataGridView1.Columns(22).Width = 95
                        DataGridView1.Columns(23).Width = 95
                        DataGridView1.Columns(24).Width = 95
                        DataGridView1.Columns(25).Width = 95
                        DataGridView1.Columns(26).Width = 95
                        DataGridView1.Columns(27).Width = 95
                        DataGridView1.Columns(28).Width = 95
                        DataGridView1.Columns(29).Width = 95
                        DataGridView1.Columns(30).Width = 95
                        For Each objRow As DataGridViewRow In DataGridView1.Rows
                            ' The red rule for grades 5 and 6 checks the 25 evaluation cells,
                            ' indexes 6 to 30.
                            If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Or InStr(objRow.Cells(16).Value, "X") > 0 Or InStr(objRow.Cells(17).Value, "X") > 0 Or InStr(objRow.Cells(18).Value, "X") > 0 Or InStr(objRow.Cells(19).Value, "X") > 0 Or InStr(objRow.Cells(20).Value, "X") > 0 Or InStr(objRow.Cells(21).Value, "X") > 0 Or InStr(objRow.Cells(22).Value, "X") > 0 Or InStr(objRow.Cells(23).Value, "X") > 0 Or InStr(objRow.Cells(24).Value, "X") > 0 Or InStr(objRow.Cells(25).Value, "X") > 0 Or InStr(objRow.Cells(26).Value, "X") > 0 Or InStr(objRow.Cells(27).Value, "X") > 0 Or InStr(objRow.Cells(28).Value, "X") > 0 Or InStr(objRow.Cells(29).Value, "X") > 0 Or InStr(objRow.Cells(30).Value, "X") > 0 Then
                                objRow.DefaultCellStyle.ForeColor = Color.Red
                            Else
                                objRow.DefaultCellStyle.ForeColor = Color.Black


                            End If
                        Next
                        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                        If c = 0 Then
                        Else
                            DataGridView1.Rows(0).Selected = False
                        End If
                        DataGridView1.MultiSelect = False
                        Label4.Text = "Registros: " & c
                        b = 0
                        For b = 0 To 30
                            DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next
                        b = 0
                End Select
            ' The secondary branches follow the same pattern. Grades 1 and 2 and grade 3 get
            ' separate layouts because their SELECTs return different numbers of columns.
            Case "SECUNDARIA"
                Select Case datos(5)
                    ' Secondary grades 1 and 2: 27 columns, indexes 0 to 26. Headers follow the
                    ' SELECT order, from EIA1_C1_A1 to EIA2_C4_A1.
                    Case "1", "2"
                        DataGridView1.Columns(0).HeaderText = "CCT"
                        DataGridView1.Columns(1).HeaderText = "TURNO"
                        DataGridView1.Columns(2).HeaderText = "GRADO"
                        DataGridView1.Columns(3).HeaderText = "N°"
                        DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                        DataGridView1.Columns(5).HeaderText = "GÉNERO"
                        DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                        DataGridView1.Columns(7).HeaderText = " EIA1_C1_A2"
                        DataGridView1.Columns(8).HeaderText = " EIA1_C1_A3"
                        DataGridView1.Columns(9).HeaderText = " EIA1_C2_A1"
                        DataGridView1.Columns(10).HeaderText = " EIA1_C2_A2"
                        DataGridView1.Columns(11).HeaderText = " EIA1_C3_A1"
                        DataGridView1.Columns(12).HeaderText = " EIA1_C4_A1"
                        DataGridView1.Columns(13).HeaderText = " EIA1_C4_B1"
                        DataGridView1.Columns(14).HeaderText = " EIA1_C5_A1"
                        DataGridView1.Columns(15).HeaderText = " EIA1_C5_B1"
                        DataGridView1.Columns(16).HeaderText = " EIA1_C5_C1"
                        DataGridView1.Columns(17).HeaderText = " EIA2_C1_A1"
                        DataGridView1.Columns(18).HeaderText = " EIA2_C1_A2"
                        DataGridView1.Columns(19).HeaderText = " EIA2_C2_A1"
                        DataGridView1.Columns(20).HeaderText = " EIA2_C2_A2"
                        DataGridView1.Columns(21).HeaderText = " EIA2_C2_B1"
                        DataGridView1.Columns(22).HeaderText = " EIA2_C2_B2"
                        DataGridView1.Columns(23).HeaderText = " EIA2_C3_A1"
                        DataGridView1.Columns(24).HeaderText = " EIA2_C3_B1"
                        DataGridView1.Columns(25).HeaderText = " EIA2_C3_C1"
                        DataGridView1.Columns(26).HeaderText = " EIA2_C4_A1"
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).Width = 85
                        DataGridView1.Columns(1).Width = 120
                        DataGridView1.Columns(2).Width = 65
                        DataGridView1.Columns(3).Width = 28
                        DataGridView1.Columns(4).Width = 250
                        DataGridView1.Columns(5).Width = 110
                        DataGridView1.Columns(6).Width = 95
                        DataGridView1.Columns(7).Width = 95
                        DataGridView1.Columns(8).Width = 95
                        DataGridView1.Columns(9).Width = 95
                        DataGridView1.Columns(10).Width = 95
                        DataGridView1.Columns(11).Width = 95
                        DataGridView1.Columns(12).Width = 95
                        DataGridView1.Columns(13).Width = 95
                        DataGridView1.Columns(14).Width = 95
                        DataGridView1.Columns(15).Width = 95
                        DataGridView1.Columns(16).Width = 95
                        DataGridView1.Columns(17).Width = 95
                        DataGridView1.Columns(18).Width = 95
                        DataGridView1.Columns(19).Width = 95
                        DataGridView1.Columns(20).Width = 95
                        DataGridView1.Columns(21).Width = 95
                        DataGridView1.Columns(22).Width = 95
                        DataGridView1.Columns(23).Width = 95
                        DataGridView1.Columns(24).Width = 95
                        DataGridView1.Columns(25).Width = 95
                        DataGridView1.Columns(26).Width = 95
                        For Each objRow As DataGridViewRow In DataGridView1.Rows
                            ' The red rule for secondary grades 1 and 2 checks the 21 evaluation
                            ' cells, indexes 6 to 26.
                            If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Or InStr(objRow.Cells(16).Value, "X") > 0 Or InStr(objRow.Cells(17).Value, "X") > 0 Or InStr(objRow.Cells(18).Value, "X") > 0 Or InStr(objRow.Cells(19).Value, "X") > 0 Or InStr(objRow.Cells(20).Value, "X") > 0 Or InStr(objRow.Cells(21).Value, "X") > 0 Or InStr(objRow.Cells(22).Value, "X") > 0 Or InStr(objRow.Cells(23).Value, "X") > 0 Or InStr(objRow.Cells(24).Value, "X") > 0 Or InStr(objRow.Cells(25).Value, "X") > 0 Or InStr(objRow.Cells(26).Value, "X") > 0 Then
                                objRow.DefaultCellStyle.ForeColor = Color.Red
                            Else
                                objRow.DefaultCellStyle.ForeColor = Color.Black


                            End If
                        Next
                        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                        If c = 0 Then
                        Else
                            DataGridView1.Rows(0).Selected = False
                        End If
                        DataGridView1.MultiSelect = False
                        Label4.Text = "Registros: " & c
                        b = 0
                        For b = 0 To 26
                            DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next
                        b = 0
                    ' Secondary grade 3: 26 columns, indexes 0 to 25. The colour test checks cells
                    ' 6 to 25, and the sort loop stops at 25.
                    Case "3"
                        DataGridView1.Columns(0).HeaderText = "CCT"
                        DataGridView1.Columns(1).HeaderText = "TURNO"
                        DataGridView1.Columns(2).HeaderText = "GRADO"
                        DataGridView1.Columns(3).HeaderText = "N°"
                        DataGridView1.Columns(4).HeaderText = "ESTUDIANTE"
                        DataGridView1.Columns(5).HeaderText = "GÉNERO"
                        DataGridView1.Columns(6).HeaderText = " EIA1_C1_A1"
                        DataGridView1.Columns(7).HeaderText = " EIA1_C1_A2"
                        DataGridView1.Columns(8).HeaderText = " EIA1_C1_A3"
                        DataGridView1.Columns(9).HeaderText = " EIA1_C2_A1"
                        DataGridView1.Columns(10).HeaderText = " EIA1_C2_A2"
                        DataGridView1.Columns(11).HeaderText = " EIA1_C2_B1"
                        DataGridView1.Columns(12).HeaderText = " EIA1_C3_A1"
                        DataGridView1.Columns(13).HeaderText = " EIA1_C3_A2"
                        DataGridView1.Columns(14).HeaderText = " EIA1_C4_A1"
                        DataGridView1.Columns(15).HeaderText = " EIA1_C4_A2"
                        DataGridView1.Columns(16).HeaderText = " EIA2_C1_A1"
                        DataGridView1.Columns(17).HeaderText = " EIA2_C1_A2"
                        DataGridView1.Columns(18).HeaderText = " EIA2_C1_A3"
                        DataGridView1.Columns(19).HeaderText = " EIA2_C2_A1"
                        DataGridView1.Columns(20).HeaderText = " EIA2_C2_A2"
                        DataGridView1.Columns(21).HeaderText = " EIA2_C3_A1"
                        DataGridView1.Columns(22).HeaderText = " EIA2_C3_A2"
                        DataGridView1.Columns(23).HeaderText = " EIA2_C3_A3"
                        DataGridView1.Columns(24).HeaderText = " EIA2_C4_A1"
                        DataGridView1.Columns(25).HeaderText = " EIA2_C4_A2"
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        DataGridView1.Columns(0).Width = 85
                        DataGridView1.Columns(1).Width = 120
                        DataGridView1.Columns(2).Width = 65
                        DataGridView1.Columns(3).Width = 28
                        DataGridView1.Columns(4).Width = 250
                        DataGridView1.Columns(5).Width = 110
                        DataGridView1.Columns(6).Width = 95
                        DataGridView1.Columns(7).Width = 95
                        DataGridView1.Columns(8).Width = 95
                        DataGridView1.Columns(9).Width = 95
                        DataGridView1.Columns(10).Width = 95
                        DataGridView1.Columns(11).Width = 95
                        DataGridView1.Columns(12).Width = 95
                        DataGridView1.Columns(13).Width = 95
                        DataGridView1.Columns(14).Width = 95
                        DataGridView1.Columns(15).Width = 95
                        DataGridView1.Columns(16).Width = 95
                        DataGridView1.Columns(17).Width = 95
                        DataGridView1.Columns(18).Width = 95
                        DataGridView1.Columns(19).Width = 95
                        DataGridView1.Columns(20).Width = 95
                        DataGridView1.Columns(21).Width = 95
                        DataGridView1.Columns(22).Width = 95
                        DataGridView1.Columns(23).Width = 95
                        DataGridView1.Columns(24).Width = 95
                        DataGridView1.Columns(25).Width = 95
                        For Each objRow As DataGridViewRow In DataGridView1.Rows
                            If InStr(objRow.Cells(6).Value, "X") > 0 Or InStr(objRow.Cells(7).Value, "X") > 0 Or InStr(objRow.Cells(8).Value, "X") > 0 Or InStr(objRow.Cells(9).Value, "X") > 0 Or InStr(objRow.Cells(10).Value, "X") > 0 Or InStr(objRow.Cells(11).Value, "X") > 0 Or InStr(objRow.Cells(12).Value, "X") > 0 Or InStr(objRow.Cells(13).Value, "X") > 0 Or InStr(objRow.Cells(14).Value, "X") > 0 Or InStr(objRow.Cells(15).Value, "X") > 0 Or InStr(objRow.Cells(16).Value, "X") > 0 Or InStr(objRow.Cells(17).Value, "X") > 0 Or InStr(objRow.Cells(18).Value, "X") > 0 Or InStr(objRow.Cells(19).Value, "X") > 0 Or InStr(objRow.Cells(20).Value, "X") > 0 Or InStr(objRow.Cells(21).Value, "X") > 0 Or InStr(objRow.Cells(22).Value, "X") > 0 Or InStr(objRow.Cells(23).Value, "X") > 0 Or InStr(objRow.Cells(24).Value, "X") > 0 Or InStr(objRow.Cells(25).Value, "X") > 0 Then
                                objRow.DefaultCellStyle.ForeColor = Color.Red
                            Else
                                objRow.DefaultCellStyle.ForeColor = Color.Black


                            End If
                        Next
                        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                        If c = 0 Then
                        Else
                            DataGridView1.Rows(0).Selected = False
                        End If
                        DataGridView1.MultiSelect = False
                        Label4.Text = "Registros: " & c
                        b = 0
                        For b = 0 To 25
                            DataGridView1.Columns(b).SortMode = DataGridViewColumnSortMode.NotSortable
                        Next
                        b = 0
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Moving over the form's own surface puts both image controls back to their resting state:
    ''' close image PictureBox6, back image PictureBox3. This undoes any hover or pressed image left
    ''' from the handlers above.
    ''' </summary>
    Private Sub Form15_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        PictureBox6.Visible = True
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        PictureBox3.Visible = True
        PictureBox2.Visible = False

    End Sub
    Private Sub DataGridView1_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' A click on a student's row enables editing and deleting; a click on a column header
    ''' (row -1) picks no student. Both handlers act on DataGridView1.CurrentRow.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.RowIndex < 0 Then Exit Sub
        Button2.Enabled = True
        Button1.Enabled = True
    End Sub
    ''' <summary>
    ''' Marks in blue the grid rows whose student name appears more than once in the current group.
    ''' It queries the group first; if the group is empty, it shows PictureBox26 on Form4 instead.
    ''' Otherwise it groups names with HAVING COUNT(*) &gt; 1 and compares each repeated name with
    ''' column 4 of every grid row. It must run after actualiza, because it colours rows that are
    ''' already bound and relies on the red colour actualiza set.
    ''' </summary>
    Public Sub DUPLICADOS()
        rt = Nothing
        rt = New ADODB.Recordset
        ' Reads the whole group with four positional parameters in the order cct, turno, Grado,
        ' GRUPO. Its RecordCount decides between the empty-group path and the duplicate search.
        rt.Open(ComandoAlumnos("Select * FROM alumnos Where CCT = ? and turno = ? and Grado = ? AND GRUPO = ?", datos(0), datos(6), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim e As Integer
        ' e is a local count here and shadows nothing in the form. 0 means the group returned no
        ' students.
        e = rt.RecordCount()
        If e = 0 Then
            rt.Close()
            rt = Nothing
            Form4.PictureBox26.Visible = True
        Else
            rt.MoveFirst()
            While Not rt.EOF
                rt.Update()
                rt.MoveNext()
            End While
            rt.Close()
            rt = Nothing
            rt = Nothing
            rt = New ADODB.Recordset
            Dim f As Integer
            ' Groups the group's rows by ALUMNO and GRUPO and keeps names that occur more than
            ' once. Two rows named the same in group A give one result row. Five parameters bind
            ' by position: cct, turno, Nivel, Grado, Grupo.
            rt.Open(ComandoAlumnos("Select ALUMNO,GRUPO FROM alumnos where cct = ? and turno = ? and Nivel = ? and Grado = ? and Grupo = ? GROUP BY ALUMNO,GRUPO HAVING COUNT(*) > 1", datos(0), datos(6), datos(7), datos(5), ComboBox1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            ' f is the number of distinct repeated names, not the number of repeated rows. Three
            ' copies of one name still give 1.
            f = rt.RecordCount()
            If f = 0 Then
                ' SI NO HAY REPETIDOS EN LA BASE DESPUES DE HABER hecho el update
            Else
                rt.MoveFirst()
                While Not rt.EOF
                    ' For each repeated name, every grid row is scanned. The cost is the number of
                    ' repeated names times the number of rows, for example 2 × 30 = 60
                    ' comparisons.
                    For Each objRow As DataGridViewRow In DataGridView1.Rows
                        Dim stalumnos As String
                        stalumnos = ""
                        ' Column 4 holds alumno in every SELECT of actualiza, so the same index
                        ' works for all levels and grades.
                        stalumnos = objRow.Cells(4).Value
                        ' A row matches when its name equals the repeated name as an exact string
                        ' and the combo's group equals the grouped GRUPO. Names that differ only
                        ' in case or spacing are not matched.
                        If stalumnos = rt.Fields("ALUMNO").Value And ComboBox1.Text = rt.Fields("GRUPO").Value Then

                            ' Red takes precedence: a row already red for an X keeps that colour,
                            ' and only rows without an X are painted blue.
                            If objRow.DefaultCellStyle.ForeColor = Color.Red Then
                                ' NO ESCRIBE PORQUE ES NOMBRE CON X
                            Else
                                ' ESCRIBE EL NOMBRE DUPLICADO
                                objRow.DefaultCellStyle.ForeColor = Color.Blue
                            End If
                        Else
                            'NO ES NINGUN NOMBRE
                        End If
                    Next
                    rt.MoveNext()
                End While
            End If
            rt.Close()
            rt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Builds a parameterised ADODB text command on the db connection. Each value in valores fills
    ''' the next ? in order, so callers must pass values in placeholder order. Double values are
    ''' sent as numbers, and every other value is converted to a string. The callers here pass it
    ''' straight to Recordset.Open.
    ''' </summary>
    Private Function ComandoAlumnos(ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = db
        cmd.CommandText = sql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each valor As Object In valores
            ' A Double is sent as adDouble. Button2_Click relies on this, passing CDbl(datos(4))
            ' so that nlista is compared as a number, for example 7.0 rather than the text "7".
            If TypeOf valor Is Double Then
                cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , valor))
            Else
                ' Convert.ToString turns Nothing into an empty string, so a missing datos entry
                ' becomes "" rather than a null parameter.
                Dim texto As String = Convert.ToString(valor)
                ' Strings are sent as adVarWChar, sized to their length but never below 1, so an
                ' empty string still gets a valid size. The grade "2" gets size 1, and a group
                ' name of 3 characters gets size 3.
                cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, texto.Length), texto))
            End If
        Next
        Return cmd
    End Function
    ''' <summary>
    ''' Strips accents by decomposing the text to Unicode form D, which splits an accented letter
    ''' into its base letter plus a combining mark. It then drops every non-spacing mark and
    ''' recomposes to form C. "GÉNERO" becomes "GENERO" and "Ñ" becomes "N". Characters without a
    ''' decomposition pass through unchanged.
    ''' </summary>
    Private Shared Function RemoveDiacritics(stIn As String) As String
        Dim stFormD As String = stIn.Normalize(System.Text.NormalizationForm.FormD)
        Dim sb As New System.Text.StringBuilder()
        For ich As Integer = 0 To stFormD.Length - 1
            Dim uc As Globalization.UnicodeCategory = Globalization.CharUnicodeInfo.GetUnicodeCategory(stFormD(ich))
            ' Only non-spacing marks are dropped. Base letters, digits, spaces and punctuation are
            ' all kept in their original order.
            If (uc <> Globalization.UnicodeCategory.NonSpacingMark) Then
                sb.Append(stFormD(ich))
            End If
        Next
        Return (sb.ToString().Normalize(System.Text.NormalizationForm.FormC))
    End Function
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
    End Sub
    ''' <summary>
    ''' Opens the current student in Form14. It copies the group, the list number (column 3) and the
    ''' name (column 4) into datos and datosa and sets entrada to 2 before showing Form14.
    ''' CurrentRow is set because the button is enabled only after a click on a student row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        datos(3) = ComboBox1.Text
        ' Column 3 holds nlista in every layout, so datos(4) and datosa.lista carry the list
        ' number as text, for example "12".
        datos(4) = DataGridView1.Item(3, DataGridView1.CurrentRow.Index).Value.ToString
        datosa.nombres = DataGridView1.Item(4, DataGridView1.CurrentRow.Index).Value.ToString
        datosa.grupo = ComboBox1.Text
        datosa.lista = DataGridView1.Item(3, DataGridView1.CurrentRow.Index).Value.ToString
        entrada = 2
        ' The form is hidden rather than closed, so the grid, group and field values remain in
        ' memory while Form14 is open.
        Me.Hide()
        Form14.Show()
    End Sub
    ''' <summary>
    ''' Deletes the current student after confirmation. It finds the record by cct, group, grade,
    ''' turno and list number, deletes it through ADODB, then rebuilds the grid and repeated-name
    ''' marks and disables both buttons, so another delete needs a new row click.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the Yes answer changes data. No falls through to an empty case, and the grid and
        ' buttons stay as they were.
        Select Case MsgBox("EL REGISTRO SELECCIONADO SE ELIMINARÁ" & vbCrLf & "ATENCIÓN: NO PODRÁ RECUPERAR EL REGISTRO COMPLETO DEL ESTUDIANTE, ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo, "INFORMACIÓN PARA EL USUARIO")
            Case MsgBoxResult.Yes
                ' datos(3) and datos(4) are overwritten with the current group and list number,
                ' the same values that Button1 would pass to Form14.
                datos(3) = ComboBox1.Text
                datos(4) = DataGridView1.Item(3, DataGridView1.CurrentRow.Index).Value.ToString
                rs = New ADODB.Recordset
                rb = New ADODB.Recordset
                If datosa.pc = "" Then
                    ' Five parameters bind in the order cct, grupo, grado, turno, nlista. The list
                    ' number goes through CDbl, so "12" is sent as 12.0 and compared numerically.
                    ' A cell that is not numeric makes CDbl throw before any query runs.
                    rs.Open(ComandoAlumnos("Select * From alumnos Where cct = ? and grupo = ? and grado = ? and turno = ? and nlista = ?", datos(0), datos(3), datos(5), datos(6), CDbl(datos(4))), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                Else
                    rs.Open(ComandoAlumnos("Select * From alumnos Where cct = ? and grupo = ? and grado = ? and turno = ? and nlista = ?", datos(0), datos(3), datos(5), datos(6), CDbl(datos(4))), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                End If
                ' The record is deleted through the optimistic recordset. On a static cursor
                ' outside batch mode, ADO deletes it immediately, before the grid is rebuilt
                ' below.
                rs.MoveFirst()
                rs.Delete()
                ' The grid is rebuilt and the names re-marked, so the deleted student disappears
                ' and any name that is no longer repeated loses its blue colour.
                actualiza()
                DUPLICADOS()
                For Each objRow As DataGridViewRow In DataGridView1.Rows
                    If InStr(objRow.Cells(8).Value, "X") > 0 Then
                        objRow.DefaultCellStyle.ForeColor = Color.Red
                    Else
                    End If
                Next
                For Each objRow As DataGridViewRow In DataGridView1.Rows
                    If InStr(objRow.Cells(9).Value, "X") > 0 Then
                        objRow.DefaultCellStyle.ForeColor = Color.Red
                    Else
                    End If
                Next
                Dim c As Integer
                ' Recounts the bound rows after the refresh. A group of 25 shows "Registros: 24"
                ' after one deletion.
                c = Me.DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember).Count()
                Label4.Text = "Registros: " & c
                Button1.Enabled = False
                Button2.Enabled = False
                MsgBox("EL REGISTRO SE HÁ ELIMINADO CON ÉXITO", vbInformation, "INFORMACIÓN PARA EL USUARIO")
                ' rs is closed only after the refresh and the success message. It stays open while
                ' actualiza and DUPLICADOS run.
                rs.Close()
                rs = Nothing
                ' The form ends with the grid rebuilt from the database and both buttons disabled,
                ' the same state a group change leaves.
                actualiza()
                DUPLICADOS()
                Button1.Enabled = False
                Button2.Enabled = False
            Case MsgBoxResult.No
                ' no hace nada
        End Select
    End Sub
    ''' <summary>
    ''' Moving over the grid restores the resting images of the close and back controls, just as
    ''' moving over the form does. Without it, a hover image would stay while the pointer sits over
    ''' the grid, which covers most of the form.
    ''' </summary>
    Private Sub DataGridView1_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove
        PictureBox6.Visible = True
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        PictureBox3.Visible = True
        PictureBox2.Visible = False
    End Sub
    ''' <summary>
    ''' Releasing the mouse on Panel1 ends the drag, so later mouse moves no longer reposition the
    ''' window.
    ''' </summary>
    Private Sub Panel1_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel1.MouseUp
        valor_move = False
    End Sub

    ''' <summary>
    ''' While dragging, the window follows the cursor at the offset taken on MouseDown. If the drag
    ''' started with the cursor at (400, 130) and the form at (370, 100), the offsets are 30. Moving
    ''' the cursor to (500, 200) puts the form at (470, 170).
    ''' </summary>
    Private Sub Panel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If valor_move = True Then
            Me.Top = (Cursor.Position.Y - mouy)
            Me.Left = (Cursor.Position.X - moux)
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse on Panel2 ends the drag started from any of the three panels, because
    ''' they all share valor_move.
    ''' </summary>
    Private Sub Panel2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        valor_move = False
    End Sub
    ''' <summary>
    ''' Same dragging rule as Panel2: top and left follow the cursor minus the offsets stored on
    ''' MouseDown.
    ''' </summary>
    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        If valor_move = True Then
            Me.Top = (Cursor.Position.Y - mouy)
            Me.Left = (Cursor.Position.X - moux)
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag from Panel1. It stores the cursor's distance from the form's top-left corner,
    ''' so the window keeps that distance while it moves. With Left at 370 and the cursor at X 400,
    ''' moux is 30.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Left
        mouy = Cursor.Position.Y - Top
    End Sub

    ''' <summary>
    ''' Starts a drag from Panel2 with the same offset rule as Panel1.
    ''' </summary>
    Private Sub Panel2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Left
        mouy = Cursor.Position.Y - Top
    End Sub

    ''' <summary>
    ''' Starts a drag from Panel3 with the same offset rule as Panel1.
    ''' </summary>
    Private Sub Panel3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Left
        mouy = Cursor.Position.Y - Top
    End Sub

    ''' <summary>
    ''' Releasing the mouse on Panel3 clears valor_move, stopping the drag whichever panel started
    ''' it.
    ''' </summary>
    Private Sub Panel3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Same dragging rule for Panel1. Each of the three panels has its own MouseMove handler, so
    ''' the window follows the cursor whichever panel the pointer is over while the flag is set.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If valor_move = True Then
            Me.Top = (Cursor.Position.Y - mouy)
            Me.Left = (Cursor.Position.X - moux)
        End If
    End Sub
End Class

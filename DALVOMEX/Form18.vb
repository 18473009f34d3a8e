' Lets the user choose which preschool, primary and secondary grades to export to Excel for the
' school and shift shown on Form4. On load, each of the ten grade check boxes is enabled and
' ticked only if the alumnos table holds rows for that grade, level, school key (Form4.Label3) and
' shift text (Form4.Label4). Otherwise the box is disabled, cleared and given a "null" image.
' Button2 builds a comma-separated list of result file names from the ticked boxes and stops if
' none is ticked. It then calls EXPORTA_EXCEL once per ticked box while widening Label1 as a
' progress bar, reports the save folder and names, and opens Form19 as a dialog.
Partial Public Class Form18
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Numeric shift code derived from Form4's shift text on each click and embedded in every file
    ''' name; 0 means the text matched none of the five known shift names.
    ''' </summary>
    Dim regresa_turno As Integer
    ''' <summary>
    ''' nombre_archivos is reset to empty at the start of each click, so names from an earlier
    ''' export never leak into the next summary message.
    ''' </summary>
    Dim nombre_archivos, nvle As String

    ''' <summary>
    ''' Form4 must still hold its labels here, because Label3 supplies the school key for the file
    ''' names and Label4 supplies the shift text that becomes regresa_turno.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s As String
        nvle = ""
        s = Form4.Label4.Text
        ' Exact string comparisons against the five shift names; any other text, including an
        ' empty label, falls through to code 0.
        If s = "MATUTINO" Then
            regresa_turno = 1
        ElseIf s = "VESPERTINO" Then
            regresa_turno = 2
        ElseIf s = "NOCTURNO" Then
            regresa_turno = 3
        ElseIf s = "CONTINUO" Then
            regresa_turno = 4
        ElseIf s = "DISCONTINUO" Then
            regresa_turno = 5
        Else
            regresa_turno = 0
        End If

        nombre_archivos = ""
        ' Each ticked box appends one bracketed name plus a trailing comma, in checkbox order. For
        ' example, with Label3 = "ABC", shift VESPERTINO and only CheckBox2 ticked, the list
        ' becomes "[resultadosABC.2_1°_pri.xls],".
        With Form4
            If CheckBox1.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_3°_pre.xls],"
            Else
            End If

            If CheckBox2.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_1°_pri.xls],"
            Else
            End If

            If CheckBox3.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_2°_pri.xls],"
            Else
            End If
            If CheckBox4.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_3°_pri.xls],"
            Else
            End If
            If CheckBox5.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_4°_pri.xls],"
            Else
            End If
            If CheckBox6.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_5°_pri.xls],"
            Else
            End If
            If CheckBox7.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_6°_pri.xls],"
            Else
            End If
            If CheckBox8.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_1°_sec.xls],"
            Else
            End If
            If CheckBox9.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_2°_sec.xls],"
            Else
            End If
            If CheckBox10.Checked = True Then
                nombre_archivos = nombre_archivos & "[resultados" + .Label3.Text + "." + CStr(regresa_turno) + "_3°_sec.xls],"
            Else
            End If
        End With

        ' Every appended piece is non-empty, so the list is blank exactly when no box is ticked.
        ' When something was ticked, Mid keeps all but the last character, dropping the final
        ' comma: "[a],[b]," becomes "[a],[b]".
        If Trim(nombre_archivos) <> "" Then
            nombre_archivos = Mid(nombre_archivos, 1, Len(nombre_archivos) - 1)
        Else
            ' Leaves before any progress control is shown or any counter is reset, so an empty
            ' selection changes no shared state.
            MsgBox("¡ DEBE ELEGIR AL MENOS UN GRADO A EXPORTAR !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If

        ' Lets pending window messages be processed before the long-running export calls start.
        My.Application.DoEvents()
        Panel2.Visible = True
        Label1.Visible = True
        Label14.Visible = True
        ' The ten shared ctexcel counters are zeroed before any export so every run starts from
        ' the same state, whichever boxes are ticked.
        ctexcel1 = 0
        ctexcel2 = 0
        ctexcel3 = 0
        ctexcel4 = 0
        ctexcel5 = 0
        ctexcel6 = 0
        ctexcel7 = 0
        ctexcel8 = 0
        ctexcel9 = 0
        ctexcel10 = 0

        With Form4

            ' The order of these calls matches the order used to build the file names above. Only
            ' the grade digit is passed: CheckBox1, CheckBox4 and CheckBox10 all send "3".
            If CheckBox1.Checked = True Then
                Call EXPORTA_EXCEL("3")
                ' Label1 widens by 20 pixels after each finished export and so acts as a progress
                ' bar; with three boxes ticked it grows by 60.
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox2.Checked = True Then
                Call EXPORTA_EXCEL("1")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox3.Checked = True Then
                Call EXPORTA_EXCEL("2")
                Label1.Width = Label1.Width + 20

            Else
            End If
            If CheckBox4.Checked = True Then
                Call EXPORTA_EXCEL("3")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox5.Checked = True Then
                Call EXPORTA_EXCEL("4")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox6.Checked = True Then
                Call EXPORTA_EXCEL("5")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox7.Checked = True Then
                Call EXPORTA_EXCEL("6")
                Label1.Width = Label1.Width + 20
            Else
            End If
            ' The secondary-school boxes pass grade digits 1 to 3, the same values as the first
            ' three primary grades.
            If CheckBox8.Checked = True Then
                Call EXPORTA_EXCEL("1")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox9.Checked = True Then
                Call EXPORTA_EXCEL("2")
                Label1.Width = Label1.Width + 20
            Else
            End If
            If CheckBox10.Checked = True Then
                Call EXPORTA_EXCEL("3")
                Label1.Width = Label1.Width + 20
            Else
            End If
        End With
        ' Puts Label1 back to 240 pixels and hides the progress controls before the summary. Load
        ' sets the width to 317 instead, so the starting width of a second export on this form
        ' differs from the first.
        Label1.Width = 240
        Panel2.Visible = False
        Label1.Visible = False
        Label14.Visible = False
        ' Shows the shared ruta folder together with the trimmed, comma-separated name list built
        ' above.
        MsgBox("LA(S) HOJA(S) DE EXCEL CON LOS DATOS QUEDARÁ(N) GUARDADA(S) EN LA UBICACIÓN SIGUIENTE: [" + ruta + "]" + vbCrLf + "CON EL(LOS) NOMBRE(S): " + nombre_archivos, MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
        ' The shared flag is raised just before Form19 opens. ShowDialog blocks, so this handler
        ' returns only after Form19 closes.
        bee = True
        Form19.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs one count query per check box against the shared db connection, reusing the shared rh
    ''' recordset each time. The result of each query decides whether its box starts enabled and
    ''' ticked or disabled and cleared.
    ''' </summary>
    Private Sub Form18_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default grade images; any grade with no students later gets a BTN_NULL image instead.
        Me.CheckBox1.BackgroundImage = My.Resources.Btn_3er
        Me.CheckBox2.BackgroundImage = My.Resources.Btn_1ro
        Me.CheckBox3.BackgroundImage = My.Resources.Btn_2do_1
        Me.CheckBox4.BackgroundImage = My.Resources.Btn_3er
        Me.CheckBox5.BackgroundImage = My.Resources.btn_4to_1
        Me.CheckBox6.BackgroundImage = My.Resources.Btn_5to
        Me.CheckBox7.BackgroundImage = My.Resources.btn_6o_2
        Me.CheckBox8.BackgroundImage = My.Resources.Btn_1ro
        Me.CheckBox9.BackgroundImage = My.Resources.Btn_2do_1
        Me.CheckBox10.BackgroundImage = My.Resources.Btn_3er
        ' Initial progress-bar width before any export runs.
        Label1.Width = 317
        With Form4
            rh = New ADODB.Recordset
            ' Single quotes in the label texts are doubled so they stay inside the SQL string
            ' literal. A static cursor is used because ADO reports the real RecordCount only for
            ' cursors that support it, and the count is what this block needs.
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '3' and nivel = 'PREESCOLAR'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum1 As Integer
            RegistroAlum1 = rh.RecordCount
            ' A zero count means no students of grade 3 preschool for this school and shift. The
            ' box is then disabled and cleared so Button2 cannot export an empty grade.
            If RegistroAlum1 = 0 Then
                Me.CheckBox1.Enabled = False
                Me.CheckBox1.Checked = False
                Me.CheckBox1.BackgroundImage = My.Resources.BTN_NULL_3
            Else
                Me.CheckBox1.Enabled = True
                Me.CheckBox1.Checked = True
            End If
            ' The recordset is closed and released before rh is reused for the next query, so only
            ' one recordset is open at a time.
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            ' The same pattern repeats for each primary grade 1 to 6, and each box uses the
            ' BTN_NULL image with its own grade number.
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '1' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum2 As Integer
            RegistroAlum2 = rh.RecordCount
            If RegistroAlum2 = 0 Then
                Me.CheckBox2.Enabled = False
                Me.CheckBox2.Checked = False
                Me.CheckBox2.BackgroundImage = My.Resources.BTN_NULL_1
            Else
                Me.CheckBox2.Enabled = True
                Me.CheckBox2.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '2' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum3 As Integer
            RegistroAlum3 = rh.RecordCount
            If RegistroAlum3 = 0 Then
                Me.CheckBox3.Enabled = False
                Me.CheckBox3.Checked = False
                Me.CheckBox3.BackgroundImage = My.Resources.BTN_NULL_2
            Else
                Me.CheckBox3.Enabled = True
                Me.CheckBox3.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '3' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum4 As Integer
            RegistroAlum4 = rh.RecordCount
            If RegistroAlum4 = 0 Then
                Me.CheckBox4.Enabled = False
                Me.CheckBox4.Checked = False
                Me.CheckBox4.BackgroundImage = My.Resources.BTN_NULL_3
            Else
                Me.CheckBox4.Enabled = True
                Me.CheckBox4.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '4' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum5 As Integer
            RegistroAlum5 = rh.RecordCount
            If RegistroAlum5 = 0 Then
                Me.CheckBox5.Enabled = False
                Me.CheckBox5.Checked = False
                Me.CheckBox5.BackgroundImage = My.Resources.BTN_NULL_4
            Else
                Me.CheckBox5.Enabled = True
                Me.CheckBox5.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '5' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum6 As Integer
            RegistroAlum6 = rh.RecordCount
            If RegistroAlum6 = 0 Then
                Me.CheckBox6.Enabled = False
                Me.CheckBox6.Checked = False
                Me.CheckBox6.BackgroundImage = My.Resources.BTN_NULL_5
            Else
                Me.CheckBox6.Enabled = True
                Me.CheckBox6.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '6' and nivel = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum7 As Integer
            RegistroAlum7 = rh.RecordCount
            If RegistroAlum7 = 0 Then
                Me.CheckBox7.Enabled = False
                Me.CheckBox7.Checked = False
                Me.CheckBox7.BackgroundImage = My.Resources.BTN_NULL_6
            Else
                Me.CheckBox7.Enabled = True
                Me.CheckBox7.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            ' The secondary blocks filter by nivel = 'SECUNDARIA' but reuse the grade 1 to 3 null
            ' images shared with primary.
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '1' and nivel = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum8 As Integer
            RegistroAlum8 = rh.RecordCount
            If RegistroAlum8 = 0 Then
                Me.CheckBox8.Enabled = False
                Me.CheckBox8.Checked = False
                Me.CheckBox8.BackgroundImage = My.Resources.BTN_NULL_1
            Else
                Me.CheckBox8.Enabled = True
                Me.CheckBox8.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '2' and nivel = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum9 As Integer
            RegistroAlum9 = rh.RecordCount
            If RegistroAlum9 = 0 Then
                Me.CheckBox9.Enabled = False
                Me.CheckBox9.Checked = False
                Me.CheckBox9.BackgroundImage = My.Resources.BTN_NULL_2
            Else
                Me.CheckBox9.Enabled = True
                Me.CheckBox9.Checked = True
            End If
            rh.Close()
            rh = Nothing

            rh = New ADODB.Recordset
            ' The last query covers grade 3 secondary for CheckBox10. After it, every box's
            ' Enabled and Checked state reflects the database for the current Form4 school and
            ' shift.
            rh.Open("Select * From alumnos Where cct = '" + Replace(.Label3.Text, "'", "''") + "' and turno = '" + Replace(.Label4.Text, "'", "''") + "' and grado = '3' and nivel = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim RegistroAlum10 As Integer
            RegistroAlum10 = rh.RecordCount
            If RegistroAlum10 = 0 Then
                Me.CheckBox10.Enabled = False
                Me.CheckBox10.Checked = False
                Me.CheckBox10.BackgroundImage = My.Resources.BTN_NULL_3
            Else
                Me.CheckBox10.Enabled = True
                Me.CheckBox10.Checked = True
            End If
            ' This closes the final recordset and leaves rh as Nothing once loading ends.
            rh.Close()
            rh = Nothing
        End With

    End Sub

End Class

' Screen where the user enters a school key (CCT) and a shift, checks them against the escuelas
' and alumnos tables, and passes them to Form3 through the shared datos array over the shared
' ADODB connection db. On load it fills the fields when alumnos holds exactly one CCT/shift pair,
' or opens Form24 when it holds several. Typing in and leaving the CCT box look the key up to fill
' the school name, shift and level, and Label1 shows the state named by the key's first two
' characters. Image buttons exit, continue, erase the captured data or back up the database file.
' Closing the form ends the whole program unless the continue path has cleared escapar first.
Imports ADODB

Public Class Form2
    Dim u, u2, u3, u4, p, tt, ttt As Integer
    Dim dir_previo As String
    ''' <summary>
    ''' Gates TextBox1_GotFocus: False means the next focus is the first one, which is sent away so
    ''' the gray placeholder is not wiped; after that the flag stays True.
    ''' </summary>
    Public ban As Boolean
    Dim fec As String
    Dim hor As String
    Dim v As Integer
    Dim x As Integer
    Dim b As Integer
    Dim separa() As String
    Dim r_turno As String
    Dim nalet As Integer
    ''' <summary>
    ''' True when the alumnos table has no rows at all; set at load and again after the wipe button
    ''' empties the table.
    ''' </summary>
    Dim vacio As Boolean
    ''' <summary>
    ''' True when alumnos has no rows for the current CCT and shift pair; recomputed at load and on
    ''' every shift change.
    ''' </summary>
    Dim vacio2 As Boolean
    ''' <summary>
    ''' With escapar True, closing the form shuts the shared connection and End stops the whole
    ''' process. The continue button sets it False before Me.Close so that Form3 can open.
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If escapar = True Then
            db.Close()
            db = Nothing
            End
        End If
    End Sub

    ''' <summary>
    ''' Resets the shared flags, fills the five fixed shift names, sizes the form, then tries to
    ''' infer the CCT and shift from the data already captured, and finally records the vacio and
    ''' vacio2 flags.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        valor_move = False
        datos(7) = ""
        vacio = False
        vacio2 = False
        tt = 0
        bee = False
        ' Until the continue path clears this, any close of the form, including the exit button,
        ' ends the program.
        escapar = True
        Dim resize As New clsResizeForm
        resize.ResizeForm(Me, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        ComboBox1.Items.Clear()

        ComboBox1.Items.Add("MATUTINO")

        ComboBox1.Items.Add("VESPERTINO")

        ComboBox1.Items.Add("NOCTURNO")

        ComboBox1.Items.Add("CONTINUO")

        ComboBox1.Items.Add("DISCONTINUO")
        ban = False
        Dim u As Integer
        ' Screens 600 pixels tall or less get a second ResizeForm call with 1360 by 768 in place
        ' of the real screen size.
        If Screen.PrimaryScreen.Bounds.Height <= 600 Then
            resize.ResizeForm(Me, 1360, 768)
        End If
        rt = New ADODB.Recordset
        ' A static cursor gives a real RecordCount, so the number of distinct CCT/shift pairs
        ' decides the branch below.
        rt.Open("Select Distinct CCT,TURNO From Alumnos", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        If rt.RecordCount <> 0 Then
            rt.MoveFirst()
            rt.MoveLast()
            Select Case rt.RecordCount
                Case 1
                    ' Focus comes first: on the first focus, with ban still False, GotFocus moves
                    ' focus to Label1 and sets ban, so the text set next is not cleared as
                    ' placeholder. Setting the text also fires TextChanged, which looks the key
                    ' up.
                    TextBox1.Focus()
                    TextBox1.Text = rt.Fields("CCT").Value

                    ' The text may still carry the gray placeholder colour, so it is turned black
                    ' to show a real value.
                    If TextBox1.ForeColor = Color.LightGray Then
                        TextBox1.ForeColor = Color.Black
                    End If
                    ComboBox1.Text = rt.Fields("TURNO").Value
                    rt.Close()
                    rt = Nothing
                Case Is > 1
                    rt.Close()
                    rt = Nothing
                    ' With several pairs the user must choose one in Form24, unless jd is set.
                    If jd = False Then
                        Form24.ShowDialog()
                    End If


            End Select
        Else
            rt.Close()
            rt = Nothing

        End If
        ' Uses whatever TextBox1 and ComboBox1 hold now, either the prefilled pair or the empty or
        ' placeholder state, so vacio2 is True when nothing matches.
        rh = New ADODB.Recordset
        rh.Open("Select * From alumnos Where cct = '" + TextBox1.Text.Replace("'", "''") + "' and turno = '" + ComboBox1.Text + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        u = rh.RecordCount
        If u = 0 Then
            vacio2 = True
        Else
            vacio2 = False
        End If
        rh.Close()
        rh = Nothing
        rh = New ADODB.Recordset
        rh.Open("Select * From alumnos", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        u = rh.RecordCount
        If u = 0 Then
            vacio = True
        Else
            vacio = False
        End If
        rh.Close()
        rh = Nothing


        Timer1.Enabled = True


    End Sub

    ''' <summary>
    ''' Moves a panel one step per call and stops its timer once the limit is reached: tipo 1 slides
    ''' left, 2 slides down, 3 widens. For example, Left 500, velocidad 20 and tope 300 take ten
    ''' calls to reach 300, then reloj is disabled. Any other tipo changes nothing and leaves the
    ''' timer running.
    ''' </summary>
    Sub animar(ByVal p As Panel, ByVal reloj As Timer, ByVal tipo As Integer, ByVal tope As Integer, ByVal velocidad As Integer)
        Select Case tipo
            Case 1
                p.Left = p.Left - velocidad
                If p.Left <= tope Then reloj.Enabled = False
            Case 2
                p.Top = p.Top + velocidad
                If p.Top >= tope Then reloj.Enabled = False
            Case 3
                p.Width = p.Width + velocidad
                If p.Width >= tope Then reloj.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Resets the exit, continue and wipe buttons to their normal images. The backup group
    ''' (PictureBox4, 3, 2) is not reset here.
    ''' </summary>
    Private Sub TextBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = True
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False

    End Sub

    ''' <summary>
    ''' Runs on every keystroke unless jd is set. It shows the state, then looks the key up in
    ''' escuelas and, failing that, in the shift list of alumnos.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If jd = False Then
            If Len(Trim(TextBox1.Text)) > 1 Then
                ' Only the first two characters are passed, so "14…" shows JALISCO as soon as the
                ' second character is typed.
                Label1.Text = ENTIDAD_COLOCAR(Mid(Trim(TextBox1.Text), 1, 2))
            Else
                Label1.Text = ""
            End If
            If Trim(TextBox1.Text) = "" Then
                PictureBox1.Visible = False
                Exit Sub
            End If


            rs = New ADODB.Recordset
            rs.Open("Select * From escuelas where cct = '" + TextBox1.Text.Replace("'", "''") + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            Dim u As Integer
            u = rs.RecordCount

            ' Key not in escuelas: the school name is cleared and the shift list is rebuilt, so a
            ' shift chosen earlier is no longer selected.
            If u = 0 Then
                ComboBox1.Items.Clear()

                ComboBox1.Items.Add("MATUTINO")

                ComboBox1.Items.Add("VESPERTINO")

                ComboBox1.Items.Add("NOCTURNO")

                ComboBox1.Items.Add("CONTINUO")

                ComboBox1.Items.Add("DISCONTINUO")
                TextBox2.Text = ""

                PictureBox1.Visible = False

                rs.Close()
                rs = Nothing

                rs = New ADODB.Recordset
                rs.Open("Select distinct turno From alumnos where cct = '" + TextBox1.Text.Replace("'", "''") + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                Dim u2 As Integer
                u2 = rs.RecordCount

                ' No captured students with this key either, so the check image stays hidden and
                ' focus returns to the CCT box.
                If u2 = 0 Then
                    rs.Close()
                    TextBox1.Focus()
                Else
                    PictureBox1.Visible = True
                    rs.MoveFirst()
                    ComboBox1.Items.Clear()

                    ComboBox1.Items.Add("MATUTINO")

                    ComboBox1.Items.Add("VESPERTINO")

                    ComboBox1.Items.Add("NOCTURNO")

                    ComboBox1.Items.Add("CONTINUO")

                    ComboBox1.Items.Add("DISCONTINUO")

                    rs.MoveFirst()
                    ' The first distinct shift recorded for this key is taken, even when students
                    ' exist under several shifts.
                    ComboBox1.Text = rs.Fields("TURNO").Value
                    rs.Close()

                    TextBox2.Focus()

                End If

            Else
                ' Key found in escuelas: the check image is shown and the shift list is reset for
                ' the user to choose.
                PictureBox1.Visible = True

                rs.MoveFirst()
                ComboBox1.Items.Clear()

                ComboBox1.Items.Add("MATUTINO")

                ComboBox1.Items.Add("VESPERTINO")

                ComboBox1.Items.Add("NOCTURNO")

                ComboBox1.Items.Add("CONTINUO")

                ComboBox1.Items.Add("DISCONTINUO")
                ' Closed before the focus moves: TextBox1's LostFocus reuses rs.
                rs.Close()

                ComboBox1.Focus()

            End If
            rs = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Puts back the gray placeholder when the box is empty, then fills the school data. Captured
    ''' students take precedence: if alumnos already holds this key, its level, school name and
    ''' shift are copied and the name is locked. Otherwise the name comes from escuelas and stays
    ''' editable.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus

        Label4.Visible = False
        If Trim(TextBox1.Text) = "" Then
            TextBox1.ForeColor = Color.LightGray
            TextBox1.Text = "ESCRIBA LA CCT"
        End If
        ' Placeholder text "ESCRIBA LA CCT" gives Val("ES") = 0, so Label1 goes blank, which the
        ' continue button treats as an invalid key.
        If Len(Trim(TextBox1.Text)) >= 2 Then
            Label1.Text = ENTIDAD_COLOCAR(Mid(TextBox1.Text, 1, 2))
        End If
        If Trim(TextBox1.Text) = "" Then
            PictureBox1.Visible = False
            Exit Sub
        End If
        ' Unlocked here and locked again below only when students are already captured for this
        ' key.
        TextBox2.ReadOnly = False
        rs = New ADODB.Recordset
        rs.Open("Select * From alumnos where cct = '" + TextBox1.Text.Replace("'", "''") + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Dim u As Integer
        u = rs.RecordCount

        ' No students under this key: the level in datos(7) is cleared and the shift list is reset
        ' before escuelas is tried.
        If u = 0 Then
            datos(7) = ""
            ComboBox1.Items.Clear()

            ComboBox1.Items.Add("MATUTINO")

            ComboBox1.Items.Add("VESPERTINO")

            ComboBox1.Items.Add("NOCTURNO")

            ComboBox1.Items.Add("CONTINUO")

            ComboBox1.Items.Add("DISCONTINUO")

            PictureBox1.Visible = False

            rs.Close()
            rs = Nothing

            rs = New ADODB.Recordset
            rs.Open("Select * From escuelas where cct = '" + TextBox1.Text.Replace("'", "''") + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            Dim u2 As Integer
            u2 = rs.RecordCount

            If u2 = 0 Then
            Else
                PictureBox1.Visible = True
                rs.MoveFirst()
                ' A null NOM_CCT becomes an empty string, and a non-empty name gets the caret
                ' placed at its end.
                TextBox2.Text = IIf(IsDBNull(rs.Fields("NOM_CCT").Value) = True, "", rs.Fields("NOM_CCT").Value)
                If Trim(TextBox2.Text) <> "" Then
                    TextBox2.SelectionStart = Len(TextBox2.Text)
                End If
            End If




        Else
            ' The first student row supplies the level, the school name and the shift that the
            ' form then shows.
            datos(7) = rs.Fields("NIVEL").Value
            TextBox2.Text = IIf(IsDBNull(rs.Fields("NOM_CCT").Value) = True, "", rs.Fields("NOM_CCT").Value)
            ComboBox1.Text = rs.Fields("TURNO").Value
            If Trim(TextBox2.Text) <> "" Then
                TextBox2.SelectionStart = Len(TextBox2.Text)
            End If

            PictureBox1.Visible = True


            rs.MoveFirst()
            TextBox1.Text = IIf(IsDBNull(rs.Fields("CCT").Value) = True, "", rs.Fields("CCT").Value)
            TextBox2.Text = IIf(IsDBNull(rs.Fields("NOM_CCT").Value) = True, "", rs.Fields("NOM_CCT").Value)
            If Trim(TextBox2.Text) <> "" Then
                TextBox2.SelectionStart = Len(TextBox2.Text)
            End If
            ' A key with students already captured keeps the name that was stored with them, and
            ' Label4 signals that state.
            TextBox2.ReadOnly = True
            Label4.Visible = True
        End If

        rs.Close()
        rs = Nothing

        rh = New ADODB.Recordset
        rh.Open("Select * From alumnos Where cct = '" + TextBox1.Text.Replace("'", "''") + "' and turno = '" + ComboBox1.Text + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        rh.Close()
        rh = Nothing


    End Sub

    ''' <summary>
    ''' PictureBox10, 9 and 8 are the normal, hover and pressed images of the exit button, shown one
    ''' at a time. The continue (13, 12, 11), wipe (6, 7, 5) and backup (4, 3, 2) buttons follow the
    ''' same pattern.
    ''' </summary>
    Private Sub PictureBox10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseMove
        PictureBox9.Visible = True
        PictureBox10.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the shared connection and ends the process at once, without going through
    ''' FormClosing.
    ''' </summary>
    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp

        PictureBox9.Visible = False
        PictureBox10.Visible = True
        db.Close()
        db = Nothing
        End

    End Sub

    Private Sub PictureBox9_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox8.Visible = True
        PictureBox9.Visible = False
    End Sub

    ''' <summary>
    ''' Moving over the form's background returns all four image buttons to their normal state.
    ''' </summary>
    Private Sub Form2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        PictureBox10.Visible = True
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
        PictureBox4.Visible = True
        PictureBox3.Visible = False
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Maps a two-digit state number to the state's name in capitals. Val reads leading digits, so
    ''' "09" gives 9, "CIUDAD DE MÉXICO", and "1A" gives 1. Non-numeric text gives 0, and 0 or
    ''' anything above 32 gives an empty string.
    ''' </summary>
    Function ENTIDAD_COLOCAR(ByVal ENT As String) As String
        Select Case Val(ENT)
            Case 1
                ENTIDAD_COLOCAR = "AGUASCALIENTES"
            Case 2
                ENTIDAD_COLOCAR = "BAJA CALIFORNIA"
            Case 3
                ENTIDAD_COLOCAR = "BAJA CALIFORNIA SUR"
            Case 4
                ENTIDAD_COLOCAR = "CAMPECHE"
            Case 5
                ENTIDAD_COLOCAR = "COAHUILA"
            Case 6
                ENTIDAD_COLOCAR = "COLIMA"
            Case 7
                ENTIDAD_COLOCAR = "CHIAPAS"
            Case 8
                ENTIDAD_COLOCAR = "CHIHUAHUA"
            Case 9
                ENTIDAD_COLOCAR = "CIUDAD DE MÉXICO"
            Case 10
                ENTIDAD_COLOCAR = "DURANGO"
            Case 11
                ENTIDAD_COLOCAR = "GUANAJUATO"
            Case 12
                ENTIDAD_COLOCAR = "GUERRERO"
            Case 13
                ENTIDAD_COLOCAR = "HIDALGO"
            Case 14
                ENTIDAD_COLOCAR = "JALISCO"
            Case 15
                ENTIDAD_COLOCAR = "ESTADO DE MÉXICO"
            Case 16
                ENTIDAD_COLOCAR = "MICHOACÁN"
            Case 17
                ENTIDAD_COLOCAR = "MORELOS"
            Case 18
                ENTIDAD_COLOCAR = "NAYARIT"
            Case 19
                ENTIDAD_COLOCAR = "NUEVO LEÓN"
            Case 20
                ENTIDAD_COLOCAR = "OAXACA"
            Case 21
                ENTIDAD_COLOCAR = "PUEBLA"
            Case 22
                ENTIDAD_COLOCAR = "QUERÉTARO"
            Case 23
                ENTIDAD_COLOCAR = "QUINTANA ROO"
            Case 24
                ENTIDAD_COLOCAR = "SAN LUIS POTOSÍ"
            Case 25
                ENTIDAD_COLOCAR = "SINALOA"
            Case 26
                ENTIDAD_COLOCAR = "SONORA"
            Case 27
                ENTIDAD_COLOCAR = "TABASCO"
            Case 28
                ENTIDAD_COLOCAR = "TAMAULIPAS"
            Case 29
                ENTIDAD_COLOCAR = "TLAXCALA"
            Case 30
                ENTIDAD_COLOCAR = "VERACRUZ"
            Case 31
                ENTIDAD_COLOCAR = "YUCATÁN"
            Case 32
                ENTIDAD_COLOCAR = "ZACATECAS"
            Case Else
                ENTIDAD_COLOCAR = ""
        End Select
    End Function

    ''' <summary>
    ''' Resets all four image buttons, the backup group included.
    ''' </summary>
    Private Sub TextBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseMove
        PictureBox10.Visible = True
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
        PictureBox4.Visible = True
        PictureBox3.Visible = False
        PictureBox2.Visible = False
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
    End Sub

    ''' <summary>
    ''' The first time the box gets focus, focus is sent to Label1 so the placeholder stays visible.
    ''' Later focus clears the text only while it is still gray, that is, while it holds the
    ''' placeholder.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If ban = False Then
            Label1.Focus()
            ban = True
        Else
            If TextBox1.ForeColor = Color.LightGray Then
                TextBox1.Text = ""
                TextBox1.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only digits, letters, backspace and Enter pass. CharacterCasing.Upper turns lower
    ''' case into capitals.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Keys.Back (8) and Keys.Enter (13) are compared as character codes. Accented letters and
        ' Ñ fall outside the three ASCII ranges and are dropped.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or (Asc(e.KeyChar) = Keys.Back) Or (Asc(e.KeyChar) = Keys.Enter) Then
            e.Handled = False
        ElseIf (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Or (Asc(e.KeyChar) = Keys.Back) Or (Asc(e.KeyChar) = Keys.Enter) Then
            e.Handled = False
        ElseIf (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) = Keys.Back) Or (Asc(e.KeyChar) = Keys.Enter) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub PictureBox13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

    End Sub

    Private Sub PictureBox13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseMove
        PictureBox12.Visible = True
        PictureBox13.Visible = False
    End Sub

    ''' <summary>
    ''' Continue button. The checks run in order and stop at the first failure: empty key,
    ''' placeholder text, unknown state prefix, fewer than 10 characters, no shift. Then the key,
    ''' state, school name and shift go into datos before this form closes and Form3 opens.
    ''' </summary>
    Private Sub PictureBox12_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseUp
        PictureBox12.Visible = True


        If Trim(TextBox1.Text) = "" Then
            MsgBox("¡ DEBE CAPTURAR LA CCT PARA PODER CONTINUAR !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            TextBox1.Focus()
            Exit Sub
        End If
        If Trim(TextBox1.Text) = "ESCRIBA LA CCT" Then
            MsgBox("¡ DEBE CAPTURAR LA CCT PARA PODER CONTINUAR !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            TextBox1.Focus()
            Exit Sub
        End If
        ' Label1 is blank when the first two characters are not 01 to 32, so for example "33…" is
        ' rejected here.
        If Trim(Label1.Text) = "" Then
            MsgBox("¡ CCT INVÁLIDO !" + vbCrLf + "LA CCT QUE ESTÁ INGRESANDO NO ES VÁLIDO", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
            TextBox1.Focus()
            Exit Sub
        End If

        ' The length is counted untrimmed. A 9-character key fails, and only keys of 10 or more
        ' characters get past.
        If Len(TextBox1.Text) < 10 Then
            MsgBox("¡ CCT INVÁLIDO !" + vbCrLf + "LA LONGITUD DE LA CCT DEBERÁ SER DE 10 CARACTERES", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
            TextBox1.Focus()
            Exit Sub
        End If

        If Trim(ComboBox1.Text) = "" Then
            MsgBox("¡ DEBE SELECCIONAR UN TURNO DE LA LISTA !", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
            ComboBox1.Focus()
            Exit Sub
        End If


        datos(0) = TextBox1.Text
        datos(1) = Label1.Text
        datos(2) = TextBox2.Text
        datos(6) = ComboBox1.Text
        ' Must precede Me.Close, or FormClosing would close db and end the program before Form3 is
        ' shown.
        escapar = False
        rx = New ADODB.Recordset

        ' When the key exists in escuelas, its NIVEL replaces any level LostFocus put in datos(7).
        ' Otherwise that earlier value stays.
        rx.Open("Select * From escuelas where cct = '" + TextBox1.Text.Replace("'", "''") + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Dim u As Integer
        u = rx.RecordCount

        If u = 0 Then
        Else
            rx.MoveFirst()
            datos(7) = rx.Fields("NIVEL").Value
        End If
        rx.Close()
        rx = Nothing
        Me.Close()
        Form3.Show()


    End Sub

    Private Sub PictureBox12_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseDown
        PictureBox11.Visible = True
        PictureBox12.Visible = False
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus

    End Sub

    ''' <summary>
    ''' The wipe button's hover state. Its MouseDown and MouseUp handlers show the pressed image and
    ''' do the work.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        PictureBox7.Visible = True
        PictureBox6.Visible = False
    End Sub

    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox5.Visible = True
        PictureBox7.Visible = False
    End Sub

    ''' <summary>
    ''' After a Yes answer, every row of alumnos and graficas is deleted, not only the current
    ''' key's. The form then goes back to an empty, placeholder state and vacio is set to True.
    ''' </summary>
    Private Sub PictureBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.Visible = True
        PictureBox5.Visible = False
        Dim answer As MsgBoxResult
        answer = MsgBox("LA INFORMACIÓN CAPTURADA EN ESTA PC SE ELIMINARÁ, ¿ DESEA CONTINUAR?", MsgBoxStyle.YesNo, "INFORMACIÓN PARA EL USUARIO")
        If answer = MsgBoxResult.Yes Then
            db.Execute("Delete * FROM alumnos")
            db.Execute("Delete * FROM graficas")
            ComboBox1.Items.Clear()

            ComboBox1.Items.Add("MATUTINO")

            ComboBox1.Items.Add("VESPERTINO")

            ComboBox1.Items.Add("NOCTURNO")

            ComboBox1.Items.Add("CONTINUO")

            ComboBox1.Items.Add("DISCONTINUO")

            ' Assigning the text fires TextChanged. Its first two characters "ES" give Val 0, so
            ' Label1 is cleared too.
            TextBox1.Text = "ESCRIBA EL CCT"
            TextBox1.ForeColor = Color.LightGray
            Label4.Visible = False
            TextBox2.Text = ""
            PictureBox1.Visible = False
            vacio = True
            MsgBox("¡ LOS REGISTROS CAPTURADOS SE HAN BORRADO, LA BASE DE DATOS EN ESTA PC ESTÁ VACÍA !", MsgBoxStyle.Exclamation, "INFORMACIÓN PARA EL USUARIO")
        Else
        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Same reset as the other inputs' MouseMove, without the backup group.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = True
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        PictureBox10.Visible = True
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
        PictureBox4.Visible = True
        PictureBox3.Visible = False
        PictureBox2.Visible = False

    End Sub

    Private Sub PictureBox1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Move

    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = True
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
    End Sub

    ''' <summary>
    ''' Resets all four image buttons, the backup group included.
    ''' </summary>
    Private Sub ComboBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseMove
        PictureBox10.Visible = True
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
        PictureBox4.Visible = True
        PictureBox3.Visible = False
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Recounts the students for the current key and the newly chosen shift and keeps only whether
    ''' that count is zero, in vacio2.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        rh = New ADODB.Recordset
        rh.Open("Select * From alumnos Where cct = '" + TextBox1.Text.Replace("'", "''") + "' and turno = '" + ComboBox1.Text + "'", db, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Dim u As Integer
        u = rh.RecordCount
        If u = 0 Then
            vacio2 = True
        Else
            vacio2 = False
        End If
        rh.Close()
        rh = Nothing
    End Sub

    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        PictureBox10.Visible = True
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox13.Visible = True
        PictureBox12.Visible = False
        PictureBox11.Visible = False
        PictureBox6.Visible = True
        PictureBox7.Visible = False
        PictureBox5.Visible = False
        PictureBox4.Visible = True
        PictureBox3.Visible = False
        PictureBox2.Visible = False
    End Sub

    Private Sub Form2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' The backup button's hover state. Its MouseDown shows the pressed image and its MouseUp makes
    ''' the copy.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        PictureBox3.Visible = True
        PictureBox4.Visible = False


    End Sub


    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox2.Visible = True
        PictureBox3.Visible = False

    End Sub

    ''' <summary>
    ''' Copies the database file under ruta to a new name built from the date, the time and a random
    ''' number, then shows that name. DoEvents first lets the button images repaint before the copy.
    ''' </summary>
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp

        My.Application.DoEvents()
        PictureBox3.Visible = True
        PictureBox2.Visible = False
        ' Slashes become underscores so the date can be part of a file name. The separator depends
        ' on the regional short-date format.
        fec = Now.ToShortDateString
        ' Minute and second are joined without padding, so minute 5 and second 7 give "57".
        hor = Now.Minute.ToString + Now.Second.ToString
        fec = Replace(fec, "/", "_")
        Randomize()
        ' Second × Minute × Rnd() + 2 is rounded to Integer, giving roughly 2 to 3483. At second
        ' or minute 0 the product is 0, so nalet is 2.
        nalet = ((Now.Second * Now.Minute * Rnd()) + 2)

        ' Both this copy and the message below build the name from the same expression, so the
        ' message names the file just written.
        FileCopy(ruta & "bd24.25.1.mdb", ruta & "bd24.25.1." & fec & "." & hor + "." + nalet & ".mdb")

        MsgBox("¡ LA BASE DE DATOS SE HA RESPALDADO EN LA SIGUIENTE UBICACIÓN: " & ruta & "bd24.25.1." & fec & "." & hor + "." + nalet & ".mdb !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
    End Sub

    ''' <summary>
    ''' Returns the next number to use after the "SCD_PC" folders found directly under dispositivo.
    ''' It reads the last character of each matching folder path as an integer, sorts the numbers
    ''' and returns the highest plus one, or "1" when none match. For example, folders ending
    ''' SCD_PC1 and SCD_PC3 give "4".
    ''' </summary>
    Function verificar_numeral(ByVal dispositivo As String) As String

        Dim i As Integer = 0
        Dim directorios() As Integer
        Dim d As String
        For Each d In IO.Directory.EnumerateDirectories(dispositivo)
            If InStr(d.ToString, "SCD_PC") >= 1 Then
                ReDim Preserve directorios(i)
                ' Only the final character is read and converted to Integer.
                directorios(i) = Mid(d.ToString, Len(d.ToString), 1)
                i = i + 1
            End If

        Next
        Select Case i
            Case 0
                verificar_numeral = "1"
            Case Else
                Array.Sort(directorios)
                verificar_numeral = directorios(UBound(directorios)) + 1
        End Select

    End Function

    ''' <summary>
    ''' Each panel's MouseDown, MouseMove and MouseUp drag the form. MouseDown stores the cursor's
    ''' offset from the form's top-left corner in moux and mouy and turns valor_move on.
    ''' </summary>
    Private Sub Panel1b_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1b.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseDown
        valor_move = True
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' While valor_move is on, the form keeps the stored offset from the cursor. For example, with
    ''' Left 100 and the cursor at X 130, moux is 30; moving the cursor to X 200 sets Left to 170.
    ''' </summary>
    Private Sub Panel1b_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1b.MouseMove
        If valor_move Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag. Form2_Load also clears valor_move so a drag never starts already on.
    ''' </summary>
    Private Sub Panel1b_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1b.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If valor_move Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        If valor_move Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseMove
        If valor_move Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseMove
        If valor_move Then
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseUp
        valor_move = False
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

    End Sub
End Class

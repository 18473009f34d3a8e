' Records one answer per item for a chosen student and keeps them in shared state. On load it
' counts the Reactivos rows for the selected level and grade, fills the shared answer array with
' "X" for every item and loads each item's weight, then fills the group and list-number pickers
' from Alumnos, or from datosa when entrada is 2. Each of four option pictures toggles the current
' item's answer between "X" and one digit from "0" to "3". borrar_valor resets all four images
' first, so at most one option shows as selected. The item index gr, the reactivo array and the
' connection db live outside this file, and the exit picture closes db and ends the program.
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hover effect: moving the pointer over PictureBox4 hides it and shows PictureBox5 in its
    ''' place.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        PictureBox5.Visible = True
        PictureBox4.Visible = False
    End Sub


    ''' <summary>
    ''' Releasing the button closes and drops the shared connection; End then stops the whole
    ''' application at once, so no form closing events run afterwards.
    ''' </summary>
    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        PictureBox6.Visible = True
        PictureBox4.Visible = False
        db.Close()
        db = Nothing
        End
    End Sub

    ''' <summary>
    ''' The press half of the PictureBox6 pair swaps it for PictureBox4 until MouseUp ends the
    ''' program.
    ''' </summary>
    Private Sub PictureBox6_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        PictureBox4.Visible = True
        PictureBox6.Visible = False

    End Sub
    ''' <summary>
    ''' The order of steps matters: the answer and weight arrays are sized before
    ''' Inicia_panel_reactivos, and the pickers are filled before Genera_Reactivo(0) shows the first
    ''' item.
    ''' </summary>
    Private Sub Form14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        reactivoF = Nothing
        Dim i As Integer
        Dim j As Integer
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        valor_move = False
        Dim color As Color
        Button1.BackColor = Color.Gray
        Button1.BackgroundImage = My.Resources.btnatrasinhabil
        Button1.Enabled = False
        Button2.BackColor = Color.Chocolate
        Button2.BackgroundImage = My.Resources.btnadelante
        Button2.Enabled = True
        'recupera el total de reactivos existentes
        tr = 0
        gr = 0
        rz = Nothing
        rz = New ADODB.Recordset
        ' Apostrophes are doubled, so a level or grade value containing one stays inside its SQL
        ' string literal.
        rz.Open("Select count(*) as conteo From Reactivos Where Nivel = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        ' tr holds the highest index rather than the count: 40 matching items give tr = 39 and the
        ' label "1 DE 40".
        tr = rz.Fields("conteo").value - 1
        rz.Close()
        rz = Nothing
        Label8.Text = "1 DE " & (tr + 1)
        ' Preserve keeps old entries, but the loop below overwrites every slot with "X", meaning
        ' no answer yet. reactivoF was set to Nothing above, so it comes back as a fresh array.
        ReDim Preserve reactivo(tr)
        ReDim Preserve reactivoF(tr)
        For i = 0 To tr
            reactivo(i) = "X"
        Next

        ip = 0
        rz = Nothing
        rz = New ADODB.Recordset
        ' Uses the same filters as the count and orders by REACTIVO, so peso_reactivo(i) follows
        ' the sorted item order that the answer array uses.
        rz.Open("Select * From Reactivos Where Nivel = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' order by REACTIVO asc", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rz.MoveFirst()
        ' The move to the end lets the static cursor report a full RecordCount before the weight
        ' array is sized from it.
        rz.MoveLast()
        Erase peso_reactivo
        ReDim Preserve peso_reactivo(rz.RecordCount - 1)
        rz.MoveFirst()
        While rz.EOF = False
            peso_reactivo(ip) = rz.Fields("PESO").value
            ip = ip + 1
            rz.MoveNext()
        End While
        rz.Close()
        rz = Nothing
        ip = 0

        Inicia_panel_reactivos()
        gr = 0
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        'Carga CCt, Nivel turno, grado
        Label2.Text = datos(0)
        Label4.Text = datos(2)
        Label3.Text = datos(6)
        Label5.Text = datos(7)
        Label6.Text = datos(5)
        ' When entrada is 2, the group and list number come straight from datosa, and each picker
        ' gets a single entry with no database query.
        If entrada <> 2 Then
            rs = Nothing
            rs = New ADODB.Recordset
            rs.Open("Select distinct(grupo) From Alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "'and NIVEL = '" & Replace(datos(7), "'", "''") & "' And grado = '" & Replace(datos(5), "'", "''") & "' order by grupo asc", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim reg As Integer
            reg = rs.RecordCount
            ' With no students, the form closes before any item is generated, and the menu that
            ' hid itself to open it shows again.
            If reg = 0 Then
                MsgBox("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO SELECCIONADOS !", vbCritical, "INFORMACIÓN PARA EL USUARIO")
                rs.Close()
                rs = Nothing
                Me.Close()
                Form4.Show()
                Exit Sub
            End If
            rs.MoveFirst()
            While rs.EOF = False
                ComboBox1.Items.Add(rs.Fields("GRUPO").value)
                rs.MoveNext()
            End While
            rs.MoveFirst()
            ' The first group becomes the selection, and it filters the list-number query that
            ' follows.
            ComboBox1.Text = rs.Fields("GRUPO").value

            'termina la consulta.
            ComboBox2.Items.Clear()
            'carga nombre lista
            rs.Close()
            rs = Nothing
            rs = New ADODB.Recordset
            rs.Open("Select distinct(NLISTA) From Alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and NIVEL = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and grupo = '" & Replace(ComboBox1.Text, "'", "''") & "' order by NLISTA asc", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

            Dim regag As Integer
            regag = rs.RecordCount
            ' Unlike the empty-group case, this only warns: the form stays open with an empty
            ' list-number picker.
            If regag = 0 Then
                MsgBox("¡ NO HAY REGISTRO DE ESTUDIANTES EN EL CCT, NIVEL, TURNO, GRADO, GRUPO SELECCIONADOS !", vbCritical, "INFORMACIÓN PARA EL USUARIO")
                rs.Close()
                rs = Nothing
            Else
                rs.MoveFirst()
                While rs.EOF = False
                    ComboBox2.Items.Add(rs.Fields("NLISTA").value)
                    rs.MoveNext()
                End While
                rs.MoveFirst()
                ComboBox2.Text = rs.Fields("NLISTA").value

                rs.Close()
                rs = Nothing
            End If
        Else
            ComboBox1.Items.Add(datosa.grupo)
            ComboBox2.Items.Add(datosa.lista)
            ComboBox1.Text = datosa.grupo
            ComboBox2.Text = datosa.lista
        End If
        ' The first item (index 0) is shown only after both pickers hold their selections.
        Genera_Reactivo(0)
        Pinta_Incisos_Guia()

    End Sub
    Private Sub imag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imag1.Click

    End Sub

    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Toggle rule: "X" becomes "0", "0" goes back to "X", and any other answer is replaced by "0".
    ''' For example, an answer of "2" becomes "0" on this click. All four images are reset first, so
    ''' only this option can show as selected.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Dim color As Color
        borrar_valor()
        If reactivo(gr) = "X" Then
            PictureBox7.Image = My.Resources.btnop1op
            reactivo(gr) = "0"
        ElseIf reactivo(gr) = "0" Then
            PictureBox7.Image = My.Resources.btnop1
            reactivo(gr) = "X"
        Else
            PictureBox7.Image = My.Resources.btnop1op
            reactivo(gr) = "0"
        End If
        Pinta_Incisos("0")
    End Sub

    ''' <summary>
    ''' Same toggle as option "0", for answer "1": "X" or another digit becomes "1", and "1" clears
    ''' back to "X".
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        Dim color As Color
        borrar_valor()
        If reactivo(gr) = "X" Then
            PictureBox10.Image = My.Resources.btnop2op
            reactivo(gr) = "1"
        ElseIf reactivo(gr) = "1" Then
            PictureBox10.Image = My.Resources.btnop11
            reactivo(gr) = "X"
        Else
            PictureBox10.Image = My.Resources.btnop2op
            reactivo(gr) = "1"
        End If
        Pinta_Incisos("1")
    End Sub

    ''' <summary>
    ''' Same toggle for answer "2": for example, "1" becomes "2", and a second click on this option
    ''' returns it to "X".
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim color As Color
        borrar_valor()
        If reactivo(gr) = "X" Then
            PictureBox13.Image = My.Resources.btnop3op
            reactivo(gr) = "2"
        ElseIf reactivo(gr) = "2" Then
            PictureBox13.Image = My.Resources.btnop2
            reactivo(gr) = "X"
        Else
            PictureBox13.Image = My.Resources.btnop3op
            reactivo(gr) = "2"
        End If
        Pinta_Incisos("2")
    End Sub

    ''' <summary>
    ''' Same toggle for answer "3", followed by repainting through Pinta_Incisos("3").
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        Dim color As Color
        borrar_valor()
        If reactivo(gr) = "X" Then
            PictureBox16.Image = My.Resources.btnop4op
            reactivo(gr) = "3"
        ElseIf reactivo(gr) = "3" Then
            PictureBox16.Image = My.Resources.btnop3
            reactivo(gr) = "X"
        Else
            PictureBox16.Image = My.Resources.btnop4op
            reactivo(gr) = "3"
        End If
        Pinta_Incisos("3")

    End Sub
    ''' <summary>
    ''' Restores all four option pictures to their unselected images. Each option handler calls this
    ''' before marking its own image, which keeps at most one option highlighted.
    ''' </summary>
    Public Sub borrar_valor()
        PictureBox7.Image = My.Resources.btnop1
        PictureBox10.Image = My.Resources.btnop11
        PictureBox13.Image = My.Resources.btnop2
        PictureBox16.Image = My.Resources.btnop3
    End Sub
End Class

' Stores a student's valuations for a sequence of exercise items and moves the form between those
' items. The shared array reactivo holds one string per item: "X" marks an item without valuation,
' and "0" to "3" pick one of four option images. Button1 and Button2 step the shared index gr
' between 0 and tr, and each step calls Genera_Reactivo to show the item's texts and Genera_Valora
' to highlight its stored value. Releasing the mouse on PictureBox20 saves the array into the
' student's Alumnos row and then moves ComboBox2 to the next list number, while the mouse-move
' handlers restore the picture-box buttons' idle images.
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example ab'c
    ''' becomes ab''c. Values inserted without quotes, such as NLISTA, do not go through here.
    ''' </summary>
    Private Function Sql_Texto(ByVal t As String) As String
        Return Replace(t, "'", "''")
    End Function

    ''' <summary>
    ''' Saves the current student's valuations, then selects the next student in the same group.
    ''' </summary>
    Private Sub PictureBox20_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox20.MouseUp
        PictureBox20.Visible = True
        PictureBox21.Visible = False
        Dim cg As Integer = 0
        Dim rd, i As Integer

        ' Scans the whole array, so an "X" in any position blocks the save, and the exit happens
        ' before anything touches the database.
        For i = 0 To UBound(reactivo, 1)
            If reactivo(i) = "X" Then
                MsgBox("¡ EXISTE UNA O MÁS CONSIGNAS SIN VALORACIÓN !" & vbCrLf & _
                       "PARA CONTINUAR CAPTURE LA VALORACIÓN CORRESPONDIENTE." & vbCrLf & _
                       "- SI EL ESTUDIANTE NO REALIZÓ EL EJERCICIO ASIGNE 0" & vbCrLf & _
                       "  A ESA VALORACIÓN.", vbInformation, "INFORMACIÓN PARA EL USUARIO")
                Exit Sub
            End If
        Next i

        rs = Nothing
        rs = New ADODB.Recordset
        ' The student row is found by school, shift, level, grade, group and list number. NLISTA
        ' is passed through Val, so it goes into the SQL as a number without quotes. The static
        ' cursor and optimistic lock keep the row editable until Update.
        rs.Open("Select * From Alumnos Where cct = '" & Sql_Texto(datos(0)) & "' and turno = '" & Sql_Texto(datos(6)) & "' and NIVEL = '" & Sql_Texto(datos(7)) & "' and grado = '" & Sql_Texto(datos(5)) & "' and grupo = '" & Sql_Texto(ComboBox1.Text) & "' and NLISTA = " & Val(ComboBox2.Text), db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The field assignments below only change this row in the recordset; nothing reaches the
        ' table until Update.
        rs.MoveFirst()

        ' Array positions map to columns in a fixed order for each level and grade: preschool
        ' writes positions 0 to 10, primary 1-2 writes 0 to 9, primary 3-4 writes 0 to 25, primary
        ' 5-6 writes 0 to 24, secondary 1-2 writes 0 to 20, and secondary 3 writes 0 to 19.
        ' Position r must be the r-th item in REACTIVO order, as loaded by Genera_Reactivo, so a
        ' reordered list here stores values in the wrong columns. Any other level or grade writes
        ' no item columns, but the four columns after this block are still set.
        Select Case datos(7)
            Case "PREESCOLAR"
                rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                rs.Fields("EIA1_C1_A2").Value = reactivo(1)
                rs.Fields("EIA1_C2_A1").Value = reactivo(2)
                rs.Fields("EIA1_C2_A2").Value = reactivo(3)
                rs.Fields("EIA1_C3_A1").Value = reactivo(4)
                rs.Fields("EIA1_C3_A2").Value = reactivo(5)
                rs.Fields("EIA2_C1_A1").Value = reactivo(6)
                rs.Fields("EIA2_C2_A1").Value = reactivo(7)
                rs.Fields("EIA2_C3_A1").Value = reactivo(8)
                rs.Fields("EIA2_C4_A1").Value = reactivo(9)
                rs.Fields("EIA2_C4_A2").Value = reactivo(10)
            Case "PRIMARIA"
                Select Case datos(5)
                    Case "1", "2"
                        rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                        rs.Fields("EIA1_C2_A1").Value = reactivo(1)
                        rs.Fields("EIA1_C2_A2").Value = reactivo(2)
                        rs.Fields("EIA1_C3_A1").Value = reactivo(3)
                        rs.Fields("EIA1_C4_A1").Value = reactivo(4)
                        rs.Fields("EIA2_C1_A1").Value = reactivo(5)
                        rs.Fields("EIA2_C2_A1").Value = reactivo(6)
                        rs.Fields("EIA2_C3_A1").Value = reactivo(7)
                        rs.Fields("EIA2_C3_A2").Value = reactivo(8)
                        rs.Fields("EIA2_C4_A1").Value = reactivo(9)
                    Case "3", "4"
                        rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                        rs.Fields("EIA1_C1_A2").Value = reactivo(1)
                        rs.Fields("EIA1_C1_B1").Value = reactivo(2)
                        rs.Fields("EIA1_C1_B2").Value = reactivo(3)
                        rs.Fields("EIA1_C1_B3").Value = reactivo(4)
                        rs.Fields("EIA1_C2_A1").Value = reactivo(5)
                        rs.Fields("EIA1_C2_A2").Value = reactivo(6)
                        rs.Fields("EIA1_C2_A3").Value = reactivo(7)
                        rs.Fields("EIA1_C2_B1").Value = reactivo(8)
                        rs.Fields("EIA1_C3_A1").Value = reactivo(9)
                        rs.Fields("EIA1_C3_B1").Value = reactivo(10)
                        rs.Fields("EIA1_C4_A1").Value = reactivo(11)
                        rs.Fields("EIA1_C4_A2").Value = reactivo(12)
                        rs.Fields("EIA1_C4_A3").Value = reactivo(13)
                        rs.Fields("EIA2_C1_A1").Value = reactivo(14)
                        rs.Fields("EIA2_C1_B1").Value = reactivo(15)
                        rs.Fields("EIA2_C2_A1").Value = reactivo(16)
                        rs.Fields("EIA2_C3_A1").Value = reactivo(17)
                        rs.Fields("EIA2_C3_B1").Value = reactivo(18)
                        rs.Fields("EIA2_C3_C1").Value = reactivo(19)
                        rs.Fields("EIA2_C3_C2").Value = reactivo(20)
                        rs.Fields("EIA2_C4_A1").Value = reactivo(21)
                        rs.Fields("EIA2_C4_B1").Value = reactivo(22)
                        rs.Fields("EIA2_C5_A1").Value = reactivo(23)
                        rs.Fields("EIA2_C5_A2").Value = reactivo(24)
                        rs.Fields("EIA2_C5_A3").Value = reactivo(25)
                    Case "5", "6"
                        rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                        rs.Fields("EIA1_C1_B1").Value = reactivo(1)
                        rs.Fields("EIA1_C1_B2").Value = reactivo(2)
                        rs.Fields("EIA1_C2_A1").Value = reactivo(3)
                        rs.Fields("EIA1_C2_B1").Value = reactivo(4)
                        rs.Fields("EIA1_C2_C1").Value = reactivo(5)
                        rs.Fields("EIA1_C3_A1").Value = reactivo(6)
                        rs.Fields("EIA1_C3_B1").Value = reactivo(7)
                        rs.Fields("EIA1_C4_A1").Value = reactivo(8)
                        rs.Fields("EIA1_C4_B1").Value = reactivo(9)
                        rs.Fields("EIA2_C1_A1").Value = reactivo(10)
                        rs.Fields("EIA2_C1_B1").Value = reactivo(11)
                        rs.Fields("EIA2_C1_C1").Value = reactivo(12)
                        rs.Fields("EIA2_C1_C2").Value = reactivo(13)
                        rs.Fields("EIA2_C1_C3").Value = reactivo(14)
                        rs.Fields("EIA2_C2_A1").Value = reactivo(15)
                        rs.Fields("EIA2_C2_B1").Value = reactivo(16)
                        rs.Fields("EIA2_C2_C1").Value = reactivo(17)
                        rs.Fields("EIA2_C2_D1").Value = reactivo(18)
                        rs.Fields("EIA2_C3_A1").Value = reactivo(19)
                        rs.Fields("EIA2_C3_A2").Value = reactivo(20)
                        rs.Fields("EIA2_C3_B1").Value = reactivo(21)
                        rs.Fields("EIA2_C3_C1").Value = reactivo(22)
                        rs.Fields("EIA2_C4_A1").Value = reactivo(23)
                        rs.Fields("EIA2_C4_B1").Value = reactivo(24)
                End Select
            Case "SECUNDARIA"
                Select Case datos(5)
                    Case "1", "2"
                        rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                        rs.Fields("EIA1_C1_A2").Value = reactivo(1)
                        rs.Fields("EIA1_C1_A3").Value = reactivo(2)
                        rs.Fields("EIA1_C2_A1").Value = reactivo(3)
                        rs.Fields("EIA1_C2_A2").Value = reactivo(4)
                        rs.Fields("EIA1_C3_A1").Value = reactivo(5)
                        rs.Fields("EIA1_C4_A1").Value = reactivo(6)
                        rs.Fields("EIA1_C4_B1").Value = reactivo(7)
                        rs.Fields("EIA1_C5_A1").Value = reactivo(8)
                        rs.Fields("EIA1_C5_B1").Value = reactivo(9)
                        rs.Fields("EIA1_C5_C1").Value = reactivo(10)
                        rs.Fields("EIA2_C1_A1").Value = reactivo(11)
                        rs.Fields("EIA2_C1_A2").Value = reactivo(12)
                        rs.Fields("EIA2_C2_A1").Value = reactivo(13)
                        rs.Fields("EIA2_C2_A2").Value = reactivo(14)
                        rs.Fields("EIA2_C2_B1").Value = reactivo(15)
                        rs.Fields("EIA2_C2_B2").Value = reactivo(16)
                        rs.Fields("EIA2_C3_A1").Value = reactivo(17)
                        rs.Fields("EIA2_C3_B1").Value = reactivo(18)
                        rs.Fields("EIA2_C3_C1").Value = reactivo(19)
                        rs.Fields("EIA2_C4_A1").Value = reactivo(20)
                    Case "3"
                        rs.Fields("EIA1_C1_A1").Value = reactivo(0)
                        rs.Fields("EIA1_C1_A2").Value = reactivo(1)
                        rs.Fields("EIA1_C1_A3").Value = reactivo(2)
                        rs.Fields("EIA1_C2_A1").Value = reactivo(3)
                        rs.Fields("EIA1_C2_A2").Value = reactivo(4)
                        rs.Fields("EIA1_C2_B1").Value = reactivo(5)
                        rs.Fields("EIA1_C3_A1").Value = reactivo(6)
                        rs.Fields("EIA1_C3_A2").Value = reactivo(7)
                        rs.Fields("EIA1_C4_A1").Value = reactivo(8)
                        rs.Fields("EIA1_C4_A2").Value = reactivo(9)
                        rs.Fields("EIA2_C1_A1").Value = reactivo(10)
                        rs.Fields("EIA2_C1_A2").Value = reactivo(11)
                        rs.Fields("EIA2_C1_A3").Value = reactivo(12)
                        rs.Fields("EIA2_C2_A1").Value = reactivo(13)
                        rs.Fields("EIA2_C2_A2").Value = reactivo(14)
                        rs.Fields("EIA2_C3_A1").Value = reactivo(15)
                        rs.Fields("EIA2_C3_A2").Value = reactivo(16)
                        rs.Fields("EIA2_C3_A3").Value = reactivo(17)
                        rs.Fields("EIA2_C4_A1").Value = reactivo(18)
                        rs.Fields("EIA2_C4_A2").Value = reactivo(19)
                End Select
        End Select

        ' The four P columns are filled after the item columns, from Obtiene_Nivel called with a
        ' three-letter code each.
        rs.Fields("PLEN").Value = Obtiene_Nivel("LEN")
        rs.Fields("PSPC").Value = Obtiene_Nivel("SPC")
        rs.Fields("PENS").Value = Obtiene_Nivel("ENS")
        rs.Fields("PHYC").Value = Obtiene_Nivel("HYC")

        ' Update commits every field changed above in one write. The recordset is then closed and
        ' released before the list lookup reuses the connection.
        rs.Update()
        rs.Close()
        rs = Nothing

        MsgBox(" ¡ EL REGISTRO SE HA GRABADO/MODIFICADO CON ÉXITO !", vbInformation, "INFORMACIÓN PARA EL USUARIO")

        ' Finds the list number that follows the one just saved. With list numbers 1, 2, 3 and
        ' ComboBox2 at 2, the match comes at cg = 2 while rd = 3, so the cursor moves on and
        ' ComboBox2 becomes 3. At 3, cg = rd and the selection stays.
        rx = Nothing
        rx = New ADODB.Recordset
        rx.Open("Select NLISTA from Alumnos Where cct = '" & Sql_Texto(datos(0)) & "' and turno = '" & Sql_Texto(datos(6)) & "' and NIVEL = '" & Sql_Texto(datos(7)) & "' and grado = '" & Sql_Texto(datos(5)) & "' and grupo = '" & Sql_Texto(ComboBox1.Text) & "' order by NLISTA ASC", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rx.MoveFirst()
        ' Moving to the last row before reading RecordCount makes the count cover the whole
        ' ordered list; the loop then restarts from the first row.
        rx.MoveLast()
        rd = rx.RecordCount
        cg = 0
        rx.MoveFirst()
        While Not rx.EOF
            cg = cg + 1
            ' The stored NLISTA value is compared against the combo box text, so the match depends
            ' on both holding the same list number.
            If rx.Fields("NLISTA").Value = ComboBox2.Text Then
                ' The last student in the group has no successor, so ComboBox2 keeps its value.
                If cg = rd Then Exit While
                rx.MoveNext()
                ComboBox2.Text = rx.Fields("NLISTA").Value
                Exit While
            End If
            rx.MoveNext()
        End While
        rx.Close()
        rx = Nothing

    End Sub

    ''' <summary>
    ''' Moving over the form itself returns three groups of picture boxes to their idle state:
    ''' PictureBox19, 5 and 2 are shown, and their alternates are hidden.
    ''' </summary>
    Private Sub Form14_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        PictureBox19.Visible = True
        PictureBox20.Visible = False
        PictureBox21.Visible = False
        PictureBox5.Visible = True
        PictureBox4.Visible = False
        PictureBox6.Visible = False
        PictureBox2.Visible = True
        PictureBox12.Visible = False
        PictureBox3.Visible = False

    End Sub

    ''' <summary>
    ''' Moving over this option image resets only the PictureBox19/20/21 trio, the same state the
    ''' form's mouse-move handler sets for that trio.
    ''' </summary>
    Private Sub PictureBox10_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseMove
        PictureBox19.Visible = True
        PictureBox20.Visible = False
        PictureBox21.Visible = False

    End Sub

    ''' <summary>
    ''' Same reset as for PictureBox10, applied when the pointer moves over this option image.
    ''' </summary>
    Private Sub PictureBox13_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox13.MouseMove
        PictureBox19.Visible = True
        PictureBox20.Visible = False
        PictureBox21.Visible = False

    End Sub

    ''' <summary>
    ''' Steps forward one item. Label8 shows gr and tr as 1-based numbers, so with tr = 20 a move
    ''' from gr = 0 to 1 reads "2 DE 21". Back is re-enabled before the step, and Next is disabled
    ''' once gr reaches tr, so gr never goes past tr through this button.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button1.BackColor = System.Drawing.Color.Chocolate
        Button1.BackgroundImage = My.Resources.btnatras
        Button1.Enabled = True
        gr = gr + 1
        Label8.Text = gr + 1 & " DE " & tr + 1
        ' The item texts load before the valuation highlight, and Pinta_Incisos_Guia runs last,
        ' after both for the new gr.
        Genera_Reactivo(gr)
        Genera_Valora(gr)
        Pinta_Incisos_Guia()
        If gr = tr Then
            Button2.BackColor = System.Drawing.Color.Gray
            Button2.BackgroundImage = My.Resources.btnadelanteinhabil
            Button2.Enabled = False
        Else
        End If
    End Sub

    ''' <summary>
    ''' Mirror of Button2_Click: steps back one item, re-enables Next, and disables Back at gr = 0,
    ''' so gr never drops below 0 through this button.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button2.BackColor = System.Drawing.Color.Chocolate
        Button2.BackgroundImage = My.Resources.btnadelante
        Button2.Enabled = True
        gr = gr - 1
        Label8.Text = gr + 1 & " DE " & tr + 1
        Genera_Reactivo(gr)
        Genera_Valora(gr)
        Pinta_Incisos_Guia()
        If gr = 0 Then
            Button1.BackColor = System.Drawing.Color.Gray
            Button1.BackgroundImage = My.Resources.btnatrasinhabil
            Button1.Enabled = False
        Else
        End If
    End Sub

    ''' <summary>
    ''' Shows the texts of item r for the current level and grade, with r counted from 0 in
    ''' ascending REACTIVO order.
    ''' </summary>
    Sub Genera_Reactivo(ByVal r As Integer)

        rz = Nothing
        rz = New ADODB.Recordset
        ' The ascending REACTIVO order is what ties each index r to the array position used when
        ' saving.
        rz.Open("Select * From Reactivos Where Nivel = '" & Sql_Texto(datos(7)) & "' and grado = '" & Sql_Texto(datos(5)) & "' order by REACTIVO asc", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Move is relative to the current record, which is the first row right after Open, so r =
        ' 0 stays on the first item and r = 3 lands on the fourth.
        rz.Move(r)

        Label1.Text = rz.Fields("DESCRIPCION").Value
        Label12.Text = rz.Fields("CF_DESC").Value
        Label7.Text = rz.Fields("VALORACION").Value

        rz.Close()
        rz = Nothing

    End Sub

    ''' <summary>
    ''' Highlights the stored valuation of item REACT on one of four option images.
    ''' </summary>
    Sub Genera_Valora(ByVal REACT As Integer)

        Dim vrr As String

        ' borrar_valor runs before any image is set, so whatever it does always comes before the
        ' new highlight.
        borrar_valor()

        vrr = reactivo(REACT)
        ' "X" means no valuation, so no option image is set. Any value other than "0" to "3" also
        ' sets none, since each If checks one exact string: "0" sets PictureBox7, "1" sets
        ' PictureBox10, "2" sets PictureBox13 and "3" sets PictureBox16.
        If vrr = "X" Then
        Else
            If vrr = "0" Then PictureBox7.Image = My.Resources.btnop1op
            If vrr = "1" Then PictureBox10.Image = My.Resources.btnop2op
            If vrr = "2" Then PictureBox13.Image = My.Resources.btnop3op
            If vrr = "3" Then PictureBox16.Image = My.Resources.btnop4op
        End If

    End Sub

End Class

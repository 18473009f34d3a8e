' Loads one student's record and any saved item answers onto the form, and keeps the list-number
' picker filled for the chosen group. Both handlers filter the Alumnos table by school, shift,
' level and grade from datos(0), datos(6), datos(7) and datos(5), plus the group in ComboBox1.
' Choosing a group in ComboBox1 refills ComboBox2 with that group's list numbers. Choosing a list
' number in ComboBox2 reads that single student into the shared reactivo array, resets navigation
' to the first item, and redraws the item panel through Inicia_panel_reactivos, Genera_Reactivo,
' Pinta_Incisos_Guia and borrar_valor.
Imports ADODB

Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the student with the chosen list number. When the row has answers, the level and grade
    ''' pick which columns fill reactivo; otherwise reactivo(0) through reactivo(tr) are set to "X".
    ''' The first item is then shown on the panel.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' With no list number there is nothing to query, so the shared rt recordset is left as it
        ' is.
        If ComboBox2.Text = "" Then Exit Sub
        rt = Nothing
        rt = New ADODB.Recordset
        ' Values are quoted with doubled apostrophes, but NLISTA goes in unquoted through Val, so
        ' non-numeric text becomes 0. The static cursor is what lets
        ' RecordCount below return the real row count.
        rt.Open("Select * From Alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and NIVEL = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and grupo = '" & Replace(ComboBox1.Text, "'", "''") & "' and NLISTA = " & Val(ComboBox2.Text), db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim rw As Integer
        Dim i As Integer
        Dim clav As Color
        ' RecordCount is 0 when no student in the group has this list number; labels and the item
        ' panel then keep what they showed before.
        rw = rt.RecordCount
        If rw <> 0 Then
            rt.MoveFirst()
            Label9.Text = rt.Fields("ALUMNO").Value
            Label10.Text = rt.Fields("GENERO").Value
            Label11.Text = IIf(IsDBNull(rt.Fields("MATRICULA").Value) = True, "", rt.Fields("MATRICULA").Value)
            ' The view always restarts at the first item, so the back button is greyed and
            ' disabled and only the forward button is live.
            Button1.BackColor = Color.Gray
            Button1.BackgroundImage = My.Resources.btnatrasinhabil
            Button1.Enabled = False
            Button2.BackColor = Color.Chocolate
            Button2.BackgroundImage = My.Resources.btnadelante
            Button2.Enabled = True

            ' gr goes back to 0 to match the item index passed to Genera_Reactivo(0).
            gr = 0
            ' + binds tighter than &, so tr + 1 is added before it joins the text: with tr = 10
            ' the label reads "1 DE 11".
            Label8.Text = "1 DE " & tr + 1
            ' A null PLEN is what marks a student with no stored answers; only then are the items
            ' filled with "X".
            If IsDBNull(rt.Fields("PLEN").Value) = True Then
                ' The loop covers indexes 0 to tr, so tr + 1 entries are marked, the same count
                ' shown in Label8.
                For i = 0 To tr
                    reactivo(i) = "X"
                Next
                ' This fresh-student path redraws the panel but skips Genera_Valora, which only
                ' the saved-answers path calls.
                Inicia_panel_reactivos()
                Genera_Reactivo(0)
                Pinta_Incisos_Guia()
                borrar_valor()
            Else
                ' Each level and grade has its own column layout. The counts loaded are: preschool
                ' 11; primary grades 1–2 10, 3–4 26, 5–6 25; secondary grades 1–2 21, grade 3 20.
                ' If no Case matches, reactivo keeps the values it already held.
                Select Case (datos(7))
                    Case "PREESCOLAR"
                        ' Fields are copied in a fixed order, so reactivo(n) always means the same
                        ' column for a given level and grade.
                        reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                        reactivo(1) = rt.Fields("EIA1_C1_A2").Value
                        reactivo(2) = rt.Fields("EIA1_C2_A1").Value
                        reactivo(3) = rt.Fields("EIA1_C2_A2").Value
                        reactivo(4) = rt.Fields("EIA1_C3_A1").Value
                        reactivo(5) = rt.Fields("EIA1_C3_A2").Value
                        reactivo(6) = rt.Fields("EIA2_C1_A1").Value
                        reactivo(7) = rt.Fields("EIA2_C2_A1").Value
                        reactivo(8) = rt.Fields("EIA2_C3_A1").Value
                        reactivo(9) = rt.Fields("EIA2_C4_A1").Value
                        reactivo(10) = rt.Fields("EIA2_C4_A2").Value
                    Case "PRIMARIA"
                        ' Primary grades are paired, and each pair shares one column set; grade
                        ' comes from datos(5) as text.
                        Select Case (datos(5))
                            Case "1", "2"
                                ' Grades 1 and 2 use the shortest primary layout, with 10 items in
                                ' reactivo(0) to reactivo(9).
                                reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                                reactivo(1) = rt.Fields("EIA1_C2_A1").Value
                                reactivo(2) = rt.Fields("EIA1_C2_A2").Value
                                reactivo(3) = rt.Fields("EIA1_C3_A1").Value
                                reactivo(4) = rt.Fields("EIA1_C4_A1").Value
                                reactivo(5) = rt.Fields("EIA2_C1_A1").Value
                                reactivo(6) = rt.Fields("EIA2_C2_A1").Value
                                reactivo(7) = rt.Fields("EIA2_C3_A1").Value
                                reactivo(8) = rt.Fields("EIA2_C3_A2").Value
                                reactivo(9) = rt.Fields("EIA2_C4_A1").Value
                            Case "3", "4"
                                ' Grades 3 and 4 add the B-lettered columns, giving 26 items in
                                ' reactivo(0) to reactivo(25).
                                reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                                reactivo(1) = rt.Fields("EIA1_C1_A2").Value
                                reactivo(2) = rt.Fields("EIA1_C1_B1").Value
                                reactivo(3) = rt.Fields("EIA1_C1_B2").Value
                                reactivo(4) = rt.Fields("EIA1_C1_B3").Value
                                reactivo(5) = rt.Fields("EIA1_C2_A1").Value
                                reactivo(6) = rt.Fields("EIA1_C2_A2").Value
                                reactivo(7) = rt.Fields("EIA1_C2_A3").Value
                                reactivo(8) = rt.Fields("EIA1_C2_B1").Value
                                reactivo(9) = rt.Fields("EIA1_C3_A1").Value
                                reactivo(10) = rt.Fields("EIA1_C3_B1").Value
                                reactivo(11) = rt.Fields("EIA1_C4_A1").Value
                                reactivo(12) = rt.Fields("EIA1_C4_A2").Value
                                reactivo(13) = rt.Fields("EIA1_C4_A3").Value
                                reactivo(14) = rt.Fields("EIA2_C1_A1").Value
                                reactivo(15) = rt.Fields("EIA2_C1_B1").Value
                                reactivo(16) = rt.Fields("EIA2_C2_A1").Value
                                reactivo(17) = rt.Fields("EIA2_C3_A1").Value
                                reactivo(18) = rt.Fields("EIA2_C3_B1").Value
                                reactivo(19) = rt.Fields("EIA2_C3_C1").Value
                                reactivo(20) = rt.Fields("EIA2_C3_C2").Value
                                reactivo(21) = rt.Fields("EIA2_C4_A1").Value
                                reactivo(22) = rt.Fields("EIA2_C4_B1").Value
                                reactivo(23) = rt.Fields("EIA2_C5_A1").Value
                                reactivo(24) = rt.Fields("EIA2_C5_A2").Value
                                reactivo(25) = rt.Fields("EIA2_C5_A3").Value
                            Case "5", "6"
                                ' Grades 5 and 6 use 25 items, including C and D columns under
                                ' EIA2.
                                reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                                reactivo(1) = rt.Fields("EIA1_C1_B1").Value
                                reactivo(2) = rt.Fields("EIA1_C1_B2").Value
                                reactivo(3) = rt.Fields("EIA1_C2_A1").Value
                                reactivo(4) = rt.Fields("EIA1_C2_B1").Value
                                reactivo(5) = rt.Fields("EIA1_C2_C1").Value
                                reactivo(6) = rt.Fields("EIA1_C3_A1").Value
                                reactivo(7) = rt.Fields("EIA1_C3_B1").Value
                                reactivo(8) = rt.Fields("EIA1_C4_A1").Value
                                reactivo(9) = rt.Fields("EIA1_C4_B1").Value
                                reactivo(10) = rt.Fields("EIA2_C1_A1").Value
                                reactivo(11) = rt.Fields("EIA2_C1_B1").Value
                                reactivo(12) = rt.Fields("EIA2_C1_C1").Value
                                reactivo(13) = rt.Fields("EIA2_C1_C2").Value
                                reactivo(14) = rt.Fields("EIA2_C1_C3").Value
                                reactivo(15) = rt.Fields("EIA2_C2_A1").Value
                                reactivo(16) = rt.Fields("EIA2_C2_B1").Value
                                reactivo(17) = rt.Fields("EIA2_C2_C1").Value
                                reactivo(18) = rt.Fields("EIA2_C2_D1").Value
                                reactivo(19) = rt.Fields("EIA2_C3_A1").Value
                                reactivo(20) = rt.Fields("EIA2_C3_A2").Value
                                reactivo(21) = rt.Fields("EIA2_C3_B1").Value
                                reactivo(22) = rt.Fields("EIA2_C3_C1").Value
                                reactivo(23) = rt.Fields("EIA2_C4_A1").Value
                                reactivo(24) = rt.Fields("EIA2_C4_B1").Value
                        End Select
                    ' Secondary grades 1 and 2 share one layout, and grade 3 has its own; no other
                    ' secondary grade is loaded.
                    Case "SECUNDARIA"
                        Select Case (datos(5))
                            Case "1", "2"
                                ' Grades 1 and 2 load 21 items, reactivo(0) to reactivo(20).
                                reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                                reactivo(1) = rt.Fields("EIA1_C1_A2").Value
                                reactivo(2) = rt.Fields("EIA1_C1_A3").Value
                                reactivo(3) = rt.Fields("EIA1_C2_A1").Value
                                reactivo(4) = rt.Fields("EIA1_C2_A2").Value
                                reactivo(5) = rt.Fields("EIA1_C3_A1").Value
                                reactivo(6) = rt.Fields("EIA1_C4_A1").Value
                                reactivo(7) = rt.Fields("EIA1_C4_B1").Value
                                reactivo(8) = rt.Fields("EIA1_C5_A1").Value
                                reactivo(9) = rt.Fields("EIA1_C5_B1").Value
                                reactivo(10) = rt.Fields("EIA1_C5_C1").Value
                                reactivo(11) = rt.Fields("EIA2_C1_A1").Value
                                reactivo(12) = rt.Fields("EIA2_C1_A2").Value
                                reactivo(13) = rt.Fields("EIA2_C2_A1").Value
                                reactivo(14) = rt.Fields("EIA2_C2_A2").Value
                                reactivo(15) = rt.Fields("EIA2_C2_B1").Value
                                reactivo(16) = rt.Fields("EIA2_C2_B2").Value
                                reactivo(17) = rt.Fields("EIA2_C3_A1").Value
                                reactivo(18) = rt.Fields("EIA2_C3_B1").Value
                                reactivo(19) = rt.Fields("EIA2_C3_C1").Value
                                reactivo(20) = rt.Fields("EIA2_C4_A1").Value
                            Case "3"
                                ' Grade 3 loads 20 items, reactivo(0) to reactivo(19).
                                reactivo(0) = rt.Fields("EIA1_C1_A1").Value
                                reactivo(1) = rt.Fields("EIA1_C1_A2").Value
                                reactivo(2) = rt.Fields("EIA1_C1_A3").Value
                                reactivo(3) = rt.Fields("EIA1_C2_A1").Value
                                reactivo(4) = rt.Fields("EIA1_C2_A2").Value
                                reactivo(5) = rt.Fields("EIA1_C2_B1").Value
                                reactivo(6) = rt.Fields("EIA1_C3_A1").Value
                                reactivo(7) = rt.Fields("EIA1_C3_A2").Value
                                reactivo(8) = rt.Fields("EIA1_C4_A1").Value
                                reactivo(9) = rt.Fields("EIA1_C4_A2").Value
                                reactivo(10) = rt.Fields("EIA2_C1_A1").Value
                                reactivo(11) = rt.Fields("EIA2_C1_A2").Value
                                reactivo(12) = rt.Fields("EIA2_C1_A3").Value
                                reactivo(13) = rt.Fields("EIA2_C2_A1").Value
                                reactivo(14) = rt.Fields("EIA2_C2_A2").Value
                                reactivo(15) = rt.Fields("EIA2_C3_A1").Value
                                reactivo(16) = rt.Fields("EIA2_C3_A2").Value
                                reactivo(17) = rt.Fields("EIA2_C3_A3").Value
                                reactivo(18) = rt.Fields("EIA2_C4_A1").Value
                                reactivo(19) = rt.Fields("EIA2_C4_A2").Value
                        End Select
                End Select
                ' The same redraw sequence as the fresh path runs after reactivo is filled, so the
                ' panel shows the stored answers from item 0.
                gr = 0
                Inicia_panel_reactivos()
                Genera_Reactivo(0)
                Pinta_Incisos_Guia()
                borrar_valor()
                ' Genera_Valora(0) runs last, after the panel and guide are drawn for item 0.
                Genera_Valora(0)
            End If
        End If

        ' The recordset is closed on every path, even when no row matched, and rt is cleared so
        ' the next selection opens a new one.
        rt.Close()
        rt = Nothing
        ' Focus moves to the forward button, ready to step to item 2.
        Button2.Focus()
    End Sub

    ''' <summary>
    ''' Lists every student in the chosen group by ascending list number, shows the first student's
    ''' name and gender, and rebuilds ComboBox2 from those numbers.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The guard tests ComboBox2, not ComboBox1, so the group list is only rebuilt once a list
        ' number has been entered.
        If ComboBox2.Text = "" Then Exit Sub
        rx = Nothing
        rx = New ADODB.Recordset
        ' Unlike the single-student query, this one has no NLISTA filter and sorts by NLISTA, so
        ' the first row is the lowest list number. The static cursor gives RecordCount and allows
        ' MoveFirst after the loop.
        rx.Open("Select * From Alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and NIVEL = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and grupo = '" & Replace(ComboBox1.Text, "'", "''") & "' order by NLISTA ASC", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim rw As Integer
        rw = rx.RecordCount
        If rw <> 0 Then
            rx.MoveFirst()
            Label9.Text = rx.Fields("ALUMNO").Value
            Label10.Text = rx.Fields("GENERO").Value
            ' Old list numbers are cleared first, so numbers from a previous group do not stay in
            ' the list.
            ComboBox2.Items.Clear()
            While Not rx.EOF
                ComboBox2.Items.Add(rx.Fields("NLISTA").Value)
                rx.MoveNext()
            End While
            ' The loop leaves the cursor at EOF, where reading a field would fail, so it returns
            ' to the first row.
            rx.MoveFirst()
            ' With the rows sorted ascending, this puts the smallest list number in the box, e.g.
            ' 1 when the group's numbers are 1, 2, 3.
            ComboBox2.Text = rx.Fields("NLISTA").Value
        End If
        ' As in the other handler, rx is closed and cleared on every path.
        rx.Close()
        rx = Nothing
    End Sub

    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click

    End Sub

    ''' <summary>
    ''' Hovering over PictureBox19 swaps it for PictureBox20 by flipping their visibility.
    ''' </summary>
    Private Sub PictureBox19_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseMove
        PictureBox20.Visible = True
        PictureBox19.Visible = False
    End Sub


    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click

    End Sub

    ''' <summary>
    ''' Pressing on PictureBox20 swaps in PictureBox21 the same way.
    ''' </summary>
    Private Sub PictureBox20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseDown
        PictureBox21.Visible = True
        PictureBox20.Visible = False
    End Sub


End Class

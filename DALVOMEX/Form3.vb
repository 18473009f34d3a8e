''' <summary>
''' Level and grade screen, between the school screen (Form2) and the grade menu (Form4). The level
''' comes from Form2 in datos(7) and is asked here only when it is unknown. It sets datos(5), the
''' grade, and datos(8), the phase: preschool 3rd is 2, primary 1st-2nd 3, 3rd-4th 4, 5th-6th 5,
''' secondary 6.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' As in Form2, escapar is True from Load until the continue button clears it, so any other way
    ''' of closing this form ends the whole program.
    ''' </summary>
    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If escapar = True Then
            db.Close()
            db = Nothing
            End
        End If
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        escapar = True
        Label2.Text = datos(0) & "   " & datos(2) & "   " & datos(6)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("PREESCOLAR")
        ComboBox1.Items.Add("PRIMARIA")
        ComboBox1.Items.Add("SECUNDARIA")
        ComboBox1.Text = datos(7)
        ComboBox1.Enabled = (ComboBox1.Text = "")
        Llena_Grados()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Llena_Grados()
    End Sub

    ''' <summary>
    ''' Preschool is evaluated only in 3rd grade, primary in 1st to 6th and secondary in 1st to 3rd.
    ''' </summary>
    Private Sub Llena_Grados()
        ComboBox2.Items.Clear()
        Select Case ComboBox1.Text
            Case "PREESCOLAR"
                ComboBox2.Items.Add("3")
            Case "PRIMARIA"
                For g As Integer = 1 To 6
                    ComboBox2.Items.Add(CStr(g))
                Next
            Case "SECUNDARIA"
                For g As Integer = 1 To 3
                    ComboBox2.Items.Add(CStr(g))
                Next
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("¡ DEBE SELECCIONAR EL NIVEL EDUCATIVO !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If
        If ComboBox2.Text = "" Then
            MsgBox("¡ DEBE SELECCIONAR EL GRADO !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If
        datos(7) = ComboBox1.Text
        datos(5) = ComboBox2.Text
        Select Case datos(7)
            Case "PREESCOLAR"
                datos(8) = "2"
            Case "PRIMARIA"
                datos(8) = CStr((CInt(datos(5)) + 1) \ 2 + 2)
            Case "SECUNDARIA"
                datos(8) = "6"
        End Select
        escapar = False
        Me.Close()
        Form4.Show()
    End Sub
End Class

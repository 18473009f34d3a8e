' Implements the keyboard, window dragging and question navigation of a quiz form that is moved by
' dragging Panel4 or Panel5. Those panels share the drag state valor_move, moux and mouy. Keys 0
' to 3 store an answer in reactivo for the current index gr and then advance with boton_siguiente
' until gr reaches the last index tr. boton_siguiente and boton_anterior move gr, redraw the
' question and enable or disable the forward and back buttons at each end.
Imports System.Drawing.Drawing2D
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
    ''' <summary>
    ''' Remembers where the cursor sits inside the form, so dragging keeps that offset. For example,
    ''' the cursor at X=500 over a form with Left=300 gives moux=200.
    ''' </summary>
    Private Sub Panel5_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel5.MouseDown
        valor_move = True
        moux = Windows.Forms.Cursor.Position.X - Me.Left
        mouy = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Moves the form only while a drag is active. With moux=200 and the cursor at X=650, Left
    ''' becomes 450.
    ''' </summary>
    Private Sub Panel5_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel5.MouseMove
        If valor_move Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mouy
            Me.Left = Windows.Forms.Cursor.Position.X - moux
        End If
    End Sub

    ''' <summary>
    ''' Clears the flag so that later mouse moves no longer move the form.
    ''' </summary>
    Private Sub Panel5_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel5.MouseUp
        valor_move = False
    End Sub
    ''' <summary>
    ''' Uses the same drag logic and fields as Panel5, so either panel can drag the window.
    ''' </summary>
    Private Sub Panel4_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel4.MouseDown
        valor_move = True
        moux = Windows.Forms.Cursor.Position.X - Me.Left
        mouy = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel4_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel4.MouseMove
        If valor_move Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mouy
            Me.Left = Windows.Forms.Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel4_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel4.MouseUp
        valor_move = False
    End Sub
    ''' <summary>
    ''' Characters 48 to 51 are the digits '0' to '3'. Codes 52 and 54 match but do nothing, and
    ''' other keys are ignored.
    ''' </summary>
    Private Sub Form14_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case Chr(48)
                boton_0()
            Case Chr(49)
                boton_1()
            Case Chr(50)
                boton_2()
            Case Chr(51)
                boton_3()
            Case Chr(52)
            Case Chr(54)
        End Select
    End Sub

    ''' <summary>
    ''' Stores the answer for question gr. On the last question it also highlights the option image
    ''' and stays, so gr never moves past tr.
    ''' </summary>
    Sub boton_0()
        borrar_valor()
        If gr = tr Then
            PictureBox7.Image = My.Resources.btnop1op
        Else
        End If
        reactivo(gr) = "0"
        Pinta_Incisos("0")
        If gr = tr Then Exit Sub
        boton_siguiente()
    End Sub
    Sub boton_1()
        borrar_valor()
        If gr = tr Then
            PictureBox10.Image = My.Resources.btnop2op
        Else
        End If
        reactivo(gr) = "1"
        Pinta_Incisos("1")
        If gr = tr Then Exit Sub
        boton_siguiente()
    End Sub
    Sub boton_2()
        borrar_valor()
        If gr = tr Then
            PictureBox13.Image = My.Resources.btnop3op
        Else
        End If
        reactivo(gr) = "2"
        Pinta_Incisos("2")
        If gr = tr Then Exit Sub
        boton_siguiente()
    End Sub
    Sub boton_3()
        borrar_valor()
        If gr = tr Then
            PictureBox16.Image = My.Resources.btnop4op
        Else
        End If
        reactivo(gr) = "3"
        Pinta_Incisos("3")
        If gr = tr Then Exit Sub
        boton_siguiente()
    End Sub

    ''' <summary>
    ''' Advances one question. For example, gr=2 and tr=9 becomes gr=3 and the label reads "4 DE
    ''' 10". The forward button is disabled once gr equals tr.
    ''' </summary>
    Sub boton_siguiente()
        Button1.BackColor = Color.Chocolate
        Button1.BackgroundImage = My.Resources.btnatras
        Button1.Enabled = True
        gr = gr + 1
        Label8.Text = (gr + 1) & " DE " & (tr + 1)
        Genera_Reactivo(gr)
        Genera_Valora(gr)
        Pinta_Incisos_Guia()
        If gr = tr Then
            Button2.BackColor = Color.Gray
            Button2.BackgroundImage = My.Resources.btnadelanteinhabil
            Button2.Enabled = False
        Else
        End If
    End Sub

    ''' <summary>
    ''' Steps back one question and disables the back button at gr=0, so gr never goes below zero
    ''' through this button.
    ''' </summary>
    Sub boton_anterior()
        Button2.BackColor = Color.Chocolate
        Button2.BackgroundImage = My.Resources.btnadelante
        Button2.Enabled = True
        gr = gr - 1
        Label8.Text = (gr + 1) & " DE " & (tr + 1)
        Genera_Reactivo(gr)
        Genera_Valora(gr)
        Pinta_Incisos_Guia()
        If gr = 0 Then
            Button1.BackColor = Color.Gray
            Button1.BackgroundImage = My.Resources.btnatrasinhabil
            Button1.Enabled = False
        Else
        End If
    End Sub
End Class

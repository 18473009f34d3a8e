' Handles a back button, hover and press image swaps, window dragging by three panels, and the
' scoring that turns weighted answers into a level label. Dragging shares the valor_move flag and
' the moux and mouy offsets across all three panels: a panel's MouseDown sets them, its MouseMove
' reads them and its MouseUp clears the flag. Obtiene_Nivel fills reactivoF from reactivo and
' peso_reactivo, sums a subset chosen by datos(8), datos(5) and the requested field, maps that sum
' to a label, then empties reactivoF.
Imports System.Data.OleDb

Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Dim cont As String
        ' Joins every reactivo entry with a trailing comma, so {"1","0","2"} shows as "1,0,2,";
        ' cont starts as Nothing, which VB concatenates as an empty string.
        For ik = 0 To UBound(reactivo)
            cont = cont & reactivo(ik) & ","
        Next
        MsgBox(cont)
    End Sub


    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click

    End Sub

    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove

    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        ' Swaps in PictureBox12 while the button is held, giving a pressed look until MouseUp
        ' restores PictureBox3.
        PictureBox12.Visible = True
        PictureBox3.Visible = False
    End Sub

    Private Sub PictureBox3_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseUp
        ' Clears escapar, restores the unpressed image, closes this form and opens the next one.
        escapar = False
        PictureBox12.Visible = False
        PictureBox3.Visible = True
        Me.Close()
        ' entrada selects the destination: the value 2 opens Form15, and any other value opens
        ' Form4.
        If entrada = 2 Then
            Form15.Show()
        Else
            Form4.Show()
        End If
    End Sub

    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        ' Hovering over PictureBox2 replaces it with PictureBox3, the image that takes the press
        ' and release events.
        PictureBox3.Visible = True
        PictureBox2.Visible = False
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

    End Sub

    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        ' Hovering over PictureBox5 replaces it with PictureBox6.
        PictureBox6.Visible = True
        PictureBox5.Visible = False
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown
        valor_move = True

        ' Stores the cursor's offset from the form's top-left corner. For example, with Left at
        ' 100 and the cursor at X 130, moux becomes 30.
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel2_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel2.MouseDown
        valor_move = True

        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel3_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel3.MouseDown
        valor_move = True

        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove
        If valor_move = True Then

            ' Moves the form so the stored offset is kept. Continuing the example, a cursor at X
            ' 200 sets Left to 170, so the window follows the pointer until MouseUp clears
            ' valor_move.
            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel1_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel1.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel2_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel2.MouseMove
        If valor_move = True Then

            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel2_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel2.MouseUp
        valor_move = False
    End Sub

    Private Sub Panel3_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel3.MouseMove
        If valor_move = True Then

            Me.Top = Cursor.Position.Y - mouy
            Me.Left = Cursor.Position.X - moux
        End If
    End Sub

    Private Sub Panel3_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel3.MouseUp
        valor_move = False
    End Sub
    ''' <summary>
    ''' Returns "AD", "EPD", "RA" or "SE" for campofor ("LEN", "SPC", "ENS" or "HYC"). An unmatched
    ''' campofor or datos(8) leaves res at 0 and yields "SE".
    ''' </summary>
    Function Obtiene_Nivel(ByVal campofor As String) As String
        Dim valor As String
        Dim res As Single

        For i = 0 To UBound(reactivo)
            ' Each answer is scaled by its weight. An answer of 3 with weight 2 stores 6. Val
            ' turns a non-numeric weight into 0.
            reactivoF(i) = CDbl(reactivo(i)) * Val(peso_reactivo(i))


        Next


        ' datos(8) picks which answer indices belong to each field. Code "6" also branches on
        ' datos(5), with "1" and "2" sharing one layout and every other value using a second
        ' layout.
        Select Case datos(8)
            Case "2"
                Select Case campofor
                    Case "LEN"
                        res = Val(reactivoF(0)) + Val(reactivoF(2)) + Val(reactivoF(4)) + Val(reactivoF(7)) + Val(reactivoF(9))
                    Case "SPC"
                        res = Val(reactivoF(3)) + Val(reactivoF(6))
                    Case "ENS"
                        res = Val(reactivoF(5)) + Val(reactivoF(8))
                    Case "HYC"
                        res = Val(reactivoF(1)) + Val(reactivoF(10))
                End Select
            Case "3"
                Select Case campofor
                    Case "LEN"
                        ' Worked case for code "3": reactivoF(0)=6 and reactivoF(7)=12 give res
                        ' 18, which maps to "AD".
                        res = Val(reactivoF(0)) + Val(reactivoF(7))
                    Case "SPC"
                        res = Val(reactivoF(1)) + Val(reactivoF(2)) + Val(reactivoF(6))
                    Case "ENS"
                        res = Val(reactivoF(3)) + Val(reactivoF(5)) + Val(reactivoF(8))
                    Case "HYC"
                        res = Val(reactivoF(4)) + Val(reactivoF(9))
                End Select
            Case "4"
                Select Case campofor
                    Case "LEN"
                        ' Codes "4", "5" and "6" reach index 25, so the sums assume reactivoF is
                        ' large enough for every index named here.
                        res = Val(reactivoF(11)) + Val(reactivoF(12)) + Val(reactivoF(13)) + Val(reactivoF(23)) + Val(reactivoF(24)) + Val(reactivoF(25))
                    Case "SPC"
                        res = Val(reactivoF(0)) + Val(reactivoF(1)) + Val(reactivoF(2)) + Val(reactivoF(3)) + Val(reactivoF(4)) + Val(reactivoF(14)) + Val(reactivoF(15)) + Val(reactivoF(21)) + Val(reactivoF(22))
                    Case "ENS"
                        res = Val(reactivoF(5)) + Val(reactivoF(6)) + Val(reactivoF(7)) + Val(reactivoF(8)) + Val(reactivoF(16))
                    Case "HYC"
                        res = Val(reactivoF(9)) + Val(reactivoF(10)) + Val(reactivoF(17)) + Val(reactivoF(18)) + Val(reactivoF(19)) + Val(reactivoF(20))
                End Select
            Case "5"
                Select Case campofor
                    Case "LEN"
                        res = Val(reactivoF(8)) + Val(reactivoF(9)) + Val(reactivoF(19)) + Val(reactivoF(20)) + Val(reactivoF(21)) + Val(reactivoF(22))
                    Case "SPC"
                        res = Val(reactivoF(6)) + Val(reactivoF(7)) + Val(reactivoF(10)) + Val(reactivoF(11)) + Val(reactivoF(12)) + Val(reactivoF(13)) + Val(reactivoF(14))
                    Case "ENS"
                        res = Val(reactivoF(3)) + Val(reactivoF(4)) + Val(reactivoF(5)) + Val(reactivoF(23)) + Val(reactivoF(24))
                    Case "HYC"
                        res = Val(reactivoF(0)) + Val(reactivoF(1)) + Val(reactivoF(2)) + Val(reactivoF(15)) + Val(reactivoF(16)) + Val(reactivoF(17)) + Val(reactivoF(18))
                End Select
            Case "6"
                Select Case datos(5)
                    Case "1", "2"
                        Select Case campofor
                            Case "LEN"
                                res = Val(reactivoF(5)) + Val(reactivoF(11)) + Val(reactivoF(12))
                            Case "SPC"
                                res = Val(reactivoF(0)) + Val(reactivoF(1)) + Val(reactivoF(2)) + Val(reactivoF(3)) + Val(reactivoF(4)) + Val(reactivoF(13)) + Val(reactivoF(14)) + Val(reactivoF(15)) + Val(reactivoF(16))
                            Case "ENS"
                                res = Val(reactivoF(6)) + Val(reactivoF(7)) + Val(reactivoF(17)) + Val(reactivoF(18)) + Val(reactivoF(19))
                            Case "HYC"
                                res = Val(reactivoF(8)) + Val(reactivoF(9)) + Val(reactivoF(10)) + Val(reactivoF(20))
                        End Select
                    Case Else
                        Select Case campofor
                            Case "LEN"
                                res = Val(reactivoF(0)) + Val(reactivoF(1)) + Val(reactivoF(2)) + Val(reactivoF(10)) + Val(reactivoF(11)) + Val(reactivoF(12))
                            Case "SPC"
                                res = Val(reactivoF(3)) + Val(reactivoF(4)) + Val(reactivoF(5)) + Val(reactivoF(13)) + Val(reactivoF(14))
                            Case "ENS"
                                res = Val(reactivoF(6)) + Val(reactivoF(7)) + Val(reactivoF(15)) + Val(reactivoF(16)) + Val(reactivoF(17))
                            Case "HYC"
                                res = Val(reactivoF(8)) + Val(reactivoF(9)) + Val(reactivoF(18)) + Val(reactivoF(19))
                        End Select

                End Select
        End Select




        ' Cases are tested top-down and the first match wins. A sum of exactly 16 gives "EPD", and
        ' exactly 8 gives "RA". A negative sum matches no case, so valor stays Nothing.
        Select Case res
            Case Is > 16
                valor = "AD"
            Case Is > 8
                valor = "EPD"
            Case Is > 0
                valor = "RA"
            Case Is = 0
                valor = "SE"

        End Select
        ' Empties every reactivoF slot after scoring. Each call refills the slots up to
        ' UBound(reactivo) from reactivo, and Val("") reads any slot past that bound as 0 in the
        ' next sum.
        For ie = 0 To UBound(reactivoF)
            reactivoF(ie) = ""
        Next
        Return valor

    End Function

End Class

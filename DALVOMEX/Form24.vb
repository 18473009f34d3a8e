''' <summary>
''' Chooser that Form2 opens while loading when alumnos holds more than one school and shift pair.
''' The pair picked fills Form2 as its single-pair branch does.
''' </summary>
Public Class Form24

    Private Sub Form24_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        rt = New ADODB.Recordset
        rt.Open("Select Distinct CCT,TURNO From Alumnos", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rt.EOF
            ListBox1.Items.Add(rt.Fields("CCT").Value & " - " & rt.Fields("TURNO").Value)
            rt.MoveNext()
        Loop
        rt.Close()
        rt = Nothing
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim separa() As String
        separa = Split(ListBox1.Text, " - ")
        Form2.TextBox1.Text = separa(0)
        If Form2.TextBox1.ForeColor = Color.LightGray Then
            Form2.TextBox1.ForeColor = Color.Black
        End If
        Form2.ComboBox1.Text = separa(1)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class

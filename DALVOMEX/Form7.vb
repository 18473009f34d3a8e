''' <summary>
''' Picks the workbook (archivoexcel) and the groups its sheet Hoja1 holds for this school, shift and
''' grade (gruposele), then shows Form6, which closes this form once the import succeeds.
''' </summary>
Public Class Form7

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If the dialog is cancelled, TextBox1 keeps whatever path it held before.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cmd As New ADODB.Command
        Dim n As Integer = 0
        ' Trim makes a path of only spaces count as empty.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("¡ SELECCIONE EL ARCHIVO DE EXCEL CON LA LISTA DE ESTUDIANTES !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If
        archivoexcel = TextBox1.Text
        ' Clearing gruposele stops groups from an earlier workbook from surviving. It stays
        ' Nothing when no group matches.
        gruposele = Nothing
        Try
            dbxl = New ADODB.Connection
            ' With HDR=Yes, row 1 of the sheet names the columns CCT, TURNO, GRADO and Grupo used
            ' below.
            dbxl.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & archivoexcel & ";Extended Properties= ""Excel 12.0 Xml;HDR=Yes"";")
            cmd.ActiveConnection = dbxl
            ' As in Form6, the sheet's GRADO is a number.
            cmd.CommandText = "Select Distinct Grupo From [Hoja1$] Where CCT = ? and TURNO = ? and GRADO = ? Order By Grupo"
            ' The parameters fill the "?" markers in order: CCT, then TURNO, then GRADO. Math.Max
            ' keeps the size at 1 or more when the datos value is empty.
            cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(datos(0))), datos(0)))
            cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(datos(6))), datos(6)))
            ' CDbl turns a grado of "3" into 3.0 to match a numeric cell. A non-numeric grado
            ' throws, and the catch shows the format message.
            cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , CDbl(datos(5))))
            rsxl = New ADODB.Recordset
            rsxl.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Do While Not rsxl.EOF
                ' Rows with an empty Grupo cell are skipped, so n counts only named groups.
                If Not IsDBNull(rsxl.Fields("Grupo").Value) Then
                    ReDim Preserve gruposele(n)
                    gruposele(n) = CStr(rsxl.Fields("Grupo").Value)
                    n = n + 1
                End If
                rsxl.MoveNext()
            Loop
            rsxl.Close()
            dbxl.Close()
            rsxl = Nothing : dbxl = Nothing
        Catch ex As Exception
            ' This is the provider's unspecified failure, which also covers a workbook with no
            ' sheet called Hoja1.
            If Err.Number = -2147467259 Then
                MsgBox(" ¡ LA HOJA EN EXCEL DEBE IDENTIFICARSE CON EL NOMBRE [Hoja1] !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
            Else
                MsgBox(" ¡ EL FORMATO DE LA HOJA EN EXCEL NO CUENTA CON LA ESTRUCTURA ADECUADA O BIEN EL CONTENIDO DE LA INFORMACIÓN ES INCORRECTO !" + vbNewLine + "- VERIFIQUE SU HOJA DE EXCEL", MsgBoxStyle.Critical, "INFORMACIÓN PARA EL USUARIO")
            End If
            Exit Sub
        End Try
        If n = 0 Then
            MsgBox("¡ LA HOJA DE EXCEL NO TIENE ESTUDIANTES DE ESTA CCT, TURNO Y GRADO !", MsgBoxStyle.Information, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If
        ' Form6 works from archivoexcel and gruposele, which this method has just set.
        Form6.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Import menu, the mirror of Form22. It lists the ready removable drives in dispositivos for
''' Form9, which imports the other PCs' databases and closes this menu when it is done.
''' </summary>
Public Class Form5

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim v As Integer = 0
        dispositivos = Nothing
        For Each colle As IO.DriveInfo In IO.DriveInfo.GetDrives
            If colle.DriveType = IO.DriveType.Removable AndAlso colle.IsReady Then
                ReDim Preserve dispositivos(v)
                dispositivos(v) = colle.Name
                v = v + 1
            End If
        Next
        If v = 0 Then
            MsgBox("¡ CONECTE LA USB O EL DISPOSITIVO EXTERNO PARA INICIAR LA IMPORTACIÓN E INTENTE NUEVAMENTE !", MsgBoxStyle.Critical, "NO SE RECONOCE NINGÚN DISPOSITIVO EXTERNO")
        Else
            Form9.ShowDialog()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class

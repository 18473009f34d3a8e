''' <summary>
''' Notice shown by Form6 when some of the workbook's groups already have students captured: their
''' check boxes stay disabled and they are not imported.
''' </summary>
Public Class Form8

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class

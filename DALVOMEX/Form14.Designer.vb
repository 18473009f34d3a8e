<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form14
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents PictureBox14 As PictureBox
    Friend WithEvents PictureBox13 As PictureBox
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents PictureBox16 As PictureBox
    Friend WithEvents PictureBox19 As PictureBox
    Friend WithEvents PictureBox20 As PictureBox
    Friend WithEvents PictureBox21 As PictureBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents imag31 As PictureBox
    Friend WithEvents imag30 As PictureBox
    Friend WithEvents imag29 As PictureBox
    Friend WithEvents imag28 As PictureBox
    Friend WithEvents imag27 As PictureBox
    Friend WithEvents imag26 As PictureBox
    Friend WithEvents imag25 As PictureBox
    Friend WithEvents imag24 As PictureBox
    Friend WithEvents imag23 As PictureBox
    Friend WithEvents imag22 As PictureBox
    Friend WithEvents imag21 As PictureBox
    Friend WithEvents imag20 As PictureBox
    Friend WithEvents imag19 As PictureBox
    Friend WithEvents imag18 As PictureBox
    Friend WithEvents imag17 As PictureBox
    Friend WithEvents imag16 As PictureBox
    Friend WithEvents imag15 As PictureBox
    Friend WithEvents imag14 As PictureBox
    Friend WithEvents imag13 As PictureBox
    Friend WithEvents imag12 As PictureBox
    Friend WithEvents imag11 As PictureBox
    Friend WithEvents imag10 As PictureBox
    Friend WithEvents imag9 As PictureBox
    Friend WithEvents imag8 As PictureBox
    Friend WithEvents imag7 As PictureBox
    Friend WithEvents imag6 As PictureBox
    Friend WithEvents imag5 As PictureBox
    Friend WithEvents imag4 As PictureBox
    Friend WithEvents imag3 As PictureBox
    Friend WithEvents imag2 As PictureBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents imag1 As PictureBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents Label13 As Label
End Class

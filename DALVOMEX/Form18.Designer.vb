<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form18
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Maroon
        Me.Label2.Font = New System.Drawing.Font("Montserrat", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 34)
        Me.Label2.Text = "EXPORTAR RESULTADOS A EXCEL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox1.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox1.Location = New System.Drawing.Point(20, 50)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "3° PREESCOLAR"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox2.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox2.Location = New System.Drawing.Point(155, 50)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "1° PRIMARIA"
        '
        'CheckBox3
        '
        Me.CheckBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox3.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox3.Location = New System.Drawing.Point(155, 80)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "2° PRIMARIA"
        '
        'CheckBox4
        '
        Me.CheckBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox4.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox4.Location = New System.Drawing.Point(155, 110)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "3° PRIMARIA"
        '
        'CheckBox5
        '
        Me.CheckBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox5.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox5.Location = New System.Drawing.Point(155, 140)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "4° PRIMARIA"
        '
        'CheckBox6
        '
        Me.CheckBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox6.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox6.Location = New System.Drawing.Point(155, 170)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "5° PRIMARIA"
        '
        'CheckBox7
        '
        Me.CheckBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox7.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox7.Location = New System.Drawing.Point(155, 200)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "6° PRIMARIA"
        '
        'CheckBox8
        '
        Me.CheckBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox8.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox8.Location = New System.Drawing.Point(290, 50)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "1° SECUNDARIA"
        '
        'CheckBox9
        '
        Me.CheckBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox9.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox9.Location = New System.Drawing.Point(290, 80)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "2° SECUNDARIA"
        '
        'CheckBox10
        '
        Me.CheckBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CheckBox10.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckBox10.Location = New System.Drawing.Point(290, 110)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(130, 26)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "3° SECUNDARIA"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(125, 240)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 32)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "EXPORTAR"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(0, 280)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 60)
        Me.Panel2.Visible = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Montserrat", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(10, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(400, 20)
        Me.Label14.Text = "EXPORTANDO A EXCEL..."
        Me.Label14.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.Visible = False
        '
        'Form18
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 340)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form18"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar a Excel"
        Me.ResumeLayout(False)

    End Sub
    Friend Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class

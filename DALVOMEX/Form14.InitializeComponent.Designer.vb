Partial Class Form14
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form14))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.imag31 = New System.Windows.Forms.PictureBox()
        Me.imag30 = New System.Windows.Forms.PictureBox()
        Me.imag29 = New System.Windows.Forms.PictureBox()
        Me.imag28 = New System.Windows.Forms.PictureBox()
        Me.imag27 = New System.Windows.Forms.PictureBox()
        Me.imag26 = New System.Windows.Forms.PictureBox()
        Me.imag25 = New System.Windows.Forms.PictureBox()
        Me.imag24 = New System.Windows.Forms.PictureBox()
        Me.imag23 = New System.Windows.Forms.PictureBox()
        Me.imag22 = New System.Windows.Forms.PictureBox()
        Me.imag21 = New System.Windows.Forms.PictureBox()
        Me.imag20 = New System.Windows.Forms.PictureBox()
        Me.imag19 = New System.Windows.Forms.PictureBox()
        Me.imag18 = New System.Windows.Forms.PictureBox()
        Me.imag17 = New System.Windows.Forms.PictureBox()
        Me.imag16 = New System.Windows.Forms.PictureBox()
        Me.imag15 = New System.Windows.Forms.PictureBox()
        Me.imag14 = New System.Windows.Forms.PictureBox()
        Me.imag13 = New System.Windows.Forms.PictureBox()
        Me.imag12 = New System.Windows.Forms.PictureBox()
        Me.imag11 = New System.Windows.Forms.PictureBox()
        Me.imag10 = New System.Windows.Forms.PictureBox()
        Me.imag9 = New System.Windows.Forms.PictureBox()
        Me.imag8 = New System.Windows.Forms.PictureBox()
        Me.imag7 = New System.Windows.Forms.PictureBox()
        Me.imag6 = New System.Windows.Forms.PictureBox()
        Me.imag5 = New System.Windows.Forms.PictureBox()
        Me.imag4 = New System.Windows.Forms.PictureBox()
        Me.imag3 = New System.Windows.Forms.PictureBox()
        Me.imag2 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.imag1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imag1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Montserrat SemiBold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(306, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(244, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Clave Consigna"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(871, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 23)
        Me.Label3.TabIndex = 651
        Me.Label3.Text = "Turno"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(654, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 23)
        Me.Label2.TabIndex = 650
        Me.Label2.Text = "CCT"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(654, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(373, 22)
        Me.Label4.TabIndex = 652
        Me.Label4.Text = "Nombre de la Escuela"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(620, 246)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 20)
        Me.Label5.TabIndex = 653
        Me.Label5.Text = "Nivel"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(797, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 23)
        Me.Label6.TabIndex = 654
        Me.Label6.Text = "Grado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(929, 240)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(59, 23)
        Me.ComboBox1.TabIndex = 656
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Montserrat", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(594, 335)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(437, 29)
        Me.Label9.TabIndex = 658
        Me.Label9.Text = "Nombre(s)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(973, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 23)
        Me.Label10.TabIndex = 659
        Me.Label10.Text = "Género"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.Black
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(662, 403)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(47, 23)
        Me.ComboBox2.TabIndex = 660
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox13.Image = Global.DALVOMEX.My.Resources.Resources.btnop2
        Me.PictureBox13.Location = New System.Drawing.Point(330, 453)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 673
        Me.PictureBox13.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = Global.DALVOMEX.My.Resources.Resources.btnop11
        Me.PictureBox10.Location = New System.Drawing.Point(224, 453)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 670
        Me.PictureBox10.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox19.Image = Global.DALVOMEX.My.Resources.Resources.Btn_Grab
        Me.PictureBox19.Location = New System.Drawing.Point(231, 542)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(113, 52)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 683
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox20.Image = Global.DALVOMEX.My.Resources.Resources.Btn_Grab2
        Me.PictureBox20.Location = New System.Drawing.Point(231, 542)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(113, 52)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 682
        Me.PictureBox20.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox21.Image = Global.DALVOMEX.My.Resources.Resources.Btn_Grab1
        Me.PictureBox21.Location = New System.Drawing.Point(231, 542)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(113, 52)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 681
        Me.PictureBox21.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox17.Image = Global.DALVOMEX.My.Resources.Resources.btnop4op
        Me.PictureBox17.Location = New System.Drawing.Point(433, 453)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 677
        Me.PictureBox17.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox16.Image = Global.DALVOMEX.My.Resources.Resources.btnop3
        Me.PictureBox16.Location = New System.Drawing.Point(433, 453)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 676
        Me.PictureBox16.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox14.Image = Global.DALVOMEX.My.Resources.Resources.btnop3op
        Me.PictureBox14.Location = New System.Drawing.Point(330, 453)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 674
        Me.PictureBox14.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Image = Global.DALVOMEX.My.Resources.Resources.btnop2op
        Me.PictureBox11.Location = New System.Drawing.Point(224, 453)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 671
        Me.PictureBox11.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = Global.DALVOMEX.My.Resources.Resources.btnop1
        Me.PictureBox7.Location = New System.Drawing.Point(121, 453)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 667
        Me.PictureBox7.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = Global.DALVOMEX.My.Resources.Resources.regresar3
        Me.PictureBox3.Location = New System.Drawing.Point(743, 533)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 666
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = Global.DALVOMEX.My.Resources.Resources.regresar2
        Me.PictureBox2.Location = New System.Drawing.Point(743, 533)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 665
        Me.PictureBox2.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Image = Global.DALVOMEX.My.Resources.Resources.regresar
        Me.PictureBox12.Location = New System.Drawing.Point(743, 533)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 664
        Me.PictureBox12.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = Global.DALVOMEX.My.Resources.Resources.salir3
        Me.PictureBox6.Location = New System.Drawing.Point(906, 533)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 663
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = Global.DALVOMEX.My.Resources.Resources.salir2
        Me.PictureBox5.Location = New System.Drawing.Point(906, 533)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 662
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = Global.DALVOMEX.My.Resources.Resources.salir1
        Me.PictureBox4.Location = New System.Drawing.Point(906, 533)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(140, 60)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 661
        Me.PictureBox4.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Image = Global.DALVOMEX.My.Resources.Resources.btnop1op
        Me.PictureBox8.Location = New System.Drawing.Point(121, 453)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 668
        Me.PictureBox8.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Montserrat", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(56, 222)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(493, 50)
        Me.Label7.TabIndex = 702
        Me.Label7.Text = "Identificación de beneficios del solar maya a la alimentación de la familia y la " &
    "comunidad"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Brown
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Montserrat SemiBold", 10.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(466, 277)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 27)
        Me.Label8.TabIndex = 785
        Me.Label8.Text = "1 de 37"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imag31
        '
        Me.imag31.BackColor = System.Drawing.Color.Transparent
        Me.imag31.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag31.Location = New System.Drawing.Point(139, 568)
        Me.imag31.Name = "imag31"
        Me.imag31.Size = New System.Drawing.Size(35, 31)
        Me.imag31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag31.TabIndex = 778
        Me.imag31.TabStop = False
        '
        'imag30
        '
        Me.imag30.BackColor = System.Drawing.Color.Transparent
        Me.imag30.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag30.Location = New System.Drawing.Point(105, 568)
        Me.imag30.Name = "imag30"
        Me.imag30.Size = New System.Drawing.Size(35, 31)
        Me.imag30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag30.TabIndex = 777
        Me.imag30.TabStop = False
        '
        'imag29
        '
        Me.imag29.BackColor = System.Drawing.Color.Transparent
        Me.imag29.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag29.Location = New System.Drawing.Point(70, 568)
        Me.imag29.Name = "imag29"
        Me.imag29.Size = New System.Drawing.Size(35, 31)
        Me.imag29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag29.TabIndex = 776
        Me.imag29.TabStop = False
        '
        'imag28
        '
        Me.imag28.BackColor = System.Drawing.Color.Transparent
        Me.imag28.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag28.Location = New System.Drawing.Point(35, 568)
        Me.imag28.Name = "imag28"
        Me.imag28.Size = New System.Drawing.Size(35, 31)
        Me.imag28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag28.TabIndex = 775
        Me.imag28.TabStop = False
        '
        'imag27
        '
        Me.imag27.BackColor = System.Drawing.Color.Transparent
        Me.imag27.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag27.Location = New System.Drawing.Point(0, 568)
        Me.imag27.Name = "imag27"
        Me.imag27.Size = New System.Drawing.Size(35, 31)
        Me.imag27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag27.TabIndex = 774
        Me.imag27.TabStop = False
        '
        'imag26
        '
        Me.imag26.BackColor = System.Drawing.Color.Transparent
        Me.imag26.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag26.Location = New System.Drawing.Point(315, 381)
        Me.imag26.Name = "imag26"
        Me.imag26.Size = New System.Drawing.Size(35, 31)
        Me.imag26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag26.TabIndex = 773
        Me.imag26.TabStop = False
        '
        'imag25
        '
        Me.imag25.BackColor = System.Drawing.Color.Transparent
        Me.imag25.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag25.Location = New System.Drawing.Point(264, 381)
        Me.imag25.Name = "imag25"
        Me.imag25.Size = New System.Drawing.Size(35, 31)
        Me.imag25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag25.TabIndex = 772
        Me.imag25.TabStop = False
        '
        'imag24
        '
        Me.imag24.BackColor = System.Drawing.Color.Transparent
        Me.imag24.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag24.Location = New System.Drawing.Point(212, 381)
        Me.imag24.Name = "imag24"
        Me.imag24.Size = New System.Drawing.Size(35, 31)
        Me.imag24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag24.TabIndex = 771
        Me.imag24.TabStop = False
        '
        'imag23
        '
        Me.imag23.BackColor = System.Drawing.Color.Transparent
        Me.imag23.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag23.Location = New System.Drawing.Point(161, 381)
        Me.imag23.Name = "imag23"
        Me.imag23.Size = New System.Drawing.Size(35, 31)
        Me.imag23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag23.TabIndex = 770
        Me.imag23.TabStop = False
        '
        'imag22
        '
        Me.imag22.BackColor = System.Drawing.Color.Transparent
        Me.imag22.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag22.Location = New System.Drawing.Point(111, 381)
        Me.imag22.Name = "imag22"
        Me.imag22.Size = New System.Drawing.Size(35, 31)
        Me.imag22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag22.TabIndex = 769
        Me.imag22.TabStop = False
        '
        'imag21
        '
        Me.imag21.BackColor = System.Drawing.Color.Transparent
        Me.imag21.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag21.Location = New System.Drawing.Point(59, 381)
        Me.imag21.Name = "imag21"
        Me.imag21.Size = New System.Drawing.Size(35, 31)
        Me.imag21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag21.TabIndex = 768
        Me.imag21.TabStop = False
        '
        'imag20
        '
        Me.imag20.BackColor = System.Drawing.Color.Transparent
        Me.imag20.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag20.Location = New System.Drawing.Point(510, 346)
        Me.imag20.Name = "imag20"
        Me.imag20.Size = New System.Drawing.Size(35, 31)
        Me.imag20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag20.TabIndex = 767
        Me.imag20.TabStop = False
        '
        'imag19
        '
        Me.imag19.BackColor = System.Drawing.Color.Transparent
        Me.imag19.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag19.Location = New System.Drawing.Point(464, 347)
        Me.imag19.Name = "imag19"
        Me.imag19.Size = New System.Drawing.Size(35, 31)
        Me.imag19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag19.TabIndex = 766
        Me.imag19.TabStop = False
        '
        'imag18
        '
        Me.imag18.BackColor = System.Drawing.Color.Transparent
        Me.imag18.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag18.Location = New System.Drawing.Point(415, 347)
        Me.imag18.Name = "imag18"
        Me.imag18.Size = New System.Drawing.Size(35, 31)
        Me.imag18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag18.TabIndex = 765
        Me.imag18.TabStop = False
        '
        'imag17
        '
        Me.imag17.BackColor = System.Drawing.Color.Transparent
        Me.imag17.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag17.Location = New System.Drawing.Point(365, 347)
        Me.imag17.Name = "imag17"
        Me.imag17.Size = New System.Drawing.Size(35, 31)
        Me.imag17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag17.TabIndex = 764
        Me.imag17.TabStop = False
        '
        'imag16
        '
        Me.imag16.BackColor = System.Drawing.Color.Transparent
        Me.imag16.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag16.Location = New System.Drawing.Point(315, 347)
        Me.imag16.Name = "imag16"
        Me.imag16.Size = New System.Drawing.Size(35, 31)
        Me.imag16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag16.TabIndex = 763
        Me.imag16.TabStop = False
        '
        'imag15
        '
        Me.imag15.BackColor = System.Drawing.Color.Transparent
        Me.imag15.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag15.Location = New System.Drawing.Point(264, 347)
        Me.imag15.Name = "imag15"
        Me.imag15.Size = New System.Drawing.Size(35, 31)
        Me.imag15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag15.TabIndex = 762
        Me.imag15.TabStop = False
        '
        'imag14
        '
        Me.imag14.BackColor = System.Drawing.Color.Transparent
        Me.imag14.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag14.Location = New System.Drawing.Point(212, 347)
        Me.imag14.Name = "imag14"
        Me.imag14.Size = New System.Drawing.Size(35, 31)
        Me.imag14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag14.TabIndex = 761
        Me.imag14.TabStop = False
        '
        'imag13
        '
        Me.imag13.BackColor = System.Drawing.Color.Transparent
        Me.imag13.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag13.Location = New System.Drawing.Point(161, 347)
        Me.imag13.Name = "imag13"
        Me.imag13.Size = New System.Drawing.Size(35, 31)
        Me.imag13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag13.TabIndex = 760
        Me.imag13.TabStop = False
        '
        'imag12
        '
        Me.imag12.BackColor = System.Drawing.Color.Transparent
        Me.imag12.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag12.Location = New System.Drawing.Point(111, 346)
        Me.imag12.Name = "imag12"
        Me.imag12.Size = New System.Drawing.Size(35, 31)
        Me.imag12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag12.TabIndex = 759
        Me.imag12.TabStop = False
        '
        'imag11
        '
        Me.imag11.BackColor = System.Drawing.Color.Transparent
        Me.imag11.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag11.Location = New System.Drawing.Point(59, 346)
        Me.imag11.Name = "imag11"
        Me.imag11.Size = New System.Drawing.Size(35, 31)
        Me.imag11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag11.TabIndex = 758
        Me.imag11.TabStop = False
        '
        'imag10
        '
        Me.imag10.BackColor = System.Drawing.Color.Transparent
        Me.imag10.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag10.Location = New System.Drawing.Point(510, 311)
        Me.imag10.Name = "imag10"
        Me.imag10.Size = New System.Drawing.Size(35, 31)
        Me.imag10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag10.TabIndex = 757
        Me.imag10.TabStop = False
        '
        'imag9
        '
        Me.imag9.BackColor = System.Drawing.Color.Transparent
        Me.imag9.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag9.Location = New System.Drawing.Point(464, 311)
        Me.imag9.Name = "imag9"
        Me.imag9.Size = New System.Drawing.Size(35, 31)
        Me.imag9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag9.TabIndex = 756
        Me.imag9.TabStop = False
        '
        'imag8
        '
        Me.imag8.BackColor = System.Drawing.Color.Transparent
        Me.imag8.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag8.Location = New System.Drawing.Point(415, 311)
        Me.imag8.Name = "imag8"
        Me.imag8.Size = New System.Drawing.Size(35, 31)
        Me.imag8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag8.TabIndex = 755
        Me.imag8.TabStop = False
        '
        'imag7
        '
        Me.imag7.BackColor = System.Drawing.Color.Transparent
        Me.imag7.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag7.Location = New System.Drawing.Point(365, 310)
        Me.imag7.Name = "imag7"
        Me.imag7.Size = New System.Drawing.Size(35, 31)
        Me.imag7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag7.TabIndex = 754
        Me.imag7.TabStop = False
        '
        'imag6
        '
        Me.imag6.BackColor = System.Drawing.Color.Transparent
        Me.imag6.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag6.Location = New System.Drawing.Point(315, 310)
        Me.imag6.Name = "imag6"
        Me.imag6.Size = New System.Drawing.Size(35, 31)
        Me.imag6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag6.TabIndex = 753
        Me.imag6.TabStop = False
        '
        'imag5
        '
        Me.imag5.BackColor = System.Drawing.Color.Transparent
        Me.imag5.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag5.Location = New System.Drawing.Point(264, 310)
        Me.imag5.Name = "imag5"
        Me.imag5.Size = New System.Drawing.Size(35, 31)
        Me.imag5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag5.TabIndex = 752
        Me.imag5.TabStop = False
        '
        'imag4
        '
        Me.imag4.BackColor = System.Drawing.Color.Transparent
        Me.imag4.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag4.Location = New System.Drawing.Point(212, 310)
        Me.imag4.Name = "imag4"
        Me.imag4.Size = New System.Drawing.Size(35, 31)
        Me.imag4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag4.TabIndex = 751
        Me.imag4.TabStop = False
        '
        'imag3
        '
        Me.imag3.BackColor = System.Drawing.Color.Transparent
        Me.imag3.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag3.Location = New System.Drawing.Point(161, 310)
        Me.imag3.Name = "imag3"
        Me.imag3.Size = New System.Drawing.Size(35, 31)
        Me.imag3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag3.TabIndex = 750
        Me.imag3.TabStop = False
        '
        'imag2
        '
        Me.imag2.BackColor = System.Drawing.Color.Transparent
        Me.imag2.Image = Global.DALVOMEX.My.Resources.Resources.a_btn
        Me.imag2.Location = New System.Drawing.Point(111, 310)
        Me.imag2.Name = "imag2"
        Me.imag2.Size = New System.Drawing.Size(35, 31)
        Me.imag2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag2.TabIndex = 749
        Me.imag2.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Chocolate
        Me.Button2.BackgroundImage = Global.DALVOMEX.My.Resources.Resources.btnadelante
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(409, 274)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 34)
        Me.Button2.TabIndex = 748
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.BackgroundImage = Global.DALVOMEX.My.Resources.Resources.btnatrasinhabil
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(136, 274)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 34)
        Me.Button1.TabIndex = 747
        Me.Button1.UseVisualStyleBackColor = False
        '
        'imag1
        '
        Me.imag1.BackColor = System.Drawing.Color.Transparent
        Me.imag1.Image = Global.DALVOMEX.My.Resources.Resources.btn_inhabil
        Me.imag1.Location = New System.Drawing.Point(59, 310)
        Me.imag1.Name = "imag1"
        Me.imag1.Size = New System.Drawing.Size(35, 31)
        Me.imag1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imag1.TabIndex = 746
        Me.imag1.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Montserrat", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(707, 454)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(219, 19)
        Me.Label11.TabIndex = 786
        Me.Label11.Text = "Matrícula"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel1.Location = New System.Drawing.Point(415, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(255, 65)
        Me.Panel1.TabIndex = 787
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel2.Location = New System.Drawing.Point(782, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(295, 21)
        Me.Panel2.TabIndex = 788
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel3.Location = New System.Drawing.Point(1, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(297, 17)
        Me.Panel3.TabIndex = 789
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Montserrat SemiBold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(51, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(253, 44)
        Me.Label12.TabIndex = 801
        Me.Label12.Text = "ÉTICA, NATURALEZA Y SOCIEDADES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel4.Location = New System.Drawing.Point(0, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(27, 89)
        Me.Panel4.TabIndex = 802
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel5.Location = New System.Drawing.Point(1058, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(21, 88)
        Me.Panel5.TabIndex = 803
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.DALVOMEX.My.Resources.Resources.mouse_img_tr
        Me.PictureBox1.Location = New System.Drawing.Point(108, 506)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 804
        Me.PictureBox1.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = Global.DALVOMEX.My.Resources.Resources.teclado_img_tr
        Me.PictureBox9.Location = New System.Drawing.Point(451, 506)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(41, 30)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 805
        Me.PictureBox9.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(51, 503)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(503, 30)
        Me.Label13.TabIndex = 806
        Me.Label13.Text = "Podrá utilizar el Ratón o el Teclado Numérico "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DALVOMEX.My.Resources.Resources.Consignas_08_08_24
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1080, 600)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.imag31)
        Me.Controls.Add(Me.imag30)
        Me.Controls.Add(Me.imag29)
        Me.Controls.Add(Me.imag28)
        Me.Controls.Add(Me.imag27)
        Me.Controls.Add(Me.imag26)
        Me.Controls.Add(Me.imag25)
        Me.Controls.Add(Me.imag24)
        Me.Controls.Add(Me.imag23)
        Me.Controls.Add(Me.imag22)
        Me.Controls.Add(Me.imag21)
        Me.Controls.Add(Me.imag20)
        Me.Controls.Add(Me.imag19)
        Me.Controls.Add(Me.imag18)
        Me.Controls.Add(Me.imag17)
        Me.Controls.Add(Me.imag16)
        Me.Controls.Add(Me.imag15)
        Me.Controls.Add(Me.imag14)
        Me.Controls.Add(Me.imag13)
        Me.Controls.Add(Me.imag12)
        Me.Controls.Add(Me.imag11)
        Me.Controls.Add(Me.imag10)
        Me.Controls.Add(Me.imag9)
        Me.Controls.Add(Me.imag8)
        Me.Controls.Add(Me.imag7)
        Me.Controls.Add(Me.imag6)
        Me.Controls.Add(Me.imag5)
        Me.Controls.Add(Me.imag4)
        Me.Controls.Add(Me.imag3)
        Me.Controls.Add(Me.imag2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.imag1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label13)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Captura - Resultados"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imag1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

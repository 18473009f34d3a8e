Module Module1
    Public rzx As ADODB.Recordset               'recordset para regresar los grados de estudio
    Public torden As Integer                    'variable para identificar si el reporte es generado por orden
    Public valor_move As Boolean
    Public moux As Integer
    Public mouy As Integer
    Public cg As ADODB.Recordset
    Public cnt As conteosgrado
    Public cnti As conteosgradoi
    Public dbxl As ADODB.Connection
    Public rsxl As ADODB.Recordset
    Public gruposele() As String
    Public archivoexcel As String
    Public Nivel As String
    Public f15 As Form15
    Public f20 As Form20
    Public f17 As Form17
    Public bee As Boolean
    Public ctexcel1 As Integer
    Public ctexcel2 As Integer
    Public ctexcel3 As Integer                  '//////////declaración de variables para importar diferentes formatos de calificaciones
    Public ctexcel4 As Integer
    Public ctexcel5 As Integer
    Public ctexcel6 As Integer
    Public ctexcel7 As Integer
    Public ctexcel8 As Integer
    Public ctexcel9 As Integer
    Public ctexcel10 As Integer
    Public rsx As ADODB.Recordset                          'recordset para la integracion de mas escuelas 03/febrero/2011
    Public rb As ADODB.Recordset
    Public avisorub As Boolean      '////   bandera para avisar que se va a exportar
    Public tipor As Integer
    Public bandera1 As Boolean
    Public jd As Boolean
    Public escapar As Boolean
    Public FORMULALEC As String
    Public FORMULAMAT As String
    Public FORMULAEXT As String
    Public integrar As Integer

    Public db As ADODB.Connection
    Public dbt As ADODB.Connection
    Public dbx As ADODB.Connection
    Public dbz As ADODB.Connection                          'agregada para abrir plantel destino 100409
    Public rs As ADODB.Recordset
    Public rt As ADODB.Recordset
    Public rx As ADODB.Recordset
    Public rv As ADODB.Recordset
    Public rh As ADODB.Recordset
    Public rj As ADODB.Recordset
    Public rz As ADODB.Recordset
    Public rm As ADODB.Recordset
    ''' <summary>
    ''' The data folder: bd24.25.1.mdb, its backups and the results. The start sets it from CarpetaDatos.
    ''' </summary>
    Public ruta As String = "C:\SiCRER.24_25.SEPT\"
    Public datos(8) As String
    Public Desc_Campo(3) As String
    Public numpc() As Integer
    Public entrada As Integer
    Public SELGRUPO As String
    'opcion de orden numerica y alfabetica
    Public sqlorder As String
    'cuando se van a importar calificaciones el numero es 1
    Public NREPORTE As Integer
    Public dispositivos() As String
    Public carpeta_exportar As String
    Public r_dispositivo As String
    Public entrada_dispositivo As Boolean
    Public ubicreporte As String = "C:\SiCRER.24_25.SEPT\REPORTES\"

    'arreglos para reportes de totalidad
    Public carpetasimportacion() As String
    Public totalexameneslyc As Integer
    Public totalexamenesmat As Integer
    Public totalexamenesfcye As Integer
    Public totalporcarpeta() As String
    Public exameneslyctot() As String
    Public examenesmattot() As String
    Public examenesfcyetot() As String
    Public totalpersonas As Integer
    Public datosa As datos_alumno
    'recuperar los datos predeterminados por el dispositivo
    Public Structure datos_alumno
        Public grupo As String
        Public apellido1 As String
        Public apellido2 As String
        Public nombres As String
        Public lista As String
        Public respuestas As String
        Public pc As String
    End Structure

    Public Structure conteosgrado
        Dim ct3prees As Integer         ' variable para almacenar el numero total por grado escolar 3 preescolar
        Dim ct1prim As Integer         ' variable para almacenar el numero total por grado escolar 1 primaria
        Dim ct2prim As Integer   'pasa a la 2da variable
        Dim ct3prim As Integer   ' pasa a la 3r variable
        Dim ct4prim As Integer         ' variable para almacenar el numero total por grado escolar 4 primaria
        Dim ct5prim As Integer   'pasa a la 4rta variable
        Dim ct6prim As Integer ' pasa a la 5ta variable
        Dim ct1sec As Integer
        Dim ct2sec As Integer
        Dim ct3sec As Integer
    End Structure                          'estructura para almacenar la cantidad de escuelas-grupo-gradosescolares

    Public Structure conteosgradoi
        Dim ct3preesi As Integer         'variable para almacenar el numero total por grado escolar 3 preescolar
        Dim ct1primi As Integer         'variable para almacenar el la cantidad de escuelas incompletas primaria
        Dim ct2primi As Integer
        Dim ct3primi As Integer
        Dim ct4primi As Integer
        Dim ct5primi As Integer
        Dim ct6primi As Integer
        Dim ct1seci As Integer
        Dim ct2seci As Integer
        Dim ct3seci As Integer
    End Structure    'estructura para almacenar la cantidad de escuelas incompletas-grupo-gradosescolares

    Public Sub Activa_Botones()
        'SI EXISTEN ALUMNOS PARA INTEGRAR (QUE EL CAMPO PLEN YA NO SE ENCUENTRE NULO) NO DEBE DE DEAPARECER EL BOTON DE INTEGRAR
        Dim verifica As Boolean
        Dim i As Integer
        ' All three buttons are shown first and then hidden only as the checks pass, so a group
        ' with no students always leaves all three visible.
        With Form4
            With .PictureBox18
                .Visible = True
            End With
            With .PictureBox22
                .Visible = True
            End With
            With .PictureBox26
                .Visible = True
            End With
        End With
        rz = New ADODB.Recordset
        ' Every quote in the datos values is doubled so the value stays inside its SQL literal.
        ' datos(0) is the cct, datos(5) the grado, datos(6) the turno and datos(7) the nivel.
        rz.Open("Select * From alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and Nivel = '" & Replace(datos(7), "'", "''") & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The static cursor makes RecordCount give the real row count. A
        ' forward-only cursor would report -1 and be treated as "students exist".
        i = rz.RecordCount
        If i = 0 Then
            rz.Close()
            rh = Nothing
        Else 'if existe el alumno buscado
            Form4.PictureBox18.Visible = False
            rz.Close()
            rz = Nothing
            ' The grade buttons are hidden only when every student of the group has PLEN filled.
            ' One student with a null PLEN keeps them visible.
            verifica = verifica_calif()
            If verifica = True Then
                Form4.PictureBox22.Visible = False
                Form4.PictureBox26.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the group has no student with PLEN null. This includes an empty group, but
    ''' Activa_Botones only calls it when the group has students.
    ''' </summary>
    Public Function verifica_calif() As Boolean
        rx = New ADODB.Recordset
        rx.Open("Select * From alumnos where cct = '" & Replace(datos(0), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "' and nivel = '" & Replace(datos(7), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and PLEN IS NULL", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim resultado As Boolean
        Dim i As Integer
        i = rx.RecordCount
        If i = 0 Then
            resultado = True
        Else
            resultado = False
        End If
        rx.Close()
        rx = Nothing
        Return resultado
    End Function

    ''' <summary>
    ''' Rebuilds graficas.dbf and alumnos.dbf by copying their rows into a copy of gra.dbf and
    ''' alum.dbf. Rows the dBASE driver flags as deleted are not selected, so the rebuilt table
    ''' leaves them out.
    ''' </summary>
    Public Sub pack_dbf()
        Dim db As ADODB.Connection
        db = New ADODB.Connection
        db.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ";Extended Properties=dBASE IV;")
        ' The copy is taken before the insert so gra.dbf can be restored as it was once the insert
        ' has filled it. CopyFile throws if tmp.dbf already exists.
        My.Computer.FileSystem.CopyFile("C:\SiCRER.24_25.SEPT\gra.dbf", "C:\SiCRER.24_25.SEPT\tmp.dbf")
        db.Execute("insert into gra.dbf select * from graficas.dbf")
        My.Computer.FileSystem.DeleteFile("C:\SiCRER.24_25.SEPT\graficas.dbf")
        ' The steps are not undone on failure. An exception here leaves graficas.dbf deleted and
        ' the filled copy still named gra.dbf.
        My.Computer.FileSystem.RenameFile("C:\SiCRER.24_25.SEPT\gra.dbf", "graficas.dbf")
        My.Computer.FileSystem.RenameFile("C:\SiCRER.24_25.SEPT\tmp.dbf", "gra.dbf")

        My.Computer.FileSystem.CopyFile("C:\SiCRER.24_25.SEPT\alum.dbf", "C:\SiCRER.24_25.SEPT\tmp.dbf")
        db.Execute("insert into alum.dbf select * from alumnos.dbf")
        My.Computer.FileSystem.DeleteFile("C:\SiCRER.24_25.SEPT\alumnos.dbf")
        My.Computer.FileSystem.RenameFile("C:\SiCRER.24_25.SEPT\alum.dbf", "alumnos.dbf")
        My.Computer.FileSystem.RenameFile("C:\SiCRER.24_25.SEPT\tmp.dbf", "alum.dbf")
        db.Close()
        db = Nothing
    End Sub
    Public Sub compacta_base()

    End Sub
    Public Class clsResizeForm

        Private f_HeightRatio As Single = 0.0
        Private f_WidthRatio As Single = 0.0


        ''' <summary>
        ''' DesignerWidth and DesignerHeight must be nonzero. Calling this twice on one form scales
        ''' it twice, because Scale and the fonts work from the current sizes.
        ''' </summary>
        Public Sub ResizeForm(ByVal ObjForm As System.Windows.Forms.Form, ByVal DesignerWidth As Integer, ByVal DesignerHeight As Integer)
            Dim t_DesignerHeight, t_DesignerWidth, t_ScreenHeight, t_ScreenWidth As Integer

            t_DesignerHeight = DesignerHeight
            t_DesignerWidth = DesignerWidth
            t_ScreenHeight = Screen.PrimaryScreen.Bounds.Height
            t_ScreenWidth = Screen.PrimaryScreen.Bounds.Width

            ' Designed at 800x600 and shown on a 1024x768 screen, both ratios are 1.28. A 10 pt
            ' font becomes 12.8 pt, since fonts follow the height ratio only.
            f_HeightRatio = t_ScreenHeight / t_DesignerHeight
            f_WidthRatio = t_ScreenWidth / t_DesignerWidth

            ' Automatic scaling is turned off so the form does not rescale itself again on top of
            ' the explicit Scale call.
            ObjForm.AutoScaleMode = Windows.Forms.AutoScaleMode.None
            ObjForm.Scale(New SizeF(f_WidthRatio, f_HeightRatio))

            For Each x_Ctl As System.Windows.Forms.Control In ObjForm.Controls

                If x_Ctl.HasChildren = True Then

                    Me.ResizeControlStore(x_Ctl)

                Else

                    ' Giving a child control its own font makes it stop inheriting the parent's
                    ' font. Scaling the parent's font afterwards then does not scale the child a
                    ' second time.
                    x_Ctl.Font = New Font(x_Ctl.Font.FontFamily, x_Ctl.Font.Size * f_HeightRatio, x_Ctl.Font.Style, x_Ctl.Font.Unit, CByte(0))

                End If

            Next

            ' The form's font is set last for the same reason. If it were set first, the children
            ' would inherit the scaled size and then be scaled again.
            ObjForm.Font = New Font(ObjForm.Font.FontFamily, ObjForm.Font.Size * f_HeightRatio, ObjForm.Font.Style, ObjForm.Font.Unit, CByte(0))

        End Sub

        ''' <summary>
        ''' Goes down through nested containers. Each container's children get their fonts before
        ''' the container's own font changes.
        ''' </summary>
        Private Sub ResizeControlStore(ByVal objCtl As System.Windows.Forms.Control)

            If objCtl.HasChildren = True Then

                For Each x_Ctl As System.Windows.Forms.Control In objCtl.Controls

                    If x_Ctl.HasChildren = True Then

                        Me.ResizeControlStore(x_Ctl)

                    Else

                        x_Ctl.Font = New Font(x_Ctl.Font.FontFamily, x_Ctl.Font.Size * f_HeightRatio, x_Ctl.Font.Style, x_Ctl.Font.Unit, CByte(0))

                    End If

                Next

                objCtl.Font = New Font(objCtl.Font.FontFamily, objCtl.Font.Size * f_HeightRatio, objCtl.Font.Style, objCtl.Font.Unit, CByte(0))

            Else

                objCtl.Font = New Font(objCtl.Font.FontFamily, objCtl.Font.Size * f_HeightRatio, objCtl.Font.Style, objCtl.Font.Unit, CByte(0))

            End If

        End Sub

    End Class
    ''' <summary>
    ''' The lines of the count summaries (Form19, Form26, Form27): students per level and grade.
    ''' </summary>
    Public Function Conteos_Texto(ByVal ParamArray n() As Integer) As String
        Dim grados() As String = {"3° PREESCOLAR", "1° PRIMARIA", "2° PRIMARIA", "3° PRIMARIA", "4° PRIMARIA", "5° PRIMARIA", "6° PRIMARIA", "1° SECUNDARIA", "2° SECUNDARIA", "3° SECUNDARIA"}
        Dim texto As String = ""
        For i As Integer = 0 To 9
            texto = texto & grados(i) & ":  " & n(i) & vbNewLine
        Next
        Return texto
    End Function
End Module

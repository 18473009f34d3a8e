''' <summary>
''' Lists the external drives held in dispositivos and, once one is picked and Button1 is pressed,
''' counts the students per grade and level into the shared cnt fields. It then copies the database
''' file into a new numbered SiCRER_PC folder at the root of that drive. verificar_numeral scans the
''' drive root and supplies the next folder number, so each export lands beside earlier ones rather
''' than over them. After the copy, the form closes, tells the user where the file went and shows
''' Form26. When v is 1, the copy is repeated into another fresh folder on the same drive.
''' </summary>
Public Class Form25
    Dim separa() As String
    Dim fec As String
    Dim hor As String
    Dim x As Integer
    Dim b As Boolean
    Dim v As Integer
    Dim CARPETAS() As String
    Dim nalet As Integer
    Dim r_turno As String
    ''' <summary>
    ''' Target folder of the latest copy, always ending in "\"; it is rebuilt from the selected
    ''' drive before each copy.
    ''' </summary>
    Dim dir_previo As String

    Private Sub Form25_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ListBox1.Items.Clear()
        ' The loop runs from LBound to UBound, so every entry of dispositivos is listed whatever
        ' the array's lower bound.
        For A = LBound(dispositivos) To UBound(dispositivos)
            Me.ListBox1.Items.Add(dispositivos(A))
        Next A
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Enabling Button1 here ties the export to an entry chosen in the list, whose text
        ' Button1_Click then splits.
        Me.Button1.Enabled = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' DoEvents lets pending window messages run before the queries and the file copy hold the
        ' UI thread.
        Windows.Forms.Application.DoEvents()

        Me.Label9.BringToFront()
        Me.Label9.Visible = True

        'se hace desde la unidad virtual definida en uniadades externas del Comp
        x = 0
        separa = Split(Me.ListBox1.Text, "\")
        ' Only the text before the first "\" is kept, so an entry such as "E:\ USB" becomes the
        ' root "E:\".
        r_dispositivo = separa(0) & "\"

        ' The folder number is one past the highest already on the drive. For example, with
        ' SiCRER_PC1 and SiCRER_PC2 present this gives "E:\SiCRER_PC3\". Such a folder is normally
        ' absent, so the next lines create it.
        dir_previo = r_dispositivo & "SiCRER_PC" & verificar_numeral(r_dispositivo) & "\"

        If System.IO.Directory.Exists(dir_previo) Then
        Else
            System.IO.Directory.CreateDirectory(dir_previo)
        End If

        ' Every counter is zeroed before the queries, so each one ends up holding this run's count
        ' even when its query yields no row.
        cnt.ct3prees = 0
        cnt.ct1prim = 0
        cnt.ct2prim = 0
        cnt.ct3prim = 0
        cnt.ct4prim = 0
        cnt.ct5prim = 0
        cnt.ct6prim = 0
        cnt.ct1sec = 0
        cnt.ct2sec = 0
        cnt.ct3sec = 0

        ' Each of the nine blocks below opens its own recordset on the shared connection db,
        ' copies one Count(*) into its cnt field, then closes and drops the recordset before the
        ' next one is made.
        cg = New ADODB.RecordsetClass
        ' The static cursor is what gives RecordCount a real value. Count(*) returns
        ' one row, so the Else branch is the normal path.
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'PREESCOLAR'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num3prees As Integer = cg.RecordCount
        If num3prees = 0 Then
            cnt.ct3prees = 0
        Else
            cnt.ct3prees = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '1' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num1prim As Integer = cg.RecordCount
        If num1prim = 0 Then
            cnt.ct1prim = 0
        Else
            cnt.ct1prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '2' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num2prim As Integer = cg.RecordCount
        If num2prim = 0 Then
            cnt.ct2prim = 0
        Else
            cnt.ct2prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num3prim As Integer = cg.RecordCount
        If num3prim = 0 Then
            cnt.ct3prim = 0
        Else
            cnt.ct3prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '4' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num4prim As Integer = cg.RecordCount
        If num4prim = 0 Then
            cnt.ct4prim = 0
        Else
            cnt.ct4prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '5' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num5prim As Integer = cg.RecordCount
        If num5prim = 0 Then
            cnt.ct5prim = 0
        Else
            cnt.ct5prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '6' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num6prim As Integer = cg.RecordCount
        If num6prim = 0 Then
            cnt.ct6prim = 0
        Else
            cnt.ct6prim = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '1' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num1sec As Integer = cg.RecordCount
        If num1sec = 0 Then
            cnt.ct1sec = 0
        Else
            cnt.ct1sec = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '2' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num2sec As Integer = cg.RecordCount
        If num2sec = 0 Then
            cnt.ct2sec = 0
        Else
            cnt.ct2sec = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        cg = New ADODB.RecordsetClass
        cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim num3sec As Integer = cg.RecordCount
        If num3sec = 0 Then
            cnt.ct3sec = 0
        Else
            cnt.ct3sec = cg.Fields("conteo").Value
        End If
        cg.Close()
        cg = Nothing

        ' File.Copy is called without the overwrite flag, so it throws if the file already exists
        ' in the folder. The freshly numbered folder keeps that from happening on a normal run.
        System.IO.File.Copy(ruta & "bd24.25.1.mdb", dir_previo & "bd24.25.1.mdb")

        Me.Label9.Visible = False
        ' Closing the form does not end this handler: the message, the Form26 dialog and the
        ' Select Case below still run afterwards.
        Me.Close()

        MsgBox("¡ LA BASE DE DATOS DEL SiCRER SE HA EXPORTADO CORRECTAMENTE AL DISPOSITIVO EXTERNO !" & vbCrLf & vbCrLf & _
               "SE EXPORTÓ EN LA CARPETA: " & dir_previo & vbCrLf & vbCrLf & _
               "- AHORA PUEDE DESCONECTAR EL DISPOSITIVO EXTERNO -", MsgBoxStyle.Exclamation, "INFORMACIÓN PARA EL USUARIO")

        Form26.ShowDialog()
        ' v is a field of this form. A value of 1 repeats the export, any value above 1 only hides
        ' the label, and 0 or less does nothing.
        Select Case v
            Case 1 'selecionó la misma unidad
                x = 0

                ' The repeat uses the device picked in the list, as the first export did.
                separa = Split(Me.ListBox1.Text, "\")
                r_dispositivo = separa(0) & "\"

                ' verificar_numeral runs again, so the repeat goes into the folder after the one
                ' just written, e.g. SiCRER_PC4 after SiCRER_PC3.
                dir_previo = r_dispositivo & "SiCRER_PC" & verificar_numeral(r_dispositivo) & "\"

                If System.IO.Directory.Exists(dir_previo) Then
                Else
                    System.IO.Directory.CreateDirectory(dir_previo)
                End If

                ' This copy reads from a fixed path on C: instead of from ruta, and it appends a
                ' second "\" after dir_previo.
                System.IO.File.Copy("C:\SiCRER.24_25.SEPT\bd24.25.1.mdb", dir_previo & "\bd24.25.1.mdb")

                Me.Label9.Visible = False

                MsgBox("¡ LA BASE DE DATOS DEL SiCRER SE HA EXPORTADO CORRECTAMENTE AL DISPOSITIVO EXTERNO !" & vbCrLf & vbCrLf & _
                               "SE EXPORTÓ EN LA CARPETA: " & dir_previo & vbCrLf & vbCrLf & _
                               "- AHORA PUEDE DESCONECTAR EL DISPOSITIVO EXTERNO -", MsgBoxStyle.Exclamation, "INFORMACIÓN PARA EL USUARIO")

            Case Is > 1
                Me.Label9.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Returns the next free folder number on the drive as text. Folders are full paths from
    ''' EnumerateDirectories, and the digits after "SiCRER_PC" are taken as the number (none gives
    ''' 0). Example: with "E:\SiCRER_PC1", "E:\SiCRER_PC10" and "E:\SiCRER_PC_old" present, it
    ''' returns "11".
    ''' </summary>
    Function verificar_numeral(ByVal dispositivo As String) As String
        Dim pvx As Integer
        Dim folder As String
        Dim numerales() As Integer

        ' pvx counts the matching folders and is also the next free index in numerales.
        pvx = 0
        'obtener todas las carpetas
        For Each folder In System.IO.Directory.EnumerateDirectories(dispositivo)
            'buscar en esas carpetas
            ' InStr searches the whole path, so any directory whose path contains "SiCRER_PC"
            ' counts.
            If InStr(folder, "SiCRER_PC") >= 1 Then
                ' ReDim Preserve grows the array by one slot per match while keeping the numbers
                ' already stored.
                ReDim Preserve numerales(pvx)
                ' Adding 9, the length of "SiCRER_PC", starts the text just after its last
                ' occurrence. Val then reads the leading digits, so "SiCRER_PC12" yields 12 and
                ' "SiCRER_PC_old" yields 0.
                numerales(pvx) = Val(Mid(folder, InStrRev(folder, "SiCRER_PC") + 9))
                pvx = pvx + 1
            End If
        Next

        Select Case pvx
            Case 0 'no se ha exportado nada desde este Comp a cualquier unidad externa
                ' No match at all, including on an empty drive root, gives "1", so the first
                ' export goes to SiCRER_PC1.
                Return "1"
            Case Else 'ya hay una exportacion anterior
                ' Sorting ascending puts the highest number last, and the incremented value is
                ' converted to the returned String. For example, a drive holding only
                ' "SiCRER_PC_old" gives 0 + 1 = "1".
                Array.Sort(numerales)
                'se busca el último numeral
                Return numerales(UBound(numerales)) + 1
        End Select

    End Function

End Class

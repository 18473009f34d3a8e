''' <summary>
''' Exports the school database to a removable drive and lets the user drag the borderless form by
''' its client area. On load the form is scaled to the primary screen. Button2 scans for ready
''' removable drives. With exactly one, it makes a new numbered SiCRER_PC folder named by
''' verificar_numeral, stores student counts per grade and level in the shared cnt fields, copies
''' the .mdb file into the folder and starts Timer1. With two or more drives it opens Form25
''' instead. Timer1 then refreshes status images on Form4, and the mouse handlers share valor_move,
''' moux and mouy to move the form.
''' </summary>
Public Class Form22
    ''' <summary>
    ''' Primary screen width in pixels, set on load.
    ''' </summary>
    Dim h As Integer
    ''' <summary>
    ''' Primary screen height in pixels; it decides whether the second, fixed-size resize runs.
    ''' </summary>
    Dim a As Integer
    ''' <summary>
    ''' Pieces of the chosen drive name split on "\"; only the first piece, the drive letter part,
    ''' is used.
    ''' </summary>
    Dim separa() As String
    Dim dir_previo As String
    Dim x As Integer
    ''' <summary>
    ''' Becomes True once any removable drive reports ready, so False after the scan means nothing
    ''' usable is connected.
    ''' </summary>
    Dim b As Boolean
    ''' <summary>
    ''' Number of ready removable drives found, which is also the next free index in dispositivos.
    ''' </summary>
    Dim v As Integer
    ''' <summary>
    ''' Counts Timer1 ticks that found students; it persists between exports and is reset only when
    ''' it reaches 2.
    ''' </summary>
    Dim tiempo As Integer
    Private Sub Form22_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the shared drag flag so a stale True does not make the form follow the mouse
        ' before a MouseDown.
        valor_move = False
        h = Screen.PrimaryScreen.Bounds.Width
        a = Screen.PrimaryScreen.Bounds.Height
        Dim resize As New clsResizeForm
        resize.ResizeForm(Me, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        ' The Then branch is empty, so the fixed 1152 by 800 resize runs only on screens 600
        ' pixels high or less.
        If a > 600 Then
        Else
            resize.ResizeForm(Me, 1152, 800)
        End If

        ' Moves the form 160 pixels lower after the resize has set its geometry.
        Me.Top = Me.Top + 160
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form18.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim colle As IO.DriveInfo
        Dim disco As String
        ' Both shared arrays are cleared so entries from an earlier scan cannot remain.
        dispositivos = Nothing
        carpetasimportacion = Nothing
        v = 0
        x = 0
        b = False
        For Each colle In IO.DriveInfo.GetDrives
            If colle.DriveType = IO.DriveType.Removable Then
                ' The array is grown for every removable drive before the readiness check, while v
                ' only advances for ready ones.
                ReDim Preserve dispositivos(v)
                If colle.IsReady Then
                    b = colle.IsReady
                    disco = colle.Name
                    ' Appends the volume label in brackets, e.g. "E:\" with label USB becomes
                    ' "E:\[USB]".
                    If colle.VolumeLabel <> "" Then disco = disco + "[" & colle.VolumeLabel & "]"
                    dispositivos(v) = disco
                    v = v + 1
                End If
            End If
        Next
        ' b is True whenever v is at least 1, so the Else branch always has one or more ready
        ' drives.
        If b = False Then
            MsgBox("¡ CONECTE LA USB O EL DISPOSITIVO EXTERNO PARA INICIAR LA EXPORTACIÓN E INTENTE NUEVAMENTE !", MsgBoxStyle.Critical, "NO SE RECONOCE NINGÚN DISPOSITIVO EXTERNO")
        Else
            ' All counters are zeroed first so values from a previous export never carry over if a
            ' query fails partway.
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
            ' Only a single ready drive is exported; with several, Form25 is shown and nothing is
            ' copied.
            Select Case v
                Case = 1
                    Label1.BringToFront()
                    Label1.Visible = True
                    ' Lets Label1 repaint before the blocking queries and file copy that follow.
                    Application.DoEvents()
                    x = 0
                    ' Splitting "E:\[USB]" on "\" gives "E:" and "[USB]", so r_dispositivo becomes
                    ' "E:\" whether or not a label was appended.
                    separa = Split(dispositivos(0), "\")
                    r_dispositivo = separa(0) & "\"
                    ' The folder number is one above the highest existing SiCRER_PC number on the
                    ' drive, so each export goes to a fresh folder.
                    dir_previo = r_dispositivo & "SiCRER_PC" & verificar_numeral(r_dispositivo) & "\"
                    If Not (System.IO.Directory.Exists(dir_previo)) Then
                        System.IO.Directory.CreateDirectory(dir_previo)
                    End If
                    Dim c3pr As Integer
                    cg = New ADODB.Recordset
                    ' A Count(*) query returns one row even when nothing matches, with conteo = 0.
                    ' The static cursor gives a usable RecordCount.
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'PREESCOLAR'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c3pr = cg.RecordCount
                    If c3pr = 0 Then
                        cnt.ct3prees = 0
                    Else
                        cnt.ct3prees = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c1pr As Integer
                    cg = New ADODB.Recordset
                    ' Each block below repeats the same pattern for one grade and level, opening
                    ' and closing its own recordset and storing the result in the matching cnt
                    ' field.
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '1' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c1pr = cg.RecordCount
                    If c1pr = 0 Then
                        cnt.ct1prim = 0
                    Else
                        cnt.ct1prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c2pr As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '2' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c2pr = cg.RecordCount
                    If c2pr = 0 Then
                        cnt.ct2prim = 0
                    Else
                        cnt.ct2prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c3pri As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c3pri = cg.RecordCount
                    If c3pri = 0 Then
                        cnt.ct3prim = 0
                    Else
                        cnt.ct3prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c4pr As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '4' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c4pr = cg.RecordCount
                    If c4pr = 0 Then
                        cnt.ct4prim = 0
                    Else
                        cnt.ct4prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c5pr As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '5' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c5pr = cg.RecordCount
                    If c5pr = 0 Then
                        cnt.ct5prim = 0
                    Else
                        cnt.ct5prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c6pr As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '6' and NIVEL = 'PRIMARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c6pr = cg.RecordCount
                    If c6pr = 0 Then
                        cnt.ct6prim = 0
                    Else
                        cnt.ct6prim = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c1se As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '1' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c1se = cg.RecordCount
                    If c1se = 0 Then
                        cnt.ct1sec = 0
                    Else
                        cnt.ct1sec = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c2Se As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '2' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c2Se = cg.RecordCount
                    If c2Se = 0 Then
                        cnt.ct2sec = 0
                    Else
                        cnt.ct2sec = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    Dim c3SE As Integer
                    cg = New ADODB.Recordset
                    cg.Open("Select Count(*) as conteo from Alumnos Where Grado = '3' and NIVEL = 'SECUNDARIA'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    c3SE = cg.RecordCount
                    If c3SE = 0 Then
                        cnt.ct3sec = 0
                    Else
                        cnt.ct3sec = cg.Fields("conteo").Value
                    End If
                    cg.Close()
                    cg = Nothing
                    ' File.Copy without an overwrite flag throws if the target file exists; the
                    ' new numbered folder normally keeps it from existing.
                    System.IO.File.Copy(ruta & "bd24.25.1.mdb", dir_previo & "bd24.25.1.mdb")
                    Label1.Visible = False
                    ' Starting the timer hands the refresh of Form4's status images to
                    ' Timer1_Tick.
                    Timer1.Enabled = True
                    MsgBox("¡ LA BASE DE DATOS DEL SiCRER SE HA EXPORTADO CORRECTAMENTE AL DISPOSITIVO EXTERNO !" & vbCrLf & vbCrLf & "SE EXPORTÓ EN LA CARPETA: " & dir_previo & vbCrLf & vbCrLf & "- AHORA PUEDE DESCONECTAR EL DISPOSITIVO EXTERNO -", MsgBoxStyle.Exclamation, "INFORMACIÓN PARA EL USUARIO")
                    Form26.ShowDialog()
                Case Else
                    Form25.ShowDialog()
            End Select
        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Form22_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        ' valor_move is True only between MouseDown and MouseUp, so the form follows the cursor
        ' only while the button is held.
        If valor_move = True Then
            ' Subtracting the offset saved on MouseDown keeps the same point of the form under the
            ' cursor while dragging.
            Me.Top = (Cursor.Position.Y - mouy)
            Me.Left = (Cursor.Position.X - moux)
        End If
    End Sub

    Private Sub Form22_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        valor_move = False
    End Sub

    Private Sub Form22_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        valor_move = True
        ' Stores the cursor's distance from the form's top-left corner for MouseMove to reuse.
        moux = Cursor.Position.X - Me.Left
        mouy = Cursor.Position.Y - Me.Top
    End Sub
    ''' <summary>
    ''' Picks the next folder number on the drive. Every folder whose path contains "SiCRER_PC"
    ''' counts. The digits after "SiCRER_PC" are read as its number (none gives 0). Example:
    ''' SiCRER_PC1, SiCRER_PC10 and SiCRER_PC_old give "11".
    ''' </summary>
    Function verificar_numeral(ByVal dispositivo As String) As String
        Dim resp As String
        Dim r As String
        Dim nums() As Integer
        Dim co As Integer = 0
        ' Para cada carpeta en el directorio indicado.
        For Each r In System.IO.Directory.EnumerateDirectories(dispositivo)
            ' EnumerateDirectories returns full paths such as "E:\SiCRER_PC3", so the match runs
            ' on the whole path.
            If InStr(r, "SiCRER_PC") >= 1 Then
                ReDim Preserve nums(co)
                ' Mid from just after "SiCRER_PC" takes the folder's number, which Val reads up
                ' to the first character that is not a digit.
                nums(co) = Val(Mid(r, InStrRev(r, "SiCRER_PC") + 9))
                co = co + 1
            End If
        Next
        ' With no matching folder the first export goes to SiCRER_PC1.
        Select Case co
            Case = 0
                resp = "1"
            Case Else
                ' Sorting ascending puts the highest number at UBound; the Integer plus 1 is
                ' converted to a String on assignment.
                Array.Sort(nums)
                resp = nums(UBound(nums)) + 1
        End Select
        Return resp
    End Function
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Every control touched in this handler belongs to Form4, not to this form.
        With Form4
            .PictureBox29.Visible = True
            .Label6.Visible = True
            rh = Nothing
            rh = New ADODB.Recordset
            ' Finds students matching the cct, grado and turno in datos(0), datos(5) and datos(6),
            ' with single quotes doubled so the values stay inside the SQL literals.
            rh.Open("Select * From alumnos Where cct = '" & Replace(datos(0), "'", "''") & "' and grado = '" & Replace(datos(5), "'", "''") & "' and turno = '" & Replace(datos(6), "'", "''") & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim co As Integer = rh.RecordCount
            ' With no matching students the warning images are shown and the busy indicators
            ' hidden, but the timer is not disabled, so the query runs again on every tick.
            If co = 0 Then
                .PictureBox18.Visible = True
                .PictureBox26.Visible = True
                .PictureBox22.Visible = True
                rh.Close()
                rh = Nothing
                .PictureBox29.Visible = False
                .Label6.Visible = False
            Else
                .PictureBox18.Visible = False
                .PictureBox26.Visible = False
                .PictureBox22.Visible = False
                ' The verifica_calif result decides between hiding PictureBox22 and showing both
                ' PictureBox22 and PictureBox23.
                Dim califi As Boolean = verifica_calif()
                If califi = True Then
                    .PictureBox22.Visible = False
                Else
                    .PictureBox22.Visible = True
                    .PictureBox23.Visible = True
                End If
                rh.Close()
                rh = Nothing
                tiempo = tiempo + 1
                ' After the second tick that finds students, the busy indicators are hidden and
                ' the timer stops.
                If tiempo = 2 Then
                    tiempo = 0
                    Form4.PictureBox29.Visible = False
                    Form4.Label6.Visible = False
                    Timer1.Enabled = False
                End If
            End If
        End With
    End Sub
End Class

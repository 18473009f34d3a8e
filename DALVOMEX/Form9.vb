' Imports students from an external device into the local database and shows the device's drives
' or folders in a list. After the user picks an entry, Button1 scans the root of that drive for
' folders whose path contains "SiCRER_PC" and keeps those whose bd24.25.1.mdb has alumnos rows for
' the current CCT and TURNO (datos(0), datos(6)). Each kept database is then copied over ruta's
' BDT.mdb and opened as dbz, the source. Its alumnos, graficas and graficas2 rows for each level
' and grade are appended to ruta's bd24.25.1.mdb, opened as dbt, and the per-grade counts are
' added to cnti. The form shares its connections, recordsets and arrays with the rest of the
' program as module-level variables, so the open and close order below matters.
Imports ADODB
Imports System.IO
Public Class Form9
    Dim CARPETAS() As String
    ''' <summary>
    ''' Counts the matching folders during the scan and is then reused as the index of the import
    ''' loop.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' Parts of the selected list entry split on backslashes; only the first part, the drive, is
    ''' used.
    ''' </summary>
    Dim separa() As String
    ''' <summary>
    ''' Counts the timer ticks on which the current grade had rows; the timer stops on the second
    ''' such tick.
    ''' </summary>
    Dim tiempo As Integer
    ''' <summary>
    ''' True when, after the import, the local database still has no alumnos rows for the current
    ''' CCT, TURNO and grade (datos(5)).
    ''' </summary>
    Dim singrado As Boolean

    ''' <summary>
    ''' Resets the tick counter and lists each entry of the shared dispositivos array, between its
    ''' lower and upper bounds.
    ''' </summary>
    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tiempo = 0
        ListBox1.Items.Clear()
        For a = LBound(dispositivos, 1) To UBound(dispositivos, 1)
            ListBox1.Items.Add(dispositivos(a))
        Next
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a single-quoted SQL literal, e.g. D'A
    ''' becomes D''A; every query on this form passes user data through it.
    ''' </summary>
    Private Function TextoSql(valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        singrado = False
        Erase separa
        x = 0
        ' For an entry such as E:\DATA, separa(0) is "E:", so r_dispositivo becomes "E:\" and the
        ' scan starts at the drive root.
        separa = Split(ListBox1.Text, "\")

        r_dispositivo = separa(0) + "\"

        ' Only the immediate subfolders of the root are listed, not nested ones; InStr >= 1
        ' accepts a path with "SiCRER_PC" anywhere in it.
        For Each dir As String In IO.Directory.EnumerateDirectories(r_dispositivo)
            If InStr(dir, "SiCRER_PC") >= 1 Then
                dbx = Nothing
                dbx = New ADODB.Connection
                dbx.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & _
                             "\bd24.25.1.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
                rt = Nothing
                rt = New ADODB.Recordset
                rt.Open("Select * From alumnos where CCT = '" & TextoSql(datos(0)) & "' and TURNO = '" & TextoSql(datos(6)) & "'", dbx, _
                             ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                ' A static cursor gives a real RecordCount, so a folder is kept only if its
                ' database has at least one row for the CCT and TURNO.
                If rt.RecordCount <> 0 Then
                    ' Grows the shared array by one slot per match. The first ReDim (0) also cuts
                    ' away entries left from an earlier run, so after the scan it holds exactly x
                    ' folders, e.g. three matches give indices 0 to 2.
                    ReDim Preserve carpetasimportacion(x)
                    carpetasimportacion(x) = dir
                    x = x + 1
                End If
                rt.Close()
                rt = Nothing
                dbx.Close()
                dbx = Nothing
            End If
        Next

        If x = 0 Then
            MsgBox("¡ NO SE ENCONTRÓ NINGUNA BASE DE DATOS CON EL CCT , TURNO SELECCIONADO !" & vbNewLine & _
                       "- VERIFIQUE SU INFORMACIÓN E INTENTELO NUEVAMENTE.", vbCritical, "INFORMACIÓN PARA EL USUARIO")
            Exit Sub
        End If

        ' Lets the form process pending window messages before the wait cursor and the busy label
        ' are shown.
        System.Windows.Forms.Application.DoEvents()

        Cursor = Cursors.WaitCursor
        Label1.Visible = True
        Label1.BringToFront()
        ' The totals start at zero because Conteos_x_Pc_Importadas adds each folder's counts to
        ' them.
        cnti.ct3preesi = 0
        cnti.ct1primi = 0
        cnti.ct2primi = 0
        cnti.ct3primi = 0
        cnti.ct4primi = 0
        cnti.ct5primi = 0
        cnti.ct6primi = 0
        cnti.ct1seci = 0
        cnti.ct2seci = 0
        cnti.ct3seci = 0

        For x = LBound(carpetasimportacion) To UBound(carpetasimportacion)
            ' Each pass overwrites ruta's BDT.mdb with the next folder's database, which dbz then
            ' reads; the previous pass's connection to it is closed first.
            If dbz IsNot Nothing Then dbz.Close()
            IO.File.Copy(carpetasimportacion(x) & "\bd24.25.1.mdb", ruta & "BDT.mdb", True)
            dbt = Nothing
            dbt = New ADODB.Connection
            ' dbt is the destination, the local bd24.25.1.mdb under ruta; dbz below is the source,
            ' the copy just made.
            dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ruta + _
                         "bd24.25.1.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            dbz = Nothing
            dbz = New ADODB.Connection
            dbz.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ruta + _
                         "BDT.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            Dim plan(2) As String
            plan(0) = "PREESCOLAR"
            plan(1) = "PRIMARIA"
            plan(2) = "SECUNDARIA"
            ' Preescolar is imported only for grade 3, primaria for grades 1 to 6 and secundaria
            ' for grades 1 to 3, the same nine combinations that Conteos_x_Pc_Importadas counts.
            ' The number is the last field index copied, so 62 copies 63 fields and 11 copies 12.
            LLENA_TABLAS_BD("alumnos", 62, 3, plan(0))
            LLENA_TABLAS_BD("graficas", 11, 3, plan(0))
            LLENA_TABLAS_BD("graficas2", 11, 3, plan(0))
            For a = 1 To 6
                LLENA_TABLAS_BD("alumnos", 62, a, plan(1))
                LLENA_TABLAS_BD("graficas", 11, a, plan(1))
                LLENA_TABLAS_BD("graficas2", 11, a, plan(1))
            Next
            For b = 1 To 3
                LLENA_TABLAS_BD("alumnos", 62, b, plan(2))
                LLENA_TABLAS_BD("graficas", 11, b, plan(2))
                LLENA_TABLAS_BD("graficas2", 11, b, plan(2))
            Next
            For c = 0 To 2
                plan(c) = ""
            Next

            ' Counts are read from dbz, so each pass adds only the current folder's rows to the
            ' running totals.
            Conteos_x_Pc_Importadas()

            ' dbt is closed on every pass, but dbz stays open until the next pass or the end of
            ' the method.
            dbt.Close()
            dbt = Nothing
        Next

        rz = Nothing
        rz = New ADODB.Recordset
        ' BDT.mdb holds only the last folder copied, so the check reads the local database, which
        ' now holds the rows of every folder, for the current grade.
        rz.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & "' and grado = '" & _
                       TextoSql(datos(5)) & "'", db, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If rz.RecordCount = 0 Then
            singrado = True
        Else
            singrado = False
            rz.MoveFirst()
        End If
        rz.Close()
        rz = Nothing
        ' Closes the connection to the last folder's copy, which stayed open after the loop.
        dbz.Close()
        dbz = Nothing

        If singrado = False Then
            ' The refresh of the main screen runs from the timer only when the current grade has
            ' rows once the data is imported.
            Timer1.Enabled = True
        ElseIf singrado = True Then

        End If
        Cursor = Cursors.Default
        Label1.Visible = False
        MsgBox("¡ LA(S) BASE(S) DE DATOS DEL DISPOSITIVO EXTERNO SELECCIONADO SE HA(N) IMPORTADO CORRECTAMENTE" & _
               " AL SISTEMA EN EL CCT , TURNO SELECCIONADO !" & vbNewLine & vbNewLine & _
               "- AHORA PUEDE DESCONECTAR EL DISPOSITIVO EXTERNO -" _
               , vbExclamation, "INFORMACIÓN PARA EL USUARIO")
        ' Closing this form also closes Form5 and then opens Form27 as a modal dialog.
        Me.Close() : Form5.Close() : Form27.ShowDialog()
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The import button is enabled only once an entry has been selected.
        Button1.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends to tabla on dbt every row of the same table on dbz that matches the current CCT,
    ''' TURNO, the given grade and level. Fields are copied by position, 0 to ncampos, so both
    ''' tables must have the same column order and at least ncampos + 1 columns. Rows are added as
    ''' new records without checking whether they already exist in the destination.
    ''' </summary>
    Sub LLENA_TABLAS_BD(tabla As String, ncampos As Integer, grado As Integer, nvl As String)
        rz = Nothing
        rz = New ADODB.Recordset
        ' The integer grade is quoted like text, e.g. 3 becomes '3', matching the text comparisons
        ' used elsewhere.
        rz.Open("Select * From " & tabla & " where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                "' and grado = '" & grado & "' and NIVEL = '" & TextoSql(nvl) & "'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                ADODB.LockTypeEnum.adLockOptimistic)
        If rz.RecordCount = 0 Then
            rz.Close()
            rz = Nothing
        Else
            rz.MoveFirst()

            rx = Nothing
            rx = New ADODB.Recordset
            ' The whole destination table is opened only so that AddNew and Update can insert into
            ' it.
            rx.Open("Select * From " & tabla, dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Do While rz.EOF = False
                rx.AddNew()
                For n = 0 To ncampos
                    rx.Fields(n).Value = rz.Fields(n).Value
                Next
                rx.Update()
                rz.MoveNext()
            Loop

            rz.Close()
            rz = Nothing
            rx.Close()
            rx = Nothing
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' File.Delete does not throw when BDT.mdb is absent, so cancelling before any import is
        ' harmless.
        IO.File.Delete(ruta & "BDT.mdb")
        Close()
    End Sub
    ''' <summary>
    ''' Shows Form4's busy indicator and checks the local database for the current CCT, grade and
    ''' TURNO. With no rows it shows three markers and stops at once. With rows it hides them and
    ''' sets PictureBox22 and PictureBox23 from verifica_calif, then stops on the second such tick
    ''' and resets tiempo for the next run.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Form4.PictureBox29.Visible = True
        Form4.Label6.Visible = True
        With Form4
            rh = Nothing
            rh = New ADODB.Recordset
            rh.Open("Select * From alumnos Where cct = '" & TextoSql(datos(0)) & "' and grado = '" & TextoSql(datos(5)) & _
                    "' and turno = '" & TextoSql(datos(6)) & "'", db, _
                     ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If rh.RecordCount = 0 Then
                .PictureBox18.Visible = True
                .PictureBox26.Visible = True
                .PictureBox22.Visible = True
                rh.Close()
                rh = Nothing
                Form4.PictureBox29.Visible = False
                Form4.Label6.Visible = False
                Timer1.Enabled = False
            Else
                .PictureBox18.Visible = False
                .PictureBox26.Visible = False
                .PictureBox22.Visible = False
                Dim verifica As Boolean = verifica_calif()
                ' PictureBox23 is shown when the check fails but is not hidden when it passes.
                If verifica = True Then
                    .PictureBox22.Visible = False
                Else
                    .PictureBox22.Visible = True
                    .PictureBox23.Visible = True
                End If

                rh.Close()
                rh = Nothing
                tiempo = tiempo + 1
                If tiempo = 2 Then
                    tiempo = 0
                    Form4.PictureBox29.Visible = False
                    Form4.Label6.Visible = False
                    Timer1.Enabled = False
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Runs nine queries against dbz, one per level and grade combination imported by Button1, and
    ''' adds each result count to its own cnti total. Only alumnos is counted, not the graficas
    ''' tables.
    ''' </summary>
    Sub Conteos_x_Pc_Importadas()
        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                "' and nivel = 'PREESCOLAR' and grado = '3'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            ' Moving to the last row makes the whole result set fetched before RecordCount is
            ' read.
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct3preesi = cnti.ct3preesi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                         "' and nivel = 'PRIMARIA' and grado = '1'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                         ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct1primi = cnti.ct1primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'PRIMARIA' and grado = '2'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct2primi = cnti.ct2primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'PRIMARIA' and grado = '3'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct3primi = cnti.ct3primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'PRIMARIA' and grado = '4'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct4primi = cnti.ct4primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'PRIMARIA' and grado = '5'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct5primi = cnti.ct5primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'PRIMARIA' and grado = '6'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct6primi = cnti.ct6primi + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'SECUNDARIA' and grado = '1'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct1seci = cnti.ct1seci + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'SECUNDARIA' and grado = '2'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct2seci = cnti.ct2seci + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing

        rzx = Nothing
        rzx = New ADODB.Recordset
        rzx.Open("Select * From alumnos where cct = '" & TextoSql(datos(0)) & "' and turno = '" & TextoSql(datos(6)) & _
                 "' and nivel = 'SECUNDARIA' and grado = '3'", dbz, ADODB.CursorTypeEnum.adOpenStatic, _
                 ADODB.LockTypeEnum.adLockOptimistic)
        If rzx.RecordCount = 0 Then
        Else
            rzx.MoveFirst() : rzx.MoveLast()
            cnti.ct3seci = cnti.ct3seci + rzx.RecordCount
        End If
        rzx.Close() : rzx = Nothing
    End Sub
    ''' <summary>
    ''' Hides Form4's busy indicator however the form is closed, even if the timer has not reached
    ''' its second tick.
    ''' </summary>
    Private Sub Form9_FormClosing(sender As Object, e As FormClosingEventArgs) _
        Handles MyBase.FormClosing
        Form4.PictureBox29.Visible = False
        Form4.Label6.Visible = False
    End Sub
End Class

Imports ADODB
Partial Public Class Form18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one worksheet of results for the level in Form4.Label1 and the given Grado. It reads
    ''' the alumnos rows for the school in Form4.Label3 and the shift in Form4.Label4, then saves
    ''' the workbook under a name built from datos, regresa_turno and Grado. Row 1 holds the
    ''' headings and each student takes one row from row 2 on. The level and grade together pick the
    ''' heading set and which ctexcel counter receives the row count.
    ''' </summary>
    Sub EXPORTA_EXCEL(ByVal Grado As String)

        ' Declared against the interop _Application interface, so calls such as Workbooks,
        ' DisplayAlerts and Quit are bound at compile time through the interop assembly. It holds
        ' the single Excel instance this method starts. Every workbook and sheet object below
        ' comes from it, and it is quit only at the very end, after the workbook has been saved
        ' and closed.
        Dim objappExcel As Microsoft.Office.Interop.Excel._Application
        ' Row cursor on the sheet and, at the same time, the source of the student count. Each
        ' grade case sets it to 2 before its loop and adds one after every student, so after the
        ' loop it equals 2 plus the number of rows written. Only one case runs per call, so no
        ' case sees a value left by another case.
        Dim i As Integer

        ' Holds the workbook made by Workbooks.Add. All writes land in one of its sheets, and it
        ' is the object passed through SaveAs, Save and Close at the end, so its lifetime spans
        ' the whole method.
        Dim objlibro As Microsoft.Office.Interop.Excel._Workbook
        ' Holds the sheet that receives the headings, the student rows, the text format and the
        ' autofit calls. It is assigned twice before anything is written, first by sheet name and
        ' then from ActiveSheet, and every later call goes through the object from the second
        ' assignment.
        Dim objhoja As Microsoft.Office.Interop.Excel._Worksheet

        ' The class registered under the ProgId Excel.Application is created and stored as an
        ' Excel application interface. Whatever is registered there must expose that interface, or
        ' the assignment fails.
        ' CreateObject returns Object, and storing it in the typed variable relies on implicit
        ' narrowing, which compiles only with Option Strict Off. The instance is created hidden
        ' and is never shown here.
        objappExcel = CreateObject("Excel.Application")

        ' Workbooks.Add with no argument creates a new workbook from this hidden instance's
        ' default settings and makes it the active workbook. That is what lets the ActiveSheet
        ' lookup below resolve to one of its sheets rather than to some other open file.
        objlibro = objappExcel.Workbooks.Add

        ' Looking the sheet up by the name "Hoja1" requires the new workbook's first sheet to have
        ' that name. If the default sheet name differs, this call throws before anything is
        ' written.
        objhoja = objlibro.Sheets("Hoja1")
        ' The sheet name embeds Grado, so Grado "3" gives "RESULTADOS 3°".
        objhoja.Name = "RESULTADOS " & Grado & "°"

        ' In a freshly added workbook the active sheet is the first one, so this normally points
        ' at the sheet just renamed. Every write below goes to whichever sheet is active at this
        ' point.
        objhoja = objlibro.ActiveSheet

        ' With alerts turned off, the SaveAs at the end replaces an existing file of the same name
        ' without a prompt.
        objappExcel.DisplayAlerts = False
        ' Select acts on the window selection of the active sheet, so the sheet has to be active
        ' when this runs. The selection moves to A1 again after each heading row is written and
        ' once more just before the file is saved.
        objhoja.Columns("H:H").Select()
        ' Columns with no argument means every column, so the whole sheet is set to text, not just
        ' H. This has to come before any cell is written, because the text format applies to
        ' values entered afterwards. Codes with leading zeros and numeric-looking answers then
        ' stay exactly as read.
        objhoja.Columns.NumberFormat = "@"

        ' The level comes from Form4.Label1. A level or grade not listed below writes no headings
        ' or rows and opens no recordset in this call.
        If Form4.Label1.Text = "PREESCOLAR" Then
            ' PREESCOLAR only has grade 3; any other Grado leaves the sheet empty.
            Select Case Grado

                ' 27 columns, A to AA: 12 identification columns, 11 item columns and 4 result
                ' columns.
                Case "3"
                    ' Columns 1 to 12 carry the same twelve identification headings in every level
                    ' and grade case, so the positional reads of fields 0 to 11 land under the
                    ' same labels whichever case runs. Each assignment sets the value of the cell
                    ' returned by Cells(row, column), and because the whole sheet is already text,
                    ' the headings are stored as text too.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' Item headings 13 to 23 repeat, in the same order, the field names read by
                    ' name in the loop below, so heading column c and data column c name the same
                    ' field. An item added or removed has to change in both lists, and the four
                    ' result columns after it shift by one column per item.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C2_A1"
                    objhoja.Cells(1, 16) = "EIA1_C2_A2"
                    objhoja.Cells(1, 17) = "EIA1_C3_A1"
                    objhoja.Cells(1, 18) = "EIA1_C3_A2"
                    objhoja.Cells(1, 19) = "EIA2_C1_A1"
                    objhoja.Cells(1, 20) = "EIA2_C2_A1"
                    objhoja.Cells(1, 21) = "EIA2_C3_A1"
                    objhoja.Cells(1, 22) = "EIA2_C4_A1"
                    objhoja.Cells(1, 23) = "EIA2_C4_A2"
                    ' With 11 item columns, the four result headings sit in columns 24 to 27, X to
                    ' AA. The sum 12 + 11 + 4 = 27 is why the PREESCOLAR autofit list further down
                    ' ends at AA.
                    objhoja.Cells(1, 24) = "RES. EN LEN"
                    objhoja.Cells(1, 25) = "RES. EN SPC"
                    objhoja.Cells(1, 26) = "RES. EN ENS"
                    objhoja.Cells(1, 27) = "RES. EN HYC"

                    ' Moves the selection back to A1, away from column H selected above.
                    objhoja.Cells(1, 1).Select()

                    ' dbt is a class-level connection created anew inside each grade case, so only
                    ' the case that runs opens one, and the close after the level Select releases
                    ' that same object. The Jet 4.0 OLE DB provider reads .mdb files and is
                    ' available only to 32-bit processes, so the host has to run as 32-bit for
                    ' this open to work.
                    dbt = New Connection
                    ' ruta is joined directly to the file name, so it must end with a path
                    ' separator.
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    ' rs is also class-level. Each case creates its own Recordset and opens it on
                    ' the connection it has just made, so the recordset and connection closed near
                    ' the end of the method are the pair from the case that ran.
                    rs = New Recordset
                    ' Single quotes in the school key, grade and shift are doubled, so each value
                    ' stays inside its SQL string literal. A static cursor keeps
                    ' the row set fixed while it is read.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    ' If no student matches, the recordset is empty and ADO raises an error on
                    ' MoveFirst, so the loop below only runs with at least one row.
                    rs.MoveFirst()

                    ' Row 1 holds the headings, so data starts at row 2.
                    i = 2

                    ' Each pass copies one student into row i. The item columns are read by name;
                    ' the first twelve and the last four are read by position.
                    Do While Not rs.EOF

                        ' Positions 0 to 11 fill sheet columns 1 to 12 in order, except that
                        ' fields 2 and 3 are swapped: column 3 (TURNO) takes field 3 and column 4
                        ' (NOMBRE DE LA ESCUELA) takes field 2. Adding or reordering columns near
                        ' the start of alumnos moves values under the wrong headings.
                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        ' Field 1 goes to column 2 under CCT. The school key written here is read
                        ' back from each row, not copied from Form4.Label3, so the sheet shows the
                        ' value as stored in the table.
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        ' Field 6 goes to column 7 under GRADO. Like the other identification
                        ' values, it comes from the row itself; the Grado argument only decides
                        ' which rows are selected and which layout is used.
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Reads by name match the heading text in row 1 and do not depend on
                        ' column order. Each name must exist in alumnos, or the read throws.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        ' Each item value is copied exactly as read, with no conversion or check
                        ' in between. Whatever the table holds for the item appears in the cell,
                        ' and the text format set at the start keeps Excel from turning it into a
                        ' number or a date.
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C3_A2").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA2_C4_A2").Value
                        ' Fields 59 to 62 feed the four RES. EN columns by position. They depend
                        ' on those being the 60th to 63rd columns of alumnos, whatever the grade.
                        objhoja.Cells(i, 24) = rs.Fields(59).Value
                        ' Here the four result positions map to sheet columns 24 to 27, X to AA,
                        ' one column each and in the same order as the RES. EN headings. Field 60
                        ' therefore fills column 25, under RES. EN SPC.
                        objhoja.Cells(i, 25) = rs.Fields(60).Value
                        objhoja.Cells(i, 26) = rs.Fields(61).Value
                        objhoja.Cells(i, 27) = rs.Fields(62).Value

                        ' MoveNext advances the cursor to the next student, and after the last one
                        ' it sets EOF, which ends the loop. Without it, the same student would be
                        ' written to ever higher sheet rows and the loop would not stop.
                        rs.MoveNext()
                        ' The increment comes after the row is written, so the next student goes
                        ' to the row below. The heading row is never overwritten, because the
                        ' cursor starts at 2 and only grows.
                        i = i + 1
                    Loop

                    ' After the last row is written, i has moved one past it, so the count is i -
                    ' 2. With 25 students the last row is 26, i ends at 27, and ctexcel1 becomes
                    ' 25.
                    ctexcel1 = i - 2
            End Select

        ElseIf Form4.Label1.Text = "PRIMARIA" Then
            ' PRIMARIA handles grades 1 to 6. Each grade writes its count to its own counter:
            ' ctexcel2 for grade 1 through ctexcel7 for grade 6.
            Select Case Grado

                ' 26 columns, A to Z: 10 item columns, one fewer than the PREESCOLAR layout.
                Case "1"
                    ' PRIMARIA grade 1 sheet. The twelve identification headings are the same as
                    ' in PREESCOLAR. Only the item list that follows differs, here with 10 names
                    ' instead of 11, and that moves every result column one place to the left.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' The ten item headings fill columns 13 to 22, M to V. Their order has to
                    ' match the named reads in the loop below, column for column, or values end up
                    ' under the wrong item name.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C2_A1"
                    objhoja.Cells(1, 15) = "EIA1_C2_A2"
                    objhoja.Cells(1, 16) = "EIA1_C3_A1"
                    objhoja.Cells(1, 17) = "EIA1_C4_A1"
                    objhoja.Cells(1, 18) = "EIA2_C1_A1"
                    objhoja.Cells(1, 19) = "EIA2_C2_A1"
                    objhoja.Cells(1, 20) = "EIA2_C3_A1"
                    objhoja.Cells(1, 21) = "EIA2_C3_A2"
                    objhoja.Cells(1, 22) = "EIA2_C4_A1"
                    ' Results follow the last item. Since 12 + 10 = 22, they take columns 23 to
                    ' 26, W to Z, and the autofit list shared by grades 1 and 2 ends at Z for that
                    ' reason.
                    objhoja.Cells(1, 23) = "RES. EN LEN"
                    objhoja.Cells(1, 24) = "RES. EN SPC"
                    objhoja.Cells(1, 25) = "RES. EN ENS"
                    objhoja.Cells(1, 26) = "RES. EN HYC"

                    ' Each grade case selects A1 once its headings are in place. The data writes
                    ' name their cells directly, so the selection has no effect on where rows go.
                    objhoja.Cells(1, 1).Select()

                    ' The connection string is the same in every grade case. A change to the file
                    ' name or to the provider has to be repeated in each copy, or the cases will
                    ' read different files.
                    dbt = New Connection
                    ' Data Source is ruta followed by bd24.25.1.mdb, and the workbook is later
                    ' saved into the same ruta. The data file and its export therefore share one
                    ' folder.
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' The filter combines the school key in Form4.Label3, the Grado argument and
                    ' the shift in Form4.Label4. Group is not in the filter, so every group of
                    ' that grade and shift ends up on one sheet. With no ORDER BY, rows appear in
                    ' whatever order the provider returns them.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    ' MoveFirst places the cursor on the first student before the loop begins.
                    ' Because the cursor is static, the row set is fixed when it opens, so
                    ' students added while the export runs are not picked up.
                    rs.MoveFirst()

                    ' Data begins one row below the headings, so the first student lands in row 2.
                    i = 2

                    ' Each pass writes one student to row i. The loop ends once MoveNext has moved
                    ' past the last matching student and EOF turns True.
                    Do While Not rs.EOF

                        ' Same identification layout as the PREESCOLAR rows, with fields 2 and 3
                        ' swapped into columns 4 and 3.
                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        ' Column 2 takes field 1 in every case. Among the first twelve columns,
                        ' only columns 3 and 4 take their fields crossed.
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Grade 1 reads its ten items by name. These are the same ten names as its
                        ' headings, so a name missing from alumnos stops the export at the first
                        ' student, before any later field in the row is written.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA2_C3_A2").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA2_C4_A1").Value
                        ' The result fields stay at positions 59 to 62; only the sheet column they
                        ' land in shifts with the number of item columns.
                        objhoja.Cells(i, 23) = rs.Fields(59).Value
                        objhoja.Cells(i, 24) = rs.Fields(60).Value
                        objhoja.Cells(i, 25) = rs.Fields(61).Value
                        objhoja.Cells(i, 26) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' Same count rule: rows written = i - 2.
                    ctexcel2 = i - 2

                ' Grade 2 uses exactly the grade 1 columns, 26 in all.
                Case "2"
                    ' Grade 2 writes exactly the grade 1 heading texts. Both grades therefore give
                    ' sheets with the same 26-column layout and share the Z autofit list below,
                    ' although each grade's row count goes to its own counter.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C2_A1"
                    objhoja.Cells(1, 15) = "EIA1_C2_A2"
                    objhoja.Cells(1, 16) = "EIA1_C3_A1"
                    objhoja.Cells(1, 17) = "EIA1_C4_A1"
                    objhoja.Cells(1, 18) = "EIA2_C1_A1"
                    objhoja.Cells(1, 19) = "EIA2_C2_A1"
                    objhoja.Cells(1, 20) = "EIA2_C3_A1"
                    objhoja.Cells(1, 21) = "EIA2_C3_A2"
                    objhoja.Cells(1, 22) = "EIA2_C4_A1"
                    objhoja.Cells(1, 23) = "RES. EN LEN"
                    objhoja.Cells(1, 24) = "RES. EN SPC"
                    objhoja.Cells(1, 25) = "RES. EN ENS"
                    objhoja.Cells(1, 26) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    ' A new connection and recordset are made for grade 2 exactly as for grade 1.
                    ' Only the Grado value inside the filter differs.
                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' Grado is placed in the SQL as a quoted literal after any single quotes are
                    ' doubled. For example, Grado "2" produces grado = '2' in the WHERE clause.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        ' Grade 2 rows follow the grade 1 layout cell for cell: twelve
                        ' identification fields, ten named items, and the four result fields at
                        ' positions 59 to 62.
                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA2_C3_A2").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 23) = rs.Fields(59).Value
                        objhoja.Cells(i, 24) = rs.Fields(60).Value
                        objhoja.Cells(i, 25) = rs.Fields(61).Value
                        objhoja.Cells(i, 26) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' The grade 2 count follows the same rule as grade 1. For example, 30 students
                    ' fill rows 2 to 31, i ends at 32, and ctexcel3 becomes 30.
                    ctexcel3 = i - 2

                ' 42 columns, A to AP: 26 item columns.
                Case "3"
                    ' Grade 3 sheet, the widest in PRIMARIA. Its 12 identification, 26 item and 4
                    ' result headings make 42 columns.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' The 26 item headings run from column 13 to 38, M to AL. They have to stay in
                    ' the same order as the named reads in this case's loop.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C1_B1"
                    objhoja.Cells(1, 16) = "EIA1_C1_B2"
                    objhoja.Cells(1, 17) = "EIA1_C1_B3"
                    objhoja.Cells(1, 18) = "EIA1_C2_A1"
                    objhoja.Cells(1, 19) = "EIA1_C2_A2"
                    objhoja.Cells(1, 20) = "EIA1_C2_A3"
                    objhoja.Cells(1, 21) = "EIA1_C2_B1"
                    objhoja.Cells(1, 22) = "EIA1_C3_A1"
                    objhoja.Cells(1, 23) = "EIA1_C3_B1"
                    objhoja.Cells(1, 24) = "EIA1_C4_A1"
                    objhoja.Cells(1, 25) = "EIA1_C4_A2"
                    objhoja.Cells(1, 26) = "EIA1_C4_A3"
                    objhoja.Cells(1, 27) = "EIA2_C1_A1"
                    objhoja.Cells(1, 28) = "EIA2_C1_B1"
                    objhoja.Cells(1, 29) = "EIA2_C2_A1"
                    objhoja.Cells(1, 30) = "EIA2_C3_A1"
                    objhoja.Cells(1, 31) = "EIA2_C3_B1"
                    objhoja.Cells(1, 32) = "EIA2_C3_C1"
                    objhoja.Cells(1, 33) = "EIA2_C3_C2"
                    objhoja.Cells(1, 34) = "EIA2_C4_A1"
                    objhoja.Cells(1, 35) = "EIA2_C4_B1"
                    objhoja.Cells(1, 36) = "EIA2_C5_A1"
                    objhoja.Cells(1, 37) = "EIA2_C5_A2"
                    objhoja.Cells(1, 38) = "EIA2_C5_A3"
                    ' Results start after item column 38, so they occupy columns 39 to 42, AM to
                    ' AP. The autofit list shared by grades 3 and 4 ends at AP for that reason.
                    objhoja.Cells(1, 39) = "RES. EN LEN"
                    objhoja.Cells(1, 40) = "RES. EN SPC"
                    objhoja.Cells(1, 41) = "RES. EN ENS"
                    objhoja.Cells(1, 42) = "RES. EN HYC"

                    ' A1 is selected before the data load here, as in the other cases.
                    objhoja.Cells(1, 1).Select()

                    ' Grade 3 opens its own connection and recordset on the same data file that
                    ' every other case uses.
                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' Same three-part filter as the other cases; only Grado changes, here to "3".
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    ' As in the other cases, this needs at least one grade 3 student for the
                    ' chosen school and shift.
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        ' Grade 3 rows put identification fields 0 to 11 in columns 1 to 12, with
                        ' fields 2 and 3 crossed, exactly as every other case does.
                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Same identification and result layout as grade 1; only the named item
                        ' columns differ.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_B1").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C1_B2").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C1_B3").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C2_A3").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C2_B1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA1_C3_B1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA1_C4_A2").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA1_C4_A3").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C1_B1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C3_C2").Value
                        objhoja.Cells(i, 34) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 35) = rs.Fields("EIA2_C4_B1").Value
                        objhoja.Cells(i, 36) = rs.Fields("EIA2_C5_A1").Value
                        objhoja.Cells(i, 37) = rs.Fields("EIA2_C5_A2").Value
                        objhoja.Cells(i, 38) = rs.Fields("EIA2_C5_A3").Value
                        ' Field 59 goes to column 39 here. It goes to column 24 in PREESCOLAR and
                        ' to column 23 in PRIMARIA grades 1 and 2: the field position stays fixed
                        ' while the sheet column moves with the number of items.
                        objhoja.Cells(i, 39) = rs.Fields(59).Value
                        objhoja.Cells(i, 40) = rs.Fields(60).Value
                        objhoja.Cells(i, 41) = rs.Fields(61).Value
                        objhoja.Cells(i, 42) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel4 holds the grade 3 count. For example, 18 students give rows 2 to
                    ' 19, i ends at 20, and the counter becomes 18.
                    ctexcel4 = i - 2

                ' Grade 4 repeats the grade 3 layout, 42 columns.
                Case "4"
                    ' Grade 4 writes the grade 3 headings unchanged, 42 columns in all. Its rows
                    ' follow the same layout, and its count goes to ctexcel5.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C1_B1"
                    objhoja.Cells(1, 16) = "EIA1_C1_B2"
                    objhoja.Cells(1, 17) = "EIA1_C1_B3"
                    objhoja.Cells(1, 18) = "EIA1_C2_A1"
                    objhoja.Cells(1, 19) = "EIA1_C2_A2"
                    objhoja.Cells(1, 20) = "EIA1_C2_A3"
                    objhoja.Cells(1, 21) = "EIA1_C2_B1"
                    objhoja.Cells(1, 22) = "EIA1_C3_A1"
                    objhoja.Cells(1, 23) = "EIA1_C3_B1"
                    objhoja.Cells(1, 24) = "EIA1_C4_A1"
                    objhoja.Cells(1, 25) = "EIA1_C4_A2"
                    objhoja.Cells(1, 26) = "EIA1_C4_A3"
                    objhoja.Cells(1, 27) = "EIA2_C1_A1"
                    objhoja.Cells(1, 28) = "EIA2_C1_B1"
                    objhoja.Cells(1, 29) = "EIA2_C2_A1"
                    objhoja.Cells(1, 30) = "EIA2_C3_A1"
                    objhoja.Cells(1, 31) = "EIA2_C3_B1"
                    objhoja.Cells(1, 32) = "EIA2_C3_C1"
                    objhoja.Cells(1, 33) = "EIA2_C3_C2"
                    objhoja.Cells(1, 34) = "EIA2_C4_A1"
                    objhoja.Cells(1, 35) = "EIA2_C4_B1"
                    objhoja.Cells(1, 36) = "EIA2_C5_A1"
                    objhoja.Cells(1, 37) = "EIA2_C5_A2"
                    objhoja.Cells(1, 38) = "EIA2_C5_A3"
                    objhoja.Cells(1, 39) = "RES. EN LEN"
                    objhoja.Cells(1, 40) = "RES. EN SPC"
                    objhoja.Cells(1, 41) = "RES. EN ENS"
                    objhoja.Cells(1, 42) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    ' A fresh recordset for grade 4 is opened on the connection just created.
                    rs = New Recordset
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Grade 4 reads the same 26 item names as grade 3, in the same order as
                        ' the headings written above.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_B1").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C1_B2").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C1_B3").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C2_A3").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C2_B1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA1_C3_B1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA1_C4_A2").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA1_C4_A3").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C1_B1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C3_C2").Value
                        objhoja.Cells(i, 34) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 35) = rs.Fields("EIA2_C4_B1").Value
                        objhoja.Cells(i, 36) = rs.Fields("EIA2_C5_A1").Value
                        objhoja.Cells(i, 37) = rs.Fields("EIA2_C5_A2").Value
                        objhoja.Cells(i, 38) = rs.Fields("EIA2_C5_A3").Value
                        objhoja.Cells(i, 39) = rs.Fields(59).Value
                        objhoja.Cells(i, 40) = rs.Fields(60).Value
                        objhoja.Cells(i, 41) = rs.Fields(61).Value
                        objhoja.Cells(i, 42) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel5 takes the grade 4 count, the number of rows written below the
                    ' headings.
                    ctexcel5 = i - 2

                ' 41 columns, A to AO: 25 item columns.
                Case "5"
                    ' Grade 5 sheet: 12 identification, 25 item and 4 result headings, 41 columns
                    ' in all, one fewer than grades 3 and 4.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' The 25 item headings fill columns 13 to 37, M to AK.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_B1"
                    objhoja.Cells(1, 15) = "EIA1_C1_B2"
                    objhoja.Cells(1, 16) = "EIA1_C2_A1"
                    objhoja.Cells(1, 17) = "EIA1_C2_B1"
                    objhoja.Cells(1, 18) = "EIA1_C2_C1"
                    objhoja.Cells(1, 19) = "EIA1_C3_A1"
                    objhoja.Cells(1, 20) = "EIA1_C3_B1"
                    objhoja.Cells(1, 21) = "EIA1_C4_A1"
                    objhoja.Cells(1, 22) = "EIA1_C4_B1"
                    objhoja.Cells(1, 23) = "EIA2_C1_A1"
                    objhoja.Cells(1, 24) = "EIA2_C1_B1"
                    objhoja.Cells(1, 25) = "EIA2_C1_C1"
                    objhoja.Cells(1, 26) = "EIA2_C1_C2"
                    objhoja.Cells(1, 27) = "EIA2_C1_C3"
                    objhoja.Cells(1, 28) = "EIA2_C2_A1"
                    objhoja.Cells(1, 29) = "EIA2_C2_B1"
                    objhoja.Cells(1, 30) = "EIA2_C2_C1"
                    objhoja.Cells(1, 31) = "EIA2_C2_D1"
                    objhoja.Cells(1, 32) = "EIA2_C3_A1"
                    objhoja.Cells(1, 33) = "EIA2_C3_A2"
                    objhoja.Cells(1, 34) = "EIA2_C3_B1"
                    objhoja.Cells(1, 35) = "EIA2_C3_C1"
                    objhoja.Cells(1, 36) = "EIA2_C4_A1"
                    objhoja.Cells(1, 37) = "EIA2_C4_B1"
                    ' Results take columns 38 to 41, AL to AO. That is why the autofit list shared
                    ' by grades 5 and 6 stops at AO.
                    objhoja.Cells(1, 38) = "RES. EN LEN"
                    objhoja.Cells(1, 39) = "RES. EN SPC"
                    objhoja.Cells(1, 40) = "RES. EN ENS"
                    objhoja.Cells(1, 41) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Grade 5 reads its 25 items by name, matching the heading order column
                        ' for column.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_B1").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_B2").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C2_B1").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C2_C1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C3_B1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C4_B1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA2_C1_B1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA2_C1_C1").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA2_C1_C2").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C1_C3").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_B1").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C2_C1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C2_D1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C3_A2").Value
                        objhoja.Cells(i, 34) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 35) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 36) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 37) = rs.Fields("EIA2_C4_B1").Value
                        ' Results again come from positions 59 to 62, here landing in columns 38
                        ' to 41.
                        objhoja.Cells(i, 38) = rs.Fields(59).Value
                        objhoja.Cells(i, 39) = rs.Fields(60).Value
                        objhoja.Cells(i, 40) = rs.Fields(61).Value
                        objhoja.Cells(i, 41) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel6 gets the grade 5 count, worked out as i - 2 like every other grade.
                    ctexcel6 = i - 2

                ' Grade 6 repeats the grade 5 layout, 41 columns.
                Case "6"
                    ' Grade 6 repeats the grade 5 heading texts. Its rows and its counter differ
                    ' only in the Grado used in the filter and in writing to ctexcel7.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_B1"
                    objhoja.Cells(1, 15) = "EIA1_C1_B2"
                    objhoja.Cells(1, 16) = "EIA1_C2_A1"
                    objhoja.Cells(1, 17) = "EIA1_C2_B1"
                    objhoja.Cells(1, 18) = "EIA1_C2_C1"
                    objhoja.Cells(1, 19) = "EIA1_C3_A1"
                    objhoja.Cells(1, 20) = "EIA1_C3_B1"
                    objhoja.Cells(1, 21) = "EIA1_C4_A1"
                    objhoja.Cells(1, 22) = "EIA1_C4_B1"
                    objhoja.Cells(1, 23) = "EIA2_C1_A1"
                    objhoja.Cells(1, 24) = "EIA2_C1_B1"
                    objhoja.Cells(1, 25) = "EIA2_C1_C1"
                    objhoja.Cells(1, 26) = "EIA2_C1_C2"
                    objhoja.Cells(1, 27) = "EIA2_C1_C3"
                    objhoja.Cells(1, 28) = "EIA2_C2_A1"
                    objhoja.Cells(1, 29) = "EIA2_C2_B1"
                    objhoja.Cells(1, 30) = "EIA2_C2_C1"
                    objhoja.Cells(1, 31) = "EIA2_C2_D1"
                    objhoja.Cells(1, 32) = "EIA2_C3_A1"
                    objhoja.Cells(1, 33) = "EIA2_C3_A2"
                    objhoja.Cells(1, 34) = "EIA2_C3_B1"
                    objhoja.Cells(1, 35) = "EIA2_C3_C1"
                    objhoja.Cells(1, 36) = "EIA2_C4_A1"
                    objhoja.Cells(1, 37) = "EIA2_C4_B1"
                    objhoja.Cells(1, 38) = "RES. EN LEN"
                    objhoja.Cells(1, 39) = "RES. EN SPC"
                    objhoja.Cells(1, 40) = "RES. EN ENS"
                    objhoja.Cells(1, 41) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' Grade 6 filter, with Grado "6" and the same school and shift labels.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

                    ' Same empty-result rule as the other grades: MoveFirst needs at least one
                    ' matching student.
                    rs.MoveFirst()

                    i = 2

                    ' Grade 6 loop; each row uses the same cell layout as grade 5.
                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_B1").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_B2").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C2_B1").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C2_C1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C3_B1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C4_B1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA2_C1_B1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA2_C1_C1").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA2_C1_C2").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C1_C3").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_B1").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C2_C1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C2_D1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C3_A2").Value
                        objhoja.Cells(i, 34) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 35) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 36) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 37) = rs.Fields("EIA2_C4_B1").Value
                        objhoja.Cells(i, 38) = rs.Fields(59).Value
                        objhoja.Cells(i, 39) = rs.Fields(60).Value
                        objhoja.Cells(i, 40) = rs.Fields(61).Value
                        objhoja.Cells(i, 41) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel7 receives the grade 6 count.
                    ctexcel7 = i - 2
            End Select

        ElseIf Form4.Label1.Text = "SECUNDARIA" Then
            ' SECUNDARIA handles grades 1 to 3, which write their counts to ctexcel8, ctexcel9 and
            ' ctexcel10.
            Select Case Grado

                ' 37 columns, A to AK: 21 item columns.
                Case "1"
                    ' SECUNDARIA grade 1 sheet: 12 identification, 21 item and 4 result headings,
                    ' 37 columns in all.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' Item headings fill columns 13 to 33, M to AG, in the same order as the named
                    ' reads below.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C1_A3"
                    objhoja.Cells(1, 16) = "EIA1_C2_A1"
                    objhoja.Cells(1, 17) = "EIA1_C2_A2"
                    objhoja.Cells(1, 18) = "EIA1_C3_A1"
                    objhoja.Cells(1, 19) = "EIA1_C4_A1"
                    objhoja.Cells(1, 20) = "EIA1_C4_B1"
                    objhoja.Cells(1, 21) = "EIA1_C5_A1"
                    objhoja.Cells(1, 22) = "EIA1_C5_B1"
                    objhoja.Cells(1, 23) = "EIA1_C5_C1"
                    objhoja.Cells(1, 24) = "EIA2_C1_A1"
                    objhoja.Cells(1, 25) = "EIA2_C1_A2"
                    objhoja.Cells(1, 26) = "EIA2_C2_A1"
                    objhoja.Cells(1, 27) = "EIA2_C2_A2"
                    objhoja.Cells(1, 28) = "EIA2_C2_B1"
                    objhoja.Cells(1, 29) = "EIA2_C2_B2"
                    objhoja.Cells(1, 30) = "EIA2_C3_A1"
                    objhoja.Cells(1, 31) = "EIA2_C3_B1"
                    objhoja.Cells(1, 32) = "EIA2_C3_C1"
                    objhoja.Cells(1, 33) = "EIA2_C4_A1"
                    ' Results take columns 34 to 37, AH to AK, matching the AK end of the autofit
                    ' list shared by grades 1 and 2.
                    objhoja.Cells(1, 34) = "RES. EN LEN"
                    objhoja.Cells(1, 35) = "RES. EN SPC"
                    objhoja.Cells(1, 36) = "RES. EN ENS"
                    objhoja.Cells(1, 37) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' The filter has the same shape as in PRIMARIA and PREESCOLAR. The level is
                    ' not part of the WHERE clause; rows are picked by school key, grade and shift
                    ' only.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Grade 1 reads its 21 items by name, in heading order.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_A3").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C4_B1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C5_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C5_B1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA1_C5_C1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA2_C1_A2").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C2_A2").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C2_B1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_B2").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C4_A1").Value
                        ' Results from positions 59 to 62 go to columns 34 to 37.
                        objhoja.Cells(i, 34) = rs.Fields(59).Value
                        objhoja.Cells(i, 35) = rs.Fields(60).Value
                        objhoja.Cells(i, 36) = rs.Fields(61).Value
                        objhoja.Cells(i, 37) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel8 takes the SECUNDARIA grade 1 count.
                    ctexcel8 = i - 2

                ' Same 37-column layout as grade 1.
                Case "2"
                    ' Grade 2 writes the grade 1 heading texts unchanged, 37 columns in all, and
                    ' counts its rows into ctexcel9.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C1_A3"
                    objhoja.Cells(1, 16) = "EIA1_C2_A1"
                    objhoja.Cells(1, 17) = "EIA1_C2_A2"
                    objhoja.Cells(1, 18) = "EIA1_C3_A1"
                    objhoja.Cells(1, 19) = "EIA1_C4_A1"
                    objhoja.Cells(1, 20) = "EIA1_C4_B1"
                    objhoja.Cells(1, 21) = "EIA1_C5_A1"
                    objhoja.Cells(1, 22) = "EIA1_C5_B1"
                    objhoja.Cells(1, 23) = "EIA1_C5_C1"
                    objhoja.Cells(1, 24) = "EIA2_C1_A1"
                    objhoja.Cells(1, 25) = "EIA2_C1_A2"
                    objhoja.Cells(1, 26) = "EIA2_C2_A1"
                    objhoja.Cells(1, 27) = "EIA2_C2_A2"
                    objhoja.Cells(1, 28) = "EIA2_C2_B1"
                    objhoja.Cells(1, 29) = "EIA2_C2_B2"
                    objhoja.Cells(1, 30) = "EIA2_C3_A1"
                    objhoja.Cells(1, 31) = "EIA2_C3_B1"
                    objhoja.Cells(1, 32) = "EIA2_C3_C1"
                    objhoja.Cells(1, 33) = "EIA2_C4_A1"
                    objhoja.Cells(1, 34) = "RES. EN LEN"
                    objhoja.Cells(1, 35) = "RES. EN SPC"
                    objhoja.Cells(1, 36) = "RES. EN ENS"
                    objhoja.Cells(1, 37) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    ' Grade 2 filter with Grado "2"; the same school and shift labels feed every
                    ' case.
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_A3").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C4_B1").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C5_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C5_B1").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA1_C5_C1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA2_C1_A2").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C2_A2").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C2_B1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C2_B2").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C3_B1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C3_C1").Value
                        objhoja.Cells(i, 33) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 34) = rs.Fields(59).Value
                        objhoja.Cells(i, 35) = rs.Fields(60).Value
                        objhoja.Cells(i, 36) = rs.Fields(61).Value
                        objhoja.Cells(i, 37) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel9 receives the grade 2 count.
                    ctexcel9 = i - 2

                ' 36 columns, A to AJ: 20 item columns.
                Case "3"
                    ' Grade 3 sheet: 12 identification, 20 item and 4 result headings, 36 columns
                    ' in all.
                    objhoja.Cells(1, 1) = "ENTIDAD"
                    objhoja.Cells(1, 2) = "CCT"
                    objhoja.Cells(1, 3) = "TURNO"
                    objhoja.Cells(1, 4) = "NOMBRE DE LA ESCUELA"
                    objhoja.Cells(1, 5) = "NIVEL"
                    objhoja.Cells(1, 6) = "FASE"
                    objhoja.Cells(1, 7) = "GRADO"
                    objhoja.Cells(1, 8) = "GRUPO"
                    objhoja.Cells(1, 9) = "ESTUDIANTE"
                    objhoja.Cells(1, 10) = "N° LISTA"
                    objhoja.Cells(1, 11) = "GÉNERO"
                    objhoja.Cells(1, 12) = "LLAVE ESTATAL(Opcional)"
                    ' The 20 item headings run from column 13 to 32, M to AF.
                    objhoja.Cells(1, 13) = "EIA1_C1_A1"
                    objhoja.Cells(1, 14) = "EIA1_C1_A2"
                    objhoja.Cells(1, 15) = "EIA1_C1_A3"
                    objhoja.Cells(1, 16) = "EIA1_C2_A1"
                    objhoja.Cells(1, 17) = "EIA1_C2_A2"
                    objhoja.Cells(1, 18) = "EIA1_C2_B1"
                    objhoja.Cells(1, 19) = "EIA1_C3_A1"
                    objhoja.Cells(1, 20) = "EIA1_C3_A2"
                    objhoja.Cells(1, 21) = "EIA1_C4_A1"
                    objhoja.Cells(1, 22) = "EIA1_C4_A2"
                    objhoja.Cells(1, 23) = "EIA2_C1_A1"
                    objhoja.Cells(1, 24) = "EIA2_C1_A2"
                    objhoja.Cells(1, 25) = "EIA2_C1_A3"
                    objhoja.Cells(1, 26) = "EIA2_C2_A1"
                    objhoja.Cells(1, 27) = "EIA2_C2_A2"
                    objhoja.Cells(1, 28) = "EIA2_C3_A1"
                    objhoja.Cells(1, 29) = "EIA2_C3_A2"
                    objhoja.Cells(1, 30) = "EIA2_C3_A3"
                    objhoja.Cells(1, 31) = "EIA2_C4_A1"
                    objhoja.Cells(1, 32) = "EIA2_C4_A2"
                    ' Results take columns 33 to 36, AG to AJ, which is why the grade 3 autofit
                    ' list ends at AJ.
                    objhoja.Cells(1, 33) = "RES. EN LEN"
                    objhoja.Cells(1, 34) = "RES. EN SPC"
                    objhoja.Cells(1, 35) = "RES. EN ENS"
                    objhoja.Cells(1, 36) = "RES. EN HYC"

                    objhoja.Cells(1, 1).Select()

                    dbt = New Connection
                    dbt.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & "bd24.25.1.mdb;Jet OLEDB:Database Password=<password>;")
                    rs = New Recordset
                    rs.Open("Select * From alumnos Where cct = '" & Replace(Form4.Label3.Text, "'", "''") & "' and grado = '" & Replace(Grado, "'", "''") & "' and turno = '" & Replace(Form4.Label4.Text, "'", "''") & "'", dbt, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.MoveFirst()

                    i = 2

                    Do While Not rs.EOF

                        objhoja.Cells(i, 1) = rs.Fields(0).Value
                        objhoja.Cells(i, 2) = rs.Fields(1).Value
                        objhoja.Cells(i, 3) = rs.Fields(3).Value
                        objhoja.Cells(i, 4) = rs.Fields(2).Value
                        objhoja.Cells(i, 5) = rs.Fields(4).Value
                        objhoja.Cells(i, 6) = rs.Fields(5).Value
                        objhoja.Cells(i, 7) = rs.Fields(6).Value
                        objhoja.Cells(i, 8) = rs.Fields(7).Value
                        objhoja.Cells(i, 9) = rs.Fields(8).Value
                        objhoja.Cells(i, 10) = rs.Fields(9).Value
                        objhoja.Cells(i, 11) = rs.Fields(10).Value
                        objhoja.Cells(i, 12) = rs.Fields(11).Value
                        ' Grade 3 reads its 20 items by name, in heading order.
                        objhoja.Cells(i, 13) = rs.Fields("EIA1_C1_A1").Value
                        objhoja.Cells(i, 14) = rs.Fields("EIA1_C1_A2").Value
                        objhoja.Cells(i, 15) = rs.Fields("EIA1_C1_A3").Value
                        objhoja.Cells(i, 16) = rs.Fields("EIA1_C2_A1").Value
                        objhoja.Cells(i, 17) = rs.Fields("EIA1_C2_A2").Value
                        objhoja.Cells(i, 18) = rs.Fields("EIA1_C2_B1").Value
                        objhoja.Cells(i, 19) = rs.Fields("EIA1_C3_A1").Value
                        objhoja.Cells(i, 20) = rs.Fields("EIA1_C3_A2").Value
                        objhoja.Cells(i, 21) = rs.Fields("EIA1_C4_A1").Value
                        objhoja.Cells(i, 22) = rs.Fields("EIA1_C4_A2").Value
                        objhoja.Cells(i, 23) = rs.Fields("EIA2_C1_A1").Value
                        objhoja.Cells(i, 24) = rs.Fields("EIA2_C1_A2").Value
                        objhoja.Cells(i, 25) = rs.Fields("EIA2_C1_A3").Value
                        objhoja.Cells(i, 26) = rs.Fields("EIA2_C2_A1").Value
                        objhoja.Cells(i, 27) = rs.Fields("EIA2_C2_A2").Value
                        objhoja.Cells(i, 28) = rs.Fields("EIA2_C3_A1").Value
                        objhoja.Cells(i, 29) = rs.Fields("EIA2_C3_A2").Value
                        objhoja.Cells(i, 30) = rs.Fields("EIA2_C3_A3").Value
                        objhoja.Cells(i, 31) = rs.Fields("EIA2_C4_A1").Value
                        objhoja.Cells(i, 32) = rs.Fields("EIA2_C4_A2").Value
                        ' Results come from positions 59 to 62 and fill columns 33 to 36.
                        objhoja.Cells(i, 33) = rs.Fields(59).Value
                        objhoja.Cells(i, 34) = rs.Fields(60).Value
                        objhoja.Cells(i, 35) = rs.Fields(61).Value
                        objhoja.Cells(i, 36) = rs.Fields(62).Value

                        rs.MoveNext()
                        i = i + 1
                    Loop

                    ' ctexcel10 takes the grade 3 count. For example, 22 students give rows 2 to
                    ' 23, i ends at 24, and the counter becomes 22.
                    ctexcel10 = i - 2

            End Select

        End If

        ' Column widths are chosen from datos(7), the level in Form4.Label1, and the exported Grado,
        ' so the fitted range matches the columns written. Each branch stops at the last written
        ' column: AA for PREESCOLAR; Z, AP or AO for PRIMARIA; AK or AJ for SECUNDARIA. A new
        ' heading column needs a matching entry here.
        Select Case datos(7)

            ' PREESCOLAR fits columns A to AA, the 27 columns of its only layout. There is no
            ' inner grade check here.
            Case "PREESCOLAR"

                ' Columns(...) returns its item as Object, so entirecolumn and autofit are
                ' resolved by late binding at run time. Fitting happens after all rows are in, so
                ' widths account for the data as well as the headings.
                objhoja.Columns("A:A").entirecolumn.autofit
                objhoja.Columns("B:B").entirecolumn.autofit
                objhoja.Columns("C:C").entirecolumn.autofit
                objhoja.Columns("D:D").entirecolumn.autofit
                objhoja.Columns("E:E").entirecolumn.autofit
                objhoja.Columns("F:F").entirecolumn.autofit
                objhoja.Columns("G:G").entirecolumn.autofit
                objhoja.Columns("H:H").entirecolumn.autofit
                objhoja.Columns("I:I").entirecolumn.autofit
                objhoja.Columns("J:J").entirecolumn.autofit
                objhoja.Columns("K:K").entirecolumn.autofit
                objhoja.Columns("L:L").entirecolumn.autofit
                objhoja.Columns("M:M").entirecolumn.autofit
                objhoja.Columns("M:M").entirecolumn.autofit
                objhoja.Columns("N:N").entirecolumn.autofit
                objhoja.Columns("O:O").entirecolumn.autofit
                objhoja.Columns("P:P").entirecolumn.autofit
                objhoja.Columns("Q:Q").entirecolumn.autofit
                objhoja.Columns("R:R").entirecolumn.autofit
                objhoja.Columns("S:S").entirecolumn.autofit
                objhoja.Columns("T:T").entirecolumn.autofit
                objhoja.Columns("U:U").entirecolumn.autofit
                objhoja.Columns("V:V").entirecolumn.autofit
                objhoja.Columns("W:W").entirecolumn.autofit
                objhoja.Columns("X:X").entirecolumn.autofit
                objhoja.Columns("Y:Y").entirecolumn.autofit
                objhoja.Columns("Z:Z").entirecolumn.autofit
                ' AA is column 27, where the last PREESCOLAR result heading sits.
                objhoja.Columns("AA:AA").entirecolumn.autofit

            ' PRIMARIA has three sheet widths, so the grade decides which column list is fitted.
            Case "PRIMARIA"

                ' A grade outside these cases keeps the default column widths.
                Select Case Grado

                    ' Grades 1 and 2 share one list of 26 columns, A to Z.
                    Case "1", "2"

                        objhoja.Columns("A:A").entirecolumn.autofit
                        objhoja.Columns("B:B").entirecolumn.autofit
                        objhoja.Columns("C:C").entirecolumn.autofit
                        objhoja.Columns("D:D").entirecolumn.autofit
                        objhoja.Columns("E:E").entirecolumn.autofit
                        objhoja.Columns("F:F").entirecolumn.autofit
                        objhoja.Columns("G:G").entirecolumn.autofit
                        objhoja.Columns("H:H").entirecolumn.autofit
                        objhoja.Columns("I:I").entirecolumn.autofit
                        objhoja.Columns("J:J").entirecolumn.autofit
                        objhoja.Columns("K:K").entirecolumn.autofit
                        objhoja.Columns("L:L").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("N:N").entirecolumn.autofit
                        objhoja.Columns("O:O").entirecolumn.autofit
                        objhoja.Columns("P:P").entirecolumn.autofit
                        objhoja.Columns("Q:Q").entirecolumn.autofit
                        objhoja.Columns("R:R").entirecolumn.autofit
                        objhoja.Columns("S:S").entirecolumn.autofit
                        objhoja.Columns("T:T").entirecolumn.autofit
                        objhoja.Columns("U:U").entirecolumn.autofit
                        objhoja.Columns("V:V").entirecolumn.autofit
                        objhoja.Columns("W:W").entirecolumn.autofit
                        objhoja.Columns("X:X").entirecolumn.autofit
                        objhoja.Columns("Y:Y").entirecolumn.autofit
                        ' Z is column 26, where the last result heading of grades 1 and 2 sits.
                        objhoja.Columns("Z:Z").entirecolumn.autofit

                    ' Grades 3 and 4 share one list of 42 columns, A to AP.
                    Case "3", "4"

                        objhoja.Columns("A:A").entirecolumn.autofit
                        objhoja.Columns("B:B").entirecolumn.autofit
                        objhoja.Columns("C:C").entirecolumn.autofit
                        objhoja.Columns("D:D").entirecolumn.autofit
                        objhoja.Columns("E:E").entirecolumn.autofit
                        objhoja.Columns("F:F").entirecolumn.autofit
                        objhoja.Columns("G:G").entirecolumn.autofit
                        objhoja.Columns("H:H").entirecolumn.autofit
                        objhoja.Columns("I:I").entirecolumn.autofit
                        objhoja.Columns("J:J").entirecolumn.autofit
                        objhoja.Columns("K:K").entirecolumn.autofit
                        objhoja.Columns("L:L").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("N:N").entirecolumn.autofit
                        objhoja.Columns("O:O").entirecolumn.autofit
                        objhoja.Columns("P:P").entirecolumn.autofit
                        objhoja.Columns("Q:Q").entirecolumn.autofit
                        objhoja.Columns("R:R").entirecolumn.autofit
                        objhoja.Columns("S:S").entirecolumn.autofit
                        objhoja.Columns("T:T").entirecolumn.autofit
                        objhoja.Columns("U:U").entirecolumn.autofit
                        objhoja.Columns("V:V").entirecolumn.autofit
                        objhoja.Columns("W:W").entirecolumn.autofit
                        objhoja.Columns("X:X").entirecolumn.autofit
                        objhoja.Columns("Y:Y").entirecolumn.autofit
                        objhoja.Columns("Z:Z").entirecolumn.autofit
                        objhoja.Columns("AA:AA").entirecolumn.autofit
                        objhoja.Columns("AB:AB").entirecolumn.autofit
                        objhoja.Columns("AC:AC").entirecolumn.autofit
                        objhoja.Columns("AD:AD").entirecolumn.autofit
                        objhoja.Columns("AE:AE").entirecolumn.autofit
                        objhoja.Columns("AF:AF").entirecolumn.autofit
                        objhoja.Columns("AG:AG").entirecolumn.autofit
                        objhoja.Columns("AH:AH").entirecolumn.autofit
                        objhoja.Columns("AI:AI").entirecolumn.autofit
                        objhoja.Columns("AJ:AJ").entirecolumn.autofit
                        objhoja.Columns("AK:AK").entirecolumn.autofit
                        objhoja.Columns("AL:AL").entirecolumn.autofit
                        objhoja.Columns("AM:AM").entirecolumn.autofit
                        objhoja.Columns("AN:AN").entirecolumn.autofit
                        objhoja.Columns("AO:AO").entirecolumn.autofit
                        ' AP is column 42, where the last result heading of grades 3 and 4 sits.
                        objhoja.Columns("AP:AP").entirecolumn.autofit

                    ' Grades 5 and 6 share one list of 41 columns, A to AO.
                    Case "5", "6"

                        objhoja.Columns("A:A").entirecolumn.autofit
                        objhoja.Columns("B:B").entirecolumn.autofit
                        objhoja.Columns("C:C").entirecolumn.autofit
                        objhoja.Columns("D:D").entirecolumn.autofit
                        objhoja.Columns("E:E").entirecolumn.autofit
                        objhoja.Columns("F:F").entirecolumn.autofit
                        objhoja.Columns("G:G").entirecolumn.autofit
                        objhoja.Columns("H:H").entirecolumn.autofit
                        objhoja.Columns("I:I").entirecolumn.autofit
                        objhoja.Columns("J:J").entirecolumn.autofit
                        objhoja.Columns("K:K").entirecolumn.autofit
                        objhoja.Columns("L:L").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("N:N").entirecolumn.autofit
                        objhoja.Columns("O:O").entirecolumn.autofit
                        objhoja.Columns("P:P").entirecolumn.autofit
                        objhoja.Columns("Q:Q").entirecolumn.autofit
                        objhoja.Columns("R:R").entirecolumn.autofit
                        objhoja.Columns("S:S").entirecolumn.autofit
                        objhoja.Columns("T:T").entirecolumn.autofit
                        objhoja.Columns("U:U").entirecolumn.autofit
                        objhoja.Columns("V:V").entirecolumn.autofit
                        objhoja.Columns("W:W").entirecolumn.autofit
                        objhoja.Columns("X:X").entirecolumn.autofit
                        objhoja.Columns("Y:Y").entirecolumn.autofit
                        objhoja.Columns("Z:Z").entirecolumn.autofit
                        objhoja.Columns("AA:AA").entirecolumn.autofit
                        objhoja.Columns("AB:AB").entirecolumn.autofit
                        objhoja.Columns("AC:AC").entirecolumn.autofit
                        objhoja.Columns("AD:AD").entirecolumn.autofit
                        objhoja.Columns("AE:AE").entirecolumn.autofit
                        objhoja.Columns("AF:AF").entirecolumn.autofit
                        objhoja.Columns("AG:AG").entirecolumn.autofit
                        objhoja.Columns("AH:AH").entirecolumn.autofit
                        objhoja.Columns("AI:AI").entirecolumn.autofit
                        objhoja.Columns("AJ:AJ").entirecolumn.autofit
                        objhoja.Columns("AK:AK").entirecolumn.autofit
                        objhoja.Columns("AL:AL").entirecolumn.autofit
                        objhoja.Columns("AM:AM").entirecolumn.autofit
                        objhoja.Columns("AN:AN").entirecolumn.autofit
                        ' AO is column 41, where the last result heading of grades 5 and 6 sits.
                        objhoja.Columns("AO:AO").entirecolumn.autofit


                End Select

            ' SECUNDARIA widths depend on the grade as well as on the level.
            Case "SECUNDARIA"

                ' Grade 3 has one column fewer than grades 1 and 2, so its list stops at AJ.
                Select Case Grado

                    ' Grades 1 and 2 fit 37 columns, A to AK.
                    Case "1", "2"

                        objhoja.Columns("A:A").entirecolumn.autofit
                        objhoja.Columns("B:B").entirecolumn.autofit
                        objhoja.Columns("C:C").entirecolumn.autofit
                        objhoja.Columns("D:D").entirecolumn.autofit
                        objhoja.Columns("E:E").entirecolumn.autofit
                        objhoja.Columns("F:F").entirecolumn.autofit
                        objhoja.Columns("G:G").entirecolumn.autofit
                        objhoja.Columns("H:H").entirecolumn.autofit
                        objhoja.Columns("I:I").entirecolumn.autofit
                        objhoja.Columns("J:J").entirecolumn.autofit
                        objhoja.Columns("K:K").entirecolumn.autofit
                        objhoja.Columns("L:L").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("N:N").entirecolumn.autofit
                        objhoja.Columns("O:O").entirecolumn.autofit
                        objhoja.Columns("P:P").entirecolumn.autofit
                        objhoja.Columns("Q:Q").entirecolumn.autofit
                        objhoja.Columns("R:R").entirecolumn.autofit
                        objhoja.Columns("S:S").entirecolumn.autofit
                        objhoja.Columns("T:T").entirecolumn.autofit
                        objhoja.Columns("U:U").entirecolumn.autofit
                        objhoja.Columns("V:V").entirecolumn.autofit
                        objhoja.Columns("W:W").entirecolumn.autofit
                        objhoja.Columns("X:X").entirecolumn.autofit
                        objhoja.Columns("Y:Y").entirecolumn.autofit
                        objhoja.Columns("Z:Z").entirecolumn.autofit
                        objhoja.Columns("AA:AA").entirecolumn.autofit
                        objhoja.Columns("AB:AB").entirecolumn.autofit
                        objhoja.Columns("AC:AC").entirecolumn.autofit
                        objhoja.Columns("AD:AD").entirecolumn.autofit
                        objhoja.Columns("AE:AE").entirecolumn.autofit
                        objhoja.Columns("AF:AF").entirecolumn.autofit
                        objhoja.Columns("AG:AG").entirecolumn.autofit
                        objhoja.Columns("AH:AH").entirecolumn.autofit
                        objhoja.Columns("AI:AI").entirecolumn.autofit
                        objhoja.Columns("AJ:AJ").entirecolumn.autofit
                        ' AK is column 37, the last SECUNDARIA grade 1 and 2 result column.
                        objhoja.Columns("AK:AK").entirecolumn.autofit

                    ' Grade 3 fits 36 columns, A to AJ.
                    Case "3"

                        objhoja.Columns("A:A").entirecolumn.autofit
                        objhoja.Columns("B:B").entirecolumn.autofit
                        objhoja.Columns("C:C").entirecolumn.autofit
                        objhoja.Columns("D:D").entirecolumn.autofit
                        objhoja.Columns("E:E").entirecolumn.autofit
                        objhoja.Columns("F:F").entirecolumn.autofit
                        objhoja.Columns("G:G").entirecolumn.autofit
                        objhoja.Columns("H:H").entirecolumn.autofit
                        objhoja.Columns("I:I").entirecolumn.autofit
                        objhoja.Columns("J:J").entirecolumn.autofit
                        objhoja.Columns("K:K").entirecolumn.autofit
                        objhoja.Columns("L:L").entirecolumn.autofit
                        objhoja.Columns("M:M").entirecolumn.autofit
                        objhoja.Columns("N:N").entirecolumn.autofit
                        objhoja.Columns("O:O").entirecolumn.autofit
                        objhoja.Columns("P:P").entirecolumn.autofit
                        objhoja.Columns("Q:Q").entirecolumn.autofit
                        objhoja.Columns("R:R").entirecolumn.autofit
                        objhoja.Columns("S:S").entirecolumn.autofit
                        objhoja.Columns("T:T").entirecolumn.autofit
                        objhoja.Columns("U:U").entirecolumn.autofit
                        objhoja.Columns("V:V").entirecolumn.autofit
                        objhoja.Columns("W:W").entirecolumn.autofit
                        objhoja.Columns("X:X").entirecolumn.autofit
                        objhoja.Columns("Y:Y").entirecolumn.autofit
                        objhoja.Columns("Z:Z").entirecolumn.autofit
                        objhoja.Columns("AA:AA").entirecolumn.autofit
                        objhoja.Columns("AB:AB").entirecolumn.autofit
                        objhoja.Columns("AC:AC").entirecolumn.autofit
                        objhoja.Columns("AD:AD").entirecolumn.autofit
                        objhoja.Columns("AE:AE").entirecolumn.autofit
                        objhoja.Columns("AF:AF").entirecolumn.autofit
                        objhoja.Columns("AG:AG").entirecolumn.autofit
                        objhoja.Columns("AH:AH").entirecolumn.autofit
                        objhoja.Columns("AI:AI").entirecolumn.autofit
                        ' AJ is column 36, the last SECUNDARIA grade 3 result column.
                        objhoja.Columns("AJ:AJ").entirecolumn.autofit


                End Select

        End Select

        ' Leaves A1 selected in the saved file.
        objhoja.Cells(1, 1).select()

        ' rs and dbt are the ones opened by whichever branch ran above, and they are closed before
        ' the workbook is saved.
        rs.Close()
        ' Clearing the reference after Close means the next call creates its own recordset in
        ' whichever case runs.
        rs = Nothing
        ' The connection is closed only after the recordset that uses it, which is the order ADO
        ' expects when both are open.
        dbt.Close()
        dbt = Nothing

        ' datos(8) selects the level tag for the file name: "2" gives pre, "3" to "5" give pri,
        ' and "6" gives sec. Any other value leaves nvle unchanged.
        Select Case datos(8)

            Case "2"

                nvle = "pre"

            Case "3"

                nvle = "pri"

            Case "4"

                nvle = "pri"

            Case "5"

                nvle = "pri"

            Case "6"

                nvle = "sec"


        End Select

        ' The file name is resultados + datos(0) + "." + regresa_turno + "_" + Grado + "°_" + nvle
        ' + ".xls". It goes straight into the data folder ruta, which must already exist. For
        ' example, datos(0) "ABC", shift VESPERTINO (2), Grado "3" and nvle "pri" give
        ' resultadosABC.2_3°_pri.xls. The same inputs always build the same name, so a repeat
        ' export targets the earlier file.
        objlibro.SaveAs(ruta & "resultados" & datos(0) & "." & regresa_turno & "_" & Grado & "°_" & nvle & ".xls")

        ' After SaveAs, the workbook's path is the newly named file, so Save writes to that same
        ' file again. With alerts off, no prompt appears.
        objlibro.Save()
        ' Close runs after the save, so no unsaved changes remain to prompt about. The workbook
        ' closes inside the hidden instance, which is still running at this point.
        objlibro.Close()

        ' The hidden Excel is quit, so no Excel process stays running after the export.
        objappExcel.Quit()
        ' The variable is cleared only after Quit, because Quit needs the live reference. From
        ' here on the method holds no reference to the application.
        objappExcel = Nothing
        ' The closed workbook reference is cleared last; nothing uses it after Close.
        objlibro = Nothing

    End Sub

End Class

' Stand-in for the COM ADODB interop assembly: ADODB.Connection.
' A Jet connection string (Provider=Microsoft.Jet.OLEDB.4.0;Data Source=<file.mdb>;...) opens that
' file as an SQLite database through Mono.Data.Sqlite; the password part is ignored. An ACE Excel
' connection string (Extended Properties="Excel 12.0 Xml;HDR=Yes") reads the workbook with
' ClosedXML and loads each sheet into an in-memory SQLite table named like [Hoja1$], its first
' row giving the column names. "\" and "/" are taken alike in the Data Source path.
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports ClosedXML.Excel
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection
        Friend Sqlite As SqliteConnection
        Friend IsExcel As Boolean

        Public Sub Open(ConnectionString As String)
            Dim source As String = Nothing
            IsExcel = False
            For Each part As String In ConnectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq < 0 Then Continue For
                Select Case part.Substring(0, eq).Trim().ToUpperInvariant()
                    Case "DATA SOURCE"
                        source = part.Substring(eq + 1).Trim()
                    Case "EXTENDED PROPERTIES"
                        IsExcel = part.IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0
                End Select
            Next
            If source Is Nothing Then
                Throw Fail(Unspecified, "La cadena de conexión no indica el origen de datos.")
            End If
            source = Regex.Replace(source.Replace("\"c, "/"c), "/{2,}", "/")
            ' Like Jet, a missing file is an error; SQLite would create an empty database.
            If Not File.Exists(source) Then
                Throw Fail(Unspecified, "No se encuentra el archivo '" & source & "'.")
            End If
            Close()
            Try
                If IsExcel Then
                    Sqlite = LoadWorkbook(source)
                Else
                    Dim settings As New SqliteConnectionStringBuilder With {.DataSource = source, .FailIfMissing = True}
                    Sqlite = New SqliteConnection(settings.ConnectionString)
                    Sqlite.Open()
                End If
            Catch ex As Exception When Not TypeOf ex Is Runtime.InteropServices.COMException
                Sqlite = Nothing
                Throw Fail(Unspecified, "No se puede abrir '" & source & "': " & ex.Message)
            End Try
        End Sub

        Public Sub Execute(CommandText As String)
            Run(CommandText, Nothing)
        End Sub

        ' Open only once Open has succeeded, and until Close.
        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Sqlite Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        ' The one Jet idiom the program's SQL has that SQLite lacks is "Delete * From".
        Friend Function NewCommand(sql As String, values As List(Of Object)) As SqliteCommand
            If Sqlite Is Nothing Then
                Throw Fail(NoConnection, "La conexión está cerrada.")
            End If
            Dim cmd As SqliteCommand = Sqlite.CreateCommand()
            cmd.CommandText = Regex.Replace(sql, "^\s*delete\s+\*\s+from\b", "DELETE FROM", RegexOptions.IgnoreCase)
            If values IsNot Nothing Then
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
            End If
            Return cmd
        End Function

        ' Runs a statement that returns no rows; "?" markers take values in order.
        Friend Sub Run(sql As String, values As List(Of Object))
            Try
                Using cmd As SqliteCommand = NewCommand(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw FromSqlite(ex, IsExcel)
            End Try
        End Sub

        Friend Function LastRowId() As Long
            Using cmd As SqliteCommand = NewCommand("SELECT last_insert_rowid()", Nothing)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Function

        ' HDR=Yes: row 1 of each sheet's used range names the columns (blank or repeated names
        ' become F1, F2, ... by position, as ACE names them). Cells: numbers as Double, text as
        ' String, empty as NULL. Columns have no type, so GRADO = 3 matches a numeric cell.
        Private Shared Function LoadWorkbook(path As String) As SqliteConnection
            Dim memory As New SqliteConnection("Data Source=:memory:")
            memory.Open()
            Using book As New XLWorkbook(path), work As SqliteTransaction = memory.BeginTransaction()
                For Each sheet As IXLWorksheet In book.Worksheets
                    Dim used As IXLRange = sheet.RangeUsed()
                    Dim width As Integer = If(used Is Nothing, 1, used.ColumnCount())
                    Dim names As New List(Of String)
                    For c As Integer = 1 To width
                        Dim name As String = If(used Is Nothing, "", used.Cell(1, c).GetString().Trim())
                        If name = "" OrElse names.Contains(name, StringComparer.OrdinalIgnoreCase) Then name = "F" & c
                        names.Add(name)
                    Next
                    Dim table As String = Quote(sheet.Name & "$")
                    Using create As New SqliteCommand("CREATE TABLE " & table & " (" & String.Join(", ", names.Select(Function(n) Quote(n) & " COLLATE NOCASE")) & ")", memory)
                        create.ExecuteNonQuery()
                    End Using
                    If used Is Nothing Then Continue For
                    Dim marks As String = String.Join(", ", Enumerable.Repeat("?", width))
                    For r As Integer = 2 To used.RowCount()
                        Using insert As New SqliteCommand("INSERT INTO " & table & " VALUES (" & marks & ")", memory)
                            For c As Integer = 1 To width
                                insert.Parameters.Add(New SqliteParameter With {.Value = CellValue(used.Cell(r, c))})
                            Next
                            insert.ExecuteNonQuery()
                        End Using
                    Next
                Next
                work.Commit()
            End Using
            Return memory
        End Function

        Private Shared Function CellValue(cell As IXLCell) As Object
            If cell.IsEmpty() Then Return DBNull.Value
            Dim v As Object = cell.Value
            If TypeOf v Is String AndAlso CStr(v) = "" Then Return DBNull.Value
            Return v
        End Function

        Friend Shared Function Quote(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

    End Class

End Namespace

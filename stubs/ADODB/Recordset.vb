' Stand-in for the COM ADODB interop assembly: ADODB.Recordset (and RecordsetClass), Fields and
' Field. Every open is a static cursor: all rows are read at once, so RecordCount is exact.
' A "Select <columns> From <table> [Where ...] [Order By ...]" is updatable: AddNew + Update
' inserts the row, field edits + Update write it back by rowid, Delete deletes the current row.
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Recordset
        Private Enum Pending
            None
            Edit
            Add
        End Enum

        Private ReadOnly _fields As New Fields
        Private ReadOnly rows As New List(Of Object())
        Private ReadOnly rowIds As New List(Of Long)
        Private ReadOnly changed As New SortedSet(Of Integer)
        Private conn As Connection
        Private table As String
        Private position As Integer
        Private state As Pending

        ' Source is SQL text or a Command (whose connection is used when ActiveConnection is
        ' omitted). Every caller asks for a static cursor with optimistic locking.
        Public Sub Open(Source As Object, Optional ActiveConnection As Connection = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
            ' CursorType and LockType are never read here, unlike ADO, which honours them:
            ' whatever the caller passes, all rows are read at once and stay a snapshot, as with a
            ' static cursor.
            Dim sql As String
            Dim values As List(Of Object) = Nothing
            Dim cmd As Command = TryCast(Source, Command)
            If cmd IsNot Nothing Then
                sql = cmd.CommandText
                values = cmd.Parameters.Values()
                If ActiveConnection Is Nothing Then ActiveConnection = cmd.ActiveConnection
            Else
                sql = CStr(Source)
            End If
            If ActiveConnection Is Nothing Then
                Throw Fail(NoConnection, "No hay una conexión abierta para el Recordset.")
            End If
            ' Unlike ADO, which raises an error when Open is called on a recordset that is already
            ' open, this stub silently closes it first, dropping any pending AddNew or edits
            ' without writing them.
            Close()
            conn = ActiveConnection
            table = UpdatableTable(sql)
            If table IsNot Nothing Then
                sql = Regex.Replace(sql, "^\s*select\s", "SELECT rowid AS __rowid__, ", RegexOptions.IgnoreCase)
            End If
            Dim skip As Integer = If(table Is Nothing, 0, 1)
            Try
                Using query As SqliteCommand = conn.NewCommand(sql, values), reader As SqliteDataReader = query.ExecuteReader()
                    For i As Integer = skip To reader.FieldCount - 1
                        _fields.List.Add(New Field(Me, i - skip, reader.GetName(i), reader.GetDataTypeName(i)))
                    Next
                    While reader.Read()
                        If table IsNot Nothing Then rowIds.Add(reader.GetInt64(0))
                        Dim row(_fields.List.Count - 1) As Object
                        For i As Integer = 0 To row.Length - 1
                            row(i) = _fields.List(i).FromStore(reader.GetValue(i + skip))
                        Next
                        rows.Add(row)
                    End While
                End Using
            Catch ex As SqliteException
                Throw FromSqlite(ex, conn.IsExcel)
            End Try
            position = 0
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return position >= rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        ' As in ADO, leaving a row with pending changes (moving, or AddNew) saves them first.
        Public Sub MoveFirst()
            If rows.Count = 0 Then Throw NoRecord()
            Update()
            position = 0
        End Sub

        Public Sub MoveLast()
            If rows.Count = 0 Then Throw NoRecord()
            Update()
            position = rows.Count - 1
        End Sub

        Public Sub MoveNext()
            If position >= rows.Count Then Throw NoRecord()
            Update()
            position += 1
        End Sub

        ' Past either end the recordset is at EOF (or before the first row).
        Public Sub Move(NumRecords As Integer)
            If rows.Count = 0 Then Throw NoRecord()
            Update()
            position = Math.Max(-1, Math.Min(rows.Count, position + NumRecords))
        End Sub

        Public Sub AddNew()
            If table Is Nothing Then Throw ReadOnlySet()
            Update()
            rows.Add(Enumerable.Repeat(Of Object)(DBNull.Value, _fields.List.Count).ToArray())
            rowIds.Add(0)
            position = rows.Count - 1
            state = Pending.Add
            changed.Clear()
        End Sub

        ' Writes the pending new row or edits; with nothing pending it does nothing.
        Public Sub Update()
            If state = Pending.None Then Return
            If table Is Nothing Then Throw ReadOnlySet()
            Dim row As Object() = CurrentRow()
            Dim names As List(Of String) = changed.Select(Function(i) Connection.Quote(_fields.List(i).Name)).ToList()
            Dim values As List(Of Object) = changed.Select(Function(i) row(i)).ToList()
            If state = Pending.Add Then
                If names.Count = 0 Then
                    conn.Run("INSERT INTO " & Connection.Quote(table) & " DEFAULT VALUES", Nothing)
                Else
                    conn.Run("INSERT INTO " & Connection.Quote(table) & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", names.Count)) & ")", values)
                End If
                rowIds(position) = conn.LastRowId()
            ElseIf names.Count > 0 Then
                values.Add(rowIds(position))
                conn.Run("UPDATE " & Connection.Quote(table) & " SET " & String.Join(", ", names.Select(Function(n) n & " = ?")) & " WHERE rowid = ?", values)
            End If
            state = Pending.None
            changed.Clear()
        End Sub

        Public Sub Delete()
            CurrentRow()
            If table Is Nothing Then Throw ReadOnlySet()
            conn.Run("DELETE FROM " & Connection.Quote(table) & " WHERE rowid = ?", New List(Of Object) From {rowIds(position)})
            ' Unlike ADO, where the deleted row stays current until the next move, the row is
            ' removed at once. The position then holds the following row (or is at EOF), so a
            ' MoveNext right after Delete skips that row.
            rows.RemoveAt(position)
            rowIds.RemoveAt(position)
            state = Pending.None
        End Sub

        Public Sub Close()
            rows.Clear()
            rowIds.Clear()
            changed.Clear()
            _fields.List.Clear()
            conn = Nothing
            table = Nothing
            state = Pending.None
        End Sub

        Friend Function CurrentRow() As Object()
            If position < 0 OrElse position >= rows.Count Then Throw NoRecord()
            Return rows(position)
        End Function

        Friend Sub SetValue(ordinal As Integer, value As Object)
            CurrentRow()(ordinal) = value
            changed.Add(ordinal)
            If state = Pending.None Then state = Pending.Edit
        End Sub

        ' The table of a plain single-table select; Nothing for DISTINCT, GROUP BY, COUNT(*) etc.
        Private Shared Function UpdatableTable(sql As String) As String
            Dim m As Match = Regex.Match(sql, "^\s*select\s+([\w\s,*]+?)\s+from\s+\[?([\w$]+)\]?(\s+(where|order)\b.*)?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success OrElse Regex.IsMatch(m.Groups(1).Value, "^\s*distinct\b", RegexOptions.IgnoreCase) OrElse Regex.IsMatch(sql, "\bgroup\s+by\b", RegexOptions.IgnoreCase) Then
                Return Nothing
            End If
            Return m.Groups(2).Value
        End Function

        Private Shared Function NoRecord() As Runtime.InteropServices.COMException
            Return Fail(NoCurrentRecord, "BOF o EOF es True, o el registro actual se eliminó. La operación requiere un registro actual.")
        End Function

        Private Shared Function ReadOnlySet() As Runtime.InteropServices.COMException
            Return Fail(NotSupported, "El Recordset no admite actualizaciones.")
        End Function
    End Class

    ' The interop's coclass name; the program creates some recordsets as New RecordsetClass.
    Public Class RecordsetClass
        Inherits Recordset
    End Class

    Public Class Fields
        Friend ReadOnly List As New List(Of Field)

        ' By name (any case) or by ordinal; rs.Fields!Name is Fields("Name").
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each f As Field In List
                        If String.Equals(f.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                ElseIf IsNumeric(Index) AndAlso CInt(Index) >= 0 AndAlso CInt(Index) < List.Count Then
                    Return List(CInt(Index))
                End If
                Throw Fail(ItemNotFound, "No se encontró el elemento '" & CStr(Index) & "' en la colección.")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Public Class Field
        ' What the column's declared type lets it hold.
        Private Enum Holds
            Anything
            Text
            Whole
            Real
            SingleReal
        End Enum

        Private ReadOnly owner As Recordset
        Private ReadOnly ordinal As Integer
        Private ReadOnly kind As Holds
        Private ReadOnly _name As String
        ' A text column's size, as TEXT(70) declares it; 0 when it has none.
        Private ReadOnly size As Integer

        Friend Sub New(owner As Recordset, ordinal As Integer, name As String, declaredType As String)
            Me.owner = owner
            Me.ordinal = ordinal
            _name = name
            Dim t As String = If(declaredType, "").ToUpperInvariant()
            If t.Contains("CHAR") OrElse t.Contains("TEXT") OrElse t.Contains("CLOB") Then
                kind = Holds.Text
                Dim m As Match = Regex.Match(t, "\((\d+)\)")
                If m.Success Then size = CInt(m.Groups(1).Value)
            ElseIf t.Contains("INT") Then
                kind = Holds.Whole
            ElseIf t.Contains("SINGLE") Then
                kind = Holds.SingleReal
            ElseIf t.Contains("REAL") OrElse t.Contains("DOUB") OrElse t.Contains("FLOA") OrElse t.Contains("NUM") OrElse t.Contains("DEC") Then
                kind = Holds.Real
            Else
                kind = Holds.Anything
            End If
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public Property Value As Object
            Get
                Return owner.CurrentRow()(ordinal)
            End Get
            Set(value As Object)
                owner.SetValue(ordinal, ToStore(value))
            End Set
        End Property

        ' As Jet gives them: whole numbers (Long) as Integer, Single columns as Single.
        Friend Function FromStore(v As Object) As Object
            If TypeOf v Is Long Then
                If kind = Holds.Real OrElse kind = Holds.SingleReal Then
                    v = CDbl(v)
                ElseIf CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then
                    v = CInt(v)
                End If
            End If
            If kind = Holds.SingleReal AndAlso TypeOf v Is Double Then v = CSng(v)
            Return v
        End Function

        ' Numeric text goes into a numeric column as its number; anything else a numeric column
        ' cannot hold, and text longer than its column's size, is Jet's multiple-step error.
        Private Function ToStore(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            If kind = Holds.Anything Then Return value
            If kind = Holds.Text Then
                If size > 0 AndAlso CStr(value).Length > size Then
                    Throw Fail(MultipleStep, "La operación de varios pasos generó errores: el campo '" & _name & "' admite " & size & " caracteres.")
                End If
                Return CStr(value)
            End If
            Try
                If TypeOf value Is String AndAlso Not IsNumeric(value) Then Throw New InvalidCastException()
                Dim number As Double = CDbl(value)
                Select Case kind
                    Case Holds.Whole
                        Return CInt(number)
                    Case Holds.SingleReal
                        ' Stored as the Single's shortest decimal, so 33.3 stays 33.3 in the file.
                        Return Double.Parse(CSng(number).ToString("R", Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
                    Case Else
                        Return number
                End Select
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Throw Fail(MultipleStep, "La operación de varios pasos generó errores: el campo '" & _name & "' no admite el valor '" & CStr(value) & "'.")
            End Try
        End Function
    End Class

End Namespace

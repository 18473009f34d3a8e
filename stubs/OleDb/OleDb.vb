' Stand-in for System.Data.OleDb (OleDbConnection, OleDbDataAdapter and what SelectCommand gives),
' compiled into DALVOMEX so that these types take precedence over the framework's, whose OleDb
' cannot reach Jet here. Only what Form13 and Form15 call: an adapter made from SQL text and a
' connection, AddWithValue for the "?" markers (bound in order) and Fill. Fill reads through the
' ADODB stand-in, with the same connection string, so the SQL is handled in one place.
Imports System.Collections.Generic
Imports System.Linq

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Text As String

        Public Sub New(connectionString As String)
            Text = connectionString
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly CommandText As String
        Friend ReadOnly Connection As OleDbConnection

        Friend Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Parameters As New OleDbParameterCollection
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Fills the data set's table "Table" (made on the first fill, later fills add rows and
        ' any missing columns) and returns the number of rows read.
        Public Function Fill(dataSet As DataSet) As Integer
            Dim db As New ADODB.Connection
            db.Open(SelectCommand.Connection.Text)
            Try
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = db
                cmd.CommandText = SelectCommand.CommandText
                For Each v As Object In SelectCommand.Parameters.Values
                    If TypeOf v Is String Then
                        cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, CStr(v).Length), v))
                    Else
                        cmd.Parameters.Append(cmd.CreateParameter(, ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , v))
                    End If
                Next
                Dim rs As New ADODB.Recordset
                rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                Dim rows As New List(Of Object())
                Do While Not rs.EOF
                    Dim row(rs.Fields.Count - 1) As Object
                    For i As Integer = 0 To row.Length - 1
                        row(i) = rs.Fields(i).Value
                    Next
                    rows.Add(row)
                    rs.MoveNext()
                Loop
                Dim table As DataTable = If(dataSet.Tables("Table"), dataSet.Tables.Add("Table"))
                Dim columns(rs.Fields.Count - 1) As DataColumn
                For i As Integer = 0 To columns.Length - 1
                    Dim ordinal As Integer = i
                    columns(i) = table.Columns(rs.Fields(i).Name)
                    If columns(i) Is Nothing Then
                        ' The column's type is that of its first value (text when all are NULL).
                        Dim sample As Object = rows.Select(Function(r) r(ordinal)).FirstOrDefault(Function(x) Not IsDBNull(x))
                        columns(i) = table.Columns.Add(rs.Fields(i).Name, If(sample Is Nothing, GetType(String), sample.GetType()))
                    End If
                Next
                For Each row As Object() In rows
                    Dim added As DataRow = table.NewRow()
                    For i As Integer = 0 To row.Length - 1
                        added(columns(i)) = row(i)
                    Next
                    table.Rows.Add(added)
                Next
                rs.Close()
                Return rows.Count
            Finally
                db.Close()
            End Try
        End Function
    End Class

End Namespace

' Stand-in for the COM ADODB interop assembly: the errors ADO and the Jet/ACE providers raise,
' as COMExceptions with their HRESULTs. Visual Basic's Err.Number gives the HRESULT, or the ADO
' error number (3021, 3265, ...) for the &H800A.... codes, as Form6's handler expects.
Imports System.Runtime.InteropServices

Namespace ADODB

    Friend Module AdoErrors

        ' Provider failure with no closer code: a file that cannot be opened, an Excel sheet that
        ' is not in the workbook.
        Friend Const Unspecified As Integer = -2147467259
        ' Jet: "no value given for one or more required parameters", i.e. a name in the query
        ' that is not a column.
        Friend Const MissingValue As Integer = -2147217904
        ' Multiple-step operation: a value the column cannot hold.
        Friend Const MultipleStep As Integer = -2147217887
        Friend Const SyntaxError As Integer = -2147217900
        Friend Const NoSuchTable As Integer = -2147217865
        ' ADO 3021: no current record (BOF or EOF).
        Friend Const NoCurrentRecord As Integer = &H800A0BCD
        ' ADO 3265: item not found in the collection.
        Friend Const ItemNotFound As Integer = &H800A0CC1
        ' ADO 3251: the recordset does not support the operation (not updatable).
        Friend Const NotSupported As Integer = &H800A0CB3
        ' ADO 3709: the connection is closed or missing.
        Friend Const NoConnection As Integer = &H800A0E7D

        Friend Function Fail(code As Integer, message As String) As COMException
            Return New COMException(message, code)
        End Function

        ' Maps an SQLite error onto the code Jet (or ACE, for a workbook) gives for the same fault.
        Friend Function FromSqlite(ex As Exception, excel As Boolean) As COMException
            Dim detail As String = ex.Message.Replace(vbCr, " ").Replace(vbLf, " ")
            If detail.Contains("no such column") Then
                Return Fail(MissingValue, "No se dio ningún valor para uno o más de los parámetros requeridos (" & detail & ").")
            ElseIf detail.Contains("no such table") Then
                Return Fail(If(excel, Unspecified, NoSuchTable), "No se encuentra la tabla o la hoja (" & detail & ").")
            ElseIf detail.Contains("syntax error") Then
                Return Fail(SyntaxError, "Error de sintaxis en la instrucción SQL (" & detail & ").")
            End If
            Return Fail(Unspecified, detail)
        End Function

    End Module

End Namespace

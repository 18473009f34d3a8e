' Stand-in for the COM ADODB interop assembly: ADODB.Command, Parameters and Parameter. The
' command text's "?" markers take the appended parameters' values in order.
Namespace ADODB

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public Property CommandType As CommandTypeEnum
        Public ReadOnly Property Parameters As New Parameters

        ' Name and Size are accepted as ADO takes them; the value is bound as Type says.
        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter(Type, Value)
        End Function

        ' Runs a statement that returns no rows (the program's parameterised Delete).
        Public Sub Execute()
            If ActiveConnection Is Nothing Then
                Throw Fail(NoConnection, "El comando no tiene una conexión abierta.")
            End If
            ActiveConnection.Run(CommandText, Parameters.Values())
        End Sub
    End Class

    Public Class Parameters
        Private ReadOnly list As New List(Of Parameter)

        Public Sub Append(NewParameter As Parameter)
            list.Add(NewParameter)
        End Sub

        Friend Function Values() As List(Of Object)
            Return list.ConvertAll(Function(p) p.Bound())
        End Function
    End Class

    Public Class Parameter
        Private ReadOnly type As DataTypeEnum
        Private ReadOnly value As Object

        Friend Sub New(type As DataTypeEnum, value As Object)
            Me.type = type
            Me.value = value
        End Sub

        Friend Function Bound() As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            Select Case type
                Case DataTypeEnum.adVarWChar
                    Return CStr(value)
                Case DataTypeEnum.adDouble
                    Return CDbl(value)
            End Select
            Return value
        End Function
    End Class

End Namespace

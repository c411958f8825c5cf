' Stand-in for ADODB (COM): Command, Parameters and Parameter; `?` placeholders bound in Append order.
Namespace ADODB

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New ADODB.Parameters

        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarChar, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>
        ''' The Parameters and Options arguments are ignored in this stub, unlike ADO, where an
        ''' array passed as Parameters replaces the appended parameter values for this run and
        ''' Options changes how the command runs.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            If ActiveConnection Is Nothing Then Connection.Erro(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Return ActiveConnection.Executa(CommandText, Me.Parameters.mLista, RecordsAffected)
        End Function
    End Class

    Public Class Parameters
        Friend mLista As New List(Of Parameter)

        Public Sub Append(ByVal Object1 As Parameter)
            mLista.Add(Object1)
        End Sub
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

End Namespace

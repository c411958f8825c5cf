' Stand-in for ADODB (COM): Connection, Recordset, Command, Parameter over MySqlConnector and MariaDB.

Namespace ADODB

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
        adAsyncExecute = 16
        adExecuteNoRecords = 128
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum DataTypeEnum
        adVarChar = 200
    End Enum

    Public Class Connection
        Private mCnx As MySqlConnection
        Private mTrans As MySqlTransaction
        Private mTexto As String = ""

        ' Once open, the driver's form of it, which leaves the password out.
        Public Property ConnectionString As String
            Get
                Return If(mCnx IsNot Nothing, mCnx.ConnectionString, mTexto)
            End Get
            Set(ByVal value As String)
                mTexto = value
            End Set
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(mCnx IsNot Nothing AndAlso mCnx.State = ConnectionState.Open, 1, 0)
            End Get
        End Property

        ' Takes a MySqlConnector connection string (Server, Port, Database, User ID, Password ...).
        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If State = 1 Then Erro(3705, "Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then mTexto = ConnectionString
            Try
                Dim b As New MySqlConnectionStringBuilder(mTexto)
                b.TreatTinyAsBoolean = False
                b.ConvertZeroDateTime = True
                b.AllowUserVariables = True
                b.NoBackslashEscapes = True
                mCnx = New MySqlConnection(b.ConnectionString)
                mCnx.Open()
            Catch ex As Exception When Not TypeOf ex Is COMException
                mCnx = Nothing
                Throw New COMException(ex.Message, &H80004005)
            End Try
        End Sub

        ''' <summary>
        ''' Closing a connection that is not open just returns in this stub, while ADO raises error
        ''' 3704 when Close is called on a closed Connection.
        ''' </summary>
        Public Sub Close()
            If mCnx Is Nothing Then Exit Sub
            mTrans = Nothing
            mCnx.Dispose()
            mCnx = Nothing
        End Sub

        ' The rows are read at once, so the recordset stays usable while other statements run.
        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            ' Options is ignored in this stub, so adExecuteNoRecords or adAsyncExecute still runs
            ' synchronously and gives back a Recordset, while ADO returns Nothing for
            ' adExecuteNoRecords and starts the statement asynchronously for adAsyncExecute.
            Return Executa(CommandText, Nothing, RecordsAffected)
        End Function

        Friend Function Executa(ByVal sql As String, ByVal params As List(Of Parameter), ByRef afetados As Object) As Recordset
            If State = 0 Then Erro(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Try
                Using cmd As New MySqlCommand(sql, mCnx, mTrans)
                    If params IsNot Nothing Then
                        For Each p As Parameter In params
                            cmd.Parameters.Add(New MySqlParameter With {.Value = If(p.Value Is Nothing, DBNull.Value, p.Value)})
                        Next
                    End If
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        Dim rs As New Recordset(rd)
                        Do While rd.NextResult()
                        Loop
                        afetados = rd.RecordsAffected
                        Return rs
                    End Using
                End Using
            Catch ex As Exception When Not TypeOf ex Is COMException
                Throw New COMException(ex.Message, &H80004005)
            End Try
        End Function

        Public Function BeginTrans() As Integer
            If State = 0 Then Erro(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            If mTrans IsNot Nothing Then Throw New COMException("Only one transaction can be active on this session.", &H8004D013)
            mTrans = mCnx.BeginTransaction()
            Return 1
        End Function

        Public Sub CommitTrans()
            FimTrans(True)
        End Sub

        Public Sub RollbackTrans()
            FimTrans(False)
        End Sub

        Private Sub FimTrans(ByVal bConfirma As Boolean)
            If mTrans Is Nothing Then Throw New COMException("No transaction is active.", &H8004D00E)
            Dim t As MySqlTransaction = mTrans
            mTrans = Nothing
            Try
                If bConfirma Then t.Commit() Else t.Rollback()
            Catch ex As Exception
                Throw New COMException(ex.Message, &H80004005)
            Finally
                t.Dispose()
            End Try
        End Sub

        ' ADO errors (3265, 3704 ...) reach VB as Err.Number = nro.
        Friend Shared Sub Erro(ByVal nro As Integer, ByVal msg As String)
            Throw New COMException(msg, &H800A0000 Or nro)
        End Sub
    End Class

End Namespace

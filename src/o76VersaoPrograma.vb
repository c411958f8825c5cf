''' <summary>
''' Holds one program's name, version, size and date-time, reads the matching row of
''' SIS_VERSAO_PROGRAMA and writes it back. Callers set BD and NomePrograma, then call MontaSet,
''' which queries by name and copies the first row into the fields through sMoveDados, or call
''' Salva, which looks the name up and then inserts or updates. Results come back through Retorno: 0
''' for success, 1 when no row was found, 2 for a missing connection or a handled error. The
''' recordset from MontaSet stays in mvarDset between calls and is closed by the next MontaSet if it
''' is still open.
''' </summary>
Friend Class o76VersaoPrograma

    ''' <summary>
    ''' Connection that every query runs on; MontaSet stops with Retorno 2 when it is Nothing.
    ''' </summary>
    Private mvarCn As ADODB.Connection ' local copy
    Private mvarDset As ADODB.Recordset ' local copy
    ''' <summary>
    ''' Outcome of the last MontaSet, Salva or sMoveDados call, read through Retorno.
    ''' </summary>
    Private mvarRetorno As Short ' local copy
    Private mvarTotalSet As Boolean ' local copy
    Private mvarOrdemSet As Short ' local copy

    Private mvarTipoBanco As Short

    Private mvpgNomePrograma As String
    Private mvpgVersao As String
    Private mvpgTamanho As Integer
    Private mvpgDataHora As String

    Public Property NomePrograma() As String
        Get
            Return mvpgNomePrograma
        End Get
        Set(ByVal Value As String)
            mvpgNomePrograma = Value
        End Set
    End Property

    Public Property VERSAO() As String
        Get
            Return mvpgVersao
        End Get
        Set(ByVal Value As String)
            mvpgVersao = Value
        End Set
    End Property

    Public Property Tamanho() As Integer
        Get
            Return mvpgTamanho
        End Get
        Set(ByVal Value As Integer)
            mvpgTamanho = Value
        End Set
    End Property

    Public Property DataHora() As String
        Get
            Return mvpgDataHora
        End Get
        Set(ByVal Value As String)
            mvpgDataHora = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True, overwriting any value given earlier
    ''' through TotalSet.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, for example
    ''' D'AGUA becomes D''AGUA.
    ''' </summary>
    Private Function fTextoSQL(ByVal pTexto As String) As String
        Return Replace(pTexto, "'", "''")
    End Function

    Public Sub MontaSet()

        'Montar uma visualização da tabela, usando um SELECT
        On Error GoTo MontaSet_Err
        Dim sSQL As String
        sSQL = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oVersaoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        Else
            ' State 1 is adStateOpen, so only an open recordset is closed before a new one
            ' replaces it.
            If Not IsNothing(mvarDset) AndAlso mvarDset.State = 1 Then mvarDset.Close()
            'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            mvarDset = Nothing

            mvarDset = New ADODB.Recordset

            sSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"

            ' Matches on the full name, while Salva looks up and stores only the first 8
            ' characters, so both reach the same row only when the name has at most 8 characters.
            sSQL = sSQL & " WHERE vpgNomePrograma ='" & fTextoSQL(mvpgNomePrograma) & "'"

            mvarDset = mvarCn.Execute(sSQL)

            ' With no row for the name, the properties keep their current values and Retorno
            ' becomes 1.
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            Else
                ' sMoveDados copies the first row into the fields and sets Retorno itself.
                sMoveDados()
                Exit Sub
            End If
        End If

MontaSet_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub
    
    Public Sub Salva()

        'Incluir ou Alterar um registro, usando SQL próprio da classe
        On Error GoTo Salva_Err
        
        Dim sSQL As String
        Dim rec As ADODB.Recordset
        Dim Inclusao As Short

        sSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"

        ' Left truncates the key: a name ABCDEFGHIJ is looked up and saved as ABCDEFGH.
        sSQL = sSQL & " WHERE vpgNomePrograma ='" & fTextoSQL(Left(mvpgNomePrograma, 8)) & "'"

Salva_Busca:
        rec = mvarCn.Execute(sSQL)

        ' An empty result leads to an INSERT; any existing row leads to an UPDATE of that name's
        ' version, size and date-time.
        If rec.EOF Then
            Inclusao = True
        Else
            Inclusao = False

        End If

Salva_Grava:
        If Inclusao = True Then
            sSQL = "INSERT INTO SIS_VERSAO_PROGRAMA("

            sSQL = sSQL & "vpgNomePrograma,"

            sSQL = sSQL & "vpgVersao,"

            sSQL = sSQL & "vpgTamanho,"

            sSQL = sSQL & "vpgDataHora)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "'" & fTextoSQL(Left(mvpgNomePrograma, 8)) & "',"

            sSQL = sSQL & "'" & fTextoSQL(mvpgVersao) & "',"

            ' Tamanho is written unquoted as a number and is 0 when it was never set.
            sSQL = sSQL & mvpgTamanho & ","

            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "')"

        Else
            sSQL = "UPDATE SIS_VERSAO_PROGRAMA SET "

            sSQL = sSQL & "vpgVersao ='" & fTextoSQL(mvpgVersao) & "',"

            sSQL = sSQL & "vpgTamanho = " & mvpgTamanho & ","

            sSQL = sSQL & "vpgDataHora ='" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "'"

            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " vpgNomePrograma ='" & fTextoSQL(Left(mvpgNomePrograma, 8)) & "'"

        End If

        ' adExecuteNoRecords tells ADO that the statement returns no rows, so no recordset is
        ' built.
        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarRetorno = 0

Salva_Exit:
        If Not IsNothing(rec) Then rec.Close()
        rec = Nothing
        Exit Sub

Salva_Err:
        ' When the error handler returns 4, the code retries: from the lookup if no recordset was
        ' obtained yet, otherwise from the write step with Inclusao already decided.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva" & " Programa: " & mvpgNomePrograma) = 4 Then

            If IsNothing(rec) Then Resume Salva_Busca

            Resume Salva_Grava

        End If

        ' Any other handler result sets Retorno to 2 and goes to the cleanup, which closes rec if
        ' it exists.
        mvarRetorno = 2

        Resume Salva_Exit

    End Sub
    
    Private Sub sMoveDados()

        On Error GoTo sMoveDados_Err

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each DBNull column becomes an empty string or 0, so the fields never hold DBNull.
        If IsDBNull(mvarDset.Fields("vpgNomePrograma").Value) Then
            mvpgNomePrograma = ""
        Else
            mvpgNomePrograma = mvarDset.Fields("vpgNomePrograma").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgVersao").Value) Then
            mvpgVersao = ""
        Else
            mvpgVersao = mvarDset.Fields("vpgVersao").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgTamanho").Value) Then
            mvpgTamanho = 0
        Else
            mvpgTamanho = mvarDset.Fields("vpgTamanho").Value
        End If

        If IsDBNull(mvarDset.Fields("vpgDataHora").Value) Then
            mvpgDataHora = ""
        Else
            mvpgDataHora = mvarDset.Fields("vpgDataHora").Value
        End If

        mvarRetorno = 0

        Exit Sub

sMoveDados_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub
    
    Private Sub Class_Initialize_VB6()

        mvarCn = Nothing
        'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mvarDset = Nothing
        mvarTipoBanco = -1
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the release of mvarDset go ahead even if the state check or Close
    ''' raises.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not IsNothing(mvarDset) And mvarDset.State = 1 Then
            mvarDset.Close()
        End If
        'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' The text fields start as empty strings, so a new object queried or saved before any
    ''' assignment uses empty text, and Tamanho uses 0.
    ''' </summary>
    Public Sub New()

        mvarTipoBanco = -1
        mvpgNomePrograma = ""
        mvpgVersao = ""
        mvpgDataHora = ""
        Class_Initialize_VB6()

    End Sub
    

End Class

Option Strict Off
Option Explicit On
''' <summary>
''' Plan history of a benefit per company and period (Competencia). A row is keyed by company,
''' benefit, plan and period. Retorno is 0 on success, 1 when nothing is found, 2 on error, 15 when
''' inserting a row that exists, and 45 when updating a row that does not exist.
''' </summary>
Friend Class o77BenefHistPlano
	Implements IDisposable

	Private mvarCn As ADODB.Connection 'local copy
	Private mvarDset As ADODB.Recordset 'local copy
	Private mvarRetorno As Short 'local copy
	Private mvarTotalSet As Boolean 'local copy
	
    Private mbnpCodEmpresa As String
    Private mbnpCodBeneficio As String
    Private mbnpCodPlano As String
    Private mbnpDenominacao As String
    Private mbnpUnidade As String
    Private mbnpAnoMes As Short
    Private mbnpCompetencia As Integer

	' => DADOS LIDOS DO ARQUIVO
	
    Public Property AnoMes() As Short
		Get
            AnoMes = mbnpAnoMes
		End Get
		Set(ByVal Value As Short)
			mbnpAnoMes = Value
		End Set
	End Property
	
	Public Property Competencia() As Integer
		Get
			Competencia = mbnpCompetencia
		End Get
		Set(ByVal Value As Integer)
			mbnpCompetencia = Value
		End Set
	End Property
	
	' => CAMPOS NÃO EDITÁVEIS DO MODELO <=
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mbnpCodEmpresa
		End Get
		Set(ByVal Value As String)
			mbnpCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mbnpCodBeneficio
		End Get
		Set(ByVal Value As String)
			mbnpCodBeneficio = Value
		End Set
	End Property
	
	Public Property CodPlano() As String
		Get
			CodPlano = mbnpCodPlano
		End Get
		Set(ByVal Value As String)
			mbnpCodPlano = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mbnpDenominacao
		End Get
		Set(ByVal Value As String)
			mbnpDenominacao = Value
		End Set
	End Property
	
	Public Property Unidade() As String
		Get
			Unidade = mbnpUnidade
		End Get
		Set(ByVal Value As String)
			mbnpUnidade = Value
		End Set
	End Property
	
	' => PROPRIEDADE BD
	'  QUE INDICA A INSTANCIA DO CONNECTION
	'  ADO
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Setting BD switches TotalSet back on. Set TotalSet to False after BD when only one
			' plan is wanted.
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	' => PROPRIEDADE RETORNO
	'  DENTRE OUTROS VALORES 0 INDICA QUE
	'  NÃO HOUVE ERRO NO PROCESSAMENTO
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	' => DEFINE SE QUER MONTAR UM CAMPO
	' => PRA TODA A COLUNA   TRUE
	' => OU PENAS .....O TIPOLOGIA
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

    Private Function fTextoSQL(ByVal pTexto As String) As String
        Return Replace(pTexto, "'", "''")
    End Function
	
	' => PROCEDIMENTOS DE MONTAGEM DO SET UTILIZADOS PARA FAZER AS PESQUISAS
	' =>  SQLSet
	' => SERVE APENAS PARA MONTA UMA  VISUALI-
	' => ZAÇÃO DAS TABELAS NÃO PODENDO INCLUIR EM   OUTRAS
	' => TABELAS SE NECESSÁRIO FAZER NOVO SET
	Public Sub MontaSet()
		
        Dim sSQL As String ' CONTEM O SQL PASSADO PARA A CONSULTA
		
		' => MONTAGEM DO SQL
        sSQL = ""

        ' This check runs before the error handler is armed, so a missing connection shows only
        ' the message box.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefPlano:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Err

        ' A recordset left over from an earlier query is closed first. LeProximo then walks only
        ' the new one.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM BNF_BENEFICIO_HIST_PLANO"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        ' Competencia is numeric and goes in without quotes.
        sSQL = sSQL & " AND bnpCompetencia =" & mbnpCompetencia

        ' With TotalSet False the query narrows to the single CodPlano. With True it returns every
        ' plan of the period, ordered by plan code, to be read with LeProximo.
        If mvarTotalSet = False Then
            sSQL = sSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"
        Else
            sSQL = sSQL & " ORDER BY bnpCodPlano ASC"
        End If

        ' The recordset stays open on its first row, which LeProximo needs to go on from.
        mvarDset = mvarCn.Execute(sSQL)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
            Exit Sub
        End If

MontaSet_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
	End Sub
	
	' => PROCEDIMENTOS DE MONTAGEM DO SET UTILIZADOS PARA FAZER AS PESQUISAS
	' =>  SQLSet
	' => SERVE APENAS PARA MONTA UMA  VISUALI-
	' => ZAÇÃO DAS TABELAS NÃO PODENDO INCLUIR EM   OUTRAS
	' => TABELAS SE NECESSÁRIO FAZER NOVO SET
    Public Sub MontaSetCompet(ByRef plista As VBLibrary.VB6ListBox)
        Dim sSQL As String ' CONTEM O SQL PASSADO PARA A CONSULTA

        ' => MONTAGEM DO SQL
        sSQL = ""


        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefPlano:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSetCompet_Err

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            mvarDset = Nothing
        End If

        ' The list is cleared before the query, so with no periods it stays empty, and on error it
        ' may be partly filled.
        plista.Clear()

        sSQL = "SELECT DISTINCT bnpCompetencia FROM BNF_BENEFICIO_HIST_PLANO"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " ORDER BY bnpCompetencia ASC"

        mvarDset = mvarCn.Execute(sSQL)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Do While Not mvarDset.EOF
                ' Periods are added in ascending order. The mask puts a slash before the last two
                ' digits, e.g. 202403 is listed as 2024/03.
                plista.AddItem(VBLibrary.VB6Methods.Format6(mvarDset.Fields("bnpCompetencia").Value, "####\/0#", 0, 0), -1)
                mvarDset.MoveNext()
                ' Lets the form handle pending events between rows, so other handlers can run
                ' while the list fills.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
            mvarRetorno = 0
            Exit Sub
        End If

MontaSetCompet_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetCompet")
        mvarRetorno = 2
        Exit Sub


    End Sub
	
	' => INCLUI OU ALTERA UM REGISTRO
	' => UTILIZAR UMA SQL PROPRIO DA
	' => CLASSE
	Public Sub Salva(ByVal pModo As Short)
		
		' => PARAMETRO USADO PARA INDICAR ATUALIZAÇÃO OU  SALVAMENTO
		
        Dim sSQL As String ' CONTEM O SQL PASSADO PARA A CONSULTA
        Dim rec As ADODB.Recordset 'CONTEM UMA INSTANCIA COM O OBJ RECORDSET  DO DAO PARA  MANIPULAÇÃO DO RECORDSET
        Dim Inclusao As Short

        On Error GoTo Salva_Err

        ' => PRIMEIRO VERIFICAR SE JÁ EXISTE O REGISTRO
        ' => PARA ISSO SERÁ DADO UM SQL COM O VALOR DA QUERY
        ' => ANALISADO SE VIER VALOR NULO É INCLUSAO E SE ENCONTRAR
        ' => É ALTERAÇÃO
		
		' => MONTAGEM DO SQL
		
		' => VERIFICAR OS CAMPOS NULOS PARA OS   QUAIS DEVE SE SALVAR BRANCOS
        sSQL = "SELECT * FROM BNF_BENEFICIO_HIST_PLANO"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        sSQL = sSQL & " AND bnpCompetencia =" & mbnpCompetencia

        rec = mvarCn.Execute(sSQL)

        ' pModo 1 means insert only, and an existing row gives Retorno 15. Any other pModo means
        ' update only, and a missing row gives Retorno 45. Neither case writes anything.
        If rec.EOF Then
            If pModo = 1 Then
                Inclusao = True
            Else
                mvarRetorno = 45
                GoTo Salva_Exit
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Salva_Exit
            Else
                Inclusao = False

            End If
        End If

        If Inclusao = True Then
            sSQL = "INSERT INTO BNF_BENEFICIO_HIST_PLANO("

            sSQL = sSQL & "bnpCodEmpresa,"

            sSQL = sSQL & "bnpCodBeneficio,"

            sSQL = sSQL & "bnpCodPlano,"

            sSQL = sSQL & "bnpCompetencia,"

            sSQL = sSQL & "bnpDenominacao,"

            sSQL = sSQL & "bnpUnidade,"

            sSQL = sSQL & "bnpAnoMes)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "'" & fTextoSQL(mbnpCodEmpresa) & "',"

            sSQL = sSQL & "'" & fTextoSQL(mbnpCodBeneficio) & "',"

            sSQL = sSQL & "'" & fTextoSQL(mbnpCodPlano) & "',"

            sSQL = sSQL & mbnpCompetencia & ","

            ' Denominacao passes through CR_fCheckTexto, while the other texts go through
            ' fTextoSQL.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbnpDenominacao) & "',"

            sSQL = sSQL & "'" & fTextoSQL(mbnpUnidade) & "',"

            sSQL = sSQL & mbnpAnoMes & ")"
        Else
            ' An update never changes the key columns. To move a row to another plan or period,
            ' delete it and insert it again.
            sSQL = "UPDATE BNF_BENEFICIO_HIST_PLANO SET "

            sSQL = sSQL & "bnpDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mbnpDenominacao) & "',"

            sSQL = sSQL & "bnpUnidade ='" & fTextoSQL(mbnpUnidade) & "',"

            sSQL = sSQL & "bnpAnoMes = " & mbnpAnoMes

            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

            sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

            sSQL = sSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

            sSQL = sSQL & " AND bnpCompetencia =" & mbnpCompetencia
        End If

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarRetorno = 0

Salva_Exit:
        If Not rec Is Nothing Then rec.Close()
        'UPGRADE_NOTE: Object rec may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        rec = Nothing
        Exit Sub

' Any error, including a failed write, leaves Retorno 2 and still closes the lookup recordset.
Salva_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Salva_Exit

    End Sub
	
	' => MOVE OS DADOS DO RECORDSET PARA O  OBJETO DA CLASSE
	Private Sub sMoveDados()
		
		' Copies the current row into the properties. NULL text becomes "" and NULL numbers become
		' 0.
		On Error GoTo sMoveDados_Err
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("bnpCodEmpresa").Value) Then
			mbnpCodEmpresa = ""
		Else
			mbnpCodEmpresa = mvarDset.Fields("bnpCodEmpresa").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpCodBeneficio").Value) Then
			mbnpCodBeneficio = ""
		Else
			mbnpCodBeneficio = mvarDset.Fields("bnpCodBeneficio").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpCodPlano").Value) Then
			mbnpCodPlano = ""
		Else
			mbnpCodPlano = mvarDset.Fields("bnpCodPlano").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpCompetencia").Value) Then
			mbnpCompetencia = 0
		Else
			mbnpCompetencia = mvarDset.Fields("bnpCompetencia").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpDenominacao").Value) Then
			mbnpDenominacao = ""
		Else
			mbnpDenominacao = mvarDset.Fields("bnpDenominacao").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpUnidade").Value) Then
			mbnpUnidade = ""
		Else
			mbnpUnidade = mvarDset.Fields("bnpUnidade").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bnpAnoMes").Value) Then
			mbnpAnoMes = 0
		Else
			mbnpAnoMes = mvarDset.Fields("bnpAnoMes").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
sMoveDados_Err: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	' => PROCEDIMENTOS DA CLASSE PARA  EXCLUSAO DE UM REGISTRO
	' => CASO NECESSÁRIO COMPLETAR  COM AS EXCLUSOES
	' => EM OUTRAS TABELAS DO SISTEMA
	Public Sub Exclui()
		
		' => MONTAGEM DO SQL
        Dim sSQL As String
		sSQL = ""
		
		On Error GoTo Exclui_Err
		
        ' Deletes the plan row, then its value history in BNF_PLANO_HIST_VALOR for the same key.
        ' The two statements run separately: if the second fails, the first stays done and Retorno
        ' is 2.
        sSQL = "DELETE FROM BNF_BENEFICIO_HIST_PLANO"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        sSQL = sSQL & " AND bnpCompetencia =" & mbnpCompetencia

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        sSQL = "DELETE FROM BNF_PLANO_HIST_VALOR"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bpvCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bpvCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " AND bpvCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        sSQL = sSQL & " AND bpvCompetencia =" & mbnpCompetencia

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarRetorno = 0

        Exit Sub

Exclui_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub
	
    Public Sub ExcluiCompetencia()

        ' => MONTAGEM DO SQL
        Dim sSQL As String
        sSQL = ""

        On Error GoTo Exclui_Err

        ' Removes every plan of the period, not only CodPlano, and then all their values for that
        ' period. Errors are reported under the name Exclui.
        sSQL = "DELETE FROM BNF_BENEFICIO_HIST_PLANO"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " AND bnpCompetencia =" & mbnpCompetencia

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        sSQL = "DELETE FROM BNF_PLANO_HIST_VALOR"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " bpvCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"

        sSQL = sSQL & " AND bpvCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"

        sSQL = sSQL & " AND bpvCompetencia =" & mbnpCompetencia

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarRetorno = 0

        Exit Sub

Exclui_Err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
	End Sub
	
	' => SE DESEJAR NAVEGAR PELO RECORDSET
	' => UTILIZE MoveNext PARA RETORNAR PARA
	' => A VARIAVEIS DA CLASSE O PROXIMO
	' => REGISTRO DO RECORDSET
	Public Sub LeProximo()
		
		' => LEITURA DADO
		On Error Resume Next
		' Moves to the next row of the last MontaSet and loads it. Retorno is 1 at the end or when
		' there is no recordset. Errors do not stop this routine, so check Retorno.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If
		
		Exit Sub
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
	End Sub

    ''' <summary>
    ''' Text fields start empty. AnoMes and Competencia start at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mbnpCodEmpresa = ""
        mbnpCodBeneficio = ""
        mbnpCodPlano = ""
        mbnpDenominacao = ""
        mbnpUnidade = ""
        Class_Initialize_VB6()
    End Sub
    

''' <summary>
''' Closes the open recordset. The connection given in BD is left open for its owner.
''' </summary>
Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>Prevee de memory leaks cleaning.</summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        Class_Terminate_VB6()

    End Sub
End Class

Option Strict Off
Option Explicit On

Imports CR77Lib

''' <summary>
''' Holds the columns of one FILIAL row in private fields. MontaSet fills them from the database and
''' Salva writes them back. Every method reports its outcome through Retorno instead of raising: 0
''' ok, 1 no rows, 2 error, 15 or 45 from Salva.
''' </summary>
Friend Class oFilial
	Implements IDisposable
	'
	'==========================================================================================
	'   SUB-ROTINA..: oFilial
	'   OBJETIVO....: Permite manipular os dados da tabela de consulta de filiais.
	'------------------------------------------------------------------------------------------
	'   CÓDIGOS DE RETORNO:
	'       RETORNO     USO
	'           0       Retorno sem erros.
	'           1       Erro: tabela vazia
	'           2       Erro: erro não tratado ou inesperado.
	'==========================================================================================
	'
	'Objetos para acesso as tabelas
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	Dim mvarRetorno As Short
	Dim mvarTipoBanco As Short
	Dim mvarTpAcesso As Short
	'
	'Propriedades e variáveis do objeto
	'
	'Propriedades do arquivo FILIAL (consulta)
	'
	'Seq...: 1
	'Col...: Filial.Cod Empresa
	Private mfilCodEmpresa As String = "" 'Local copy
	'Seq...: 2
	'Col...: Filial.Nro.Filial
	'Restrição: 0 até 999 filiais
	Private mfilNroFilial As Short 'Local copy
	'Seq...: 3
	'Col...: Filial.Nome
	Private mfilNomeFilial As String = "" 'Local copy
	'Seq...: 4
	'Col...: Filial.CNPJ Completo do Login (FILIAL)
	Private mfilCGCCompleto As String = "" 'Local copy
	'Seq...: 5
	'Col...: Filial.Nro. CEI
	Private mfilCEINumero As String = "" 'Local copy
	'Seq...: 6
	'Col...: Filial.Nro. CPF
	Private mfilCPFNumero As String = "" 'Local copy
	'Seq...: 7
	'Col...: Filial.Nro. Inscr. Estadual
	Private mfilInscrEstadual As String = "" 'Local copy
	'Seq...: 8
	'Col...: Filial.Nro. Inscr. Municipal
	Private mfilInscrMunicipal As String = "" 'Local copy
	'Seq...: 9
	'Col...: Filial.End.Tipo da Rua
	Private mfilEndRua As String = "" 'Local copy
	'Seq...: 10
	'Col...: Filial.End.Número
	Private mfilEndNumero As String = "" 'Local copy
	'Seq...: 11
	'Col...: Filial.Complemento
	Private mfilEndComplem As String = "" 'Local copy
	'Seq...: 12
	'Col...: Filial.Bairro
	Private mfilEndBairro As String = "" 'Local copy
	'Seq...: 13
	'Col...: Filial.Cidade
	Private mfilEndCidade As String = "" 'Local copy
	'Seq...: 14
	'Col...: Filial.Estado
	Private mfilEndEstado As String = "" 'Local copy
	'Seq...: 15
	'Col...: Filial.CEP
	Private mfilEndCEP As String = "" 'Local copy
	'Seq...: 16
	'Col...: Filial.Telefone
	Private mfilTelefone As String = "" 'Local copy
	'Seq...: 17
	'Col...: Filial.Ramal
	Private mfilRamal As String = "" 'Local copy
	'Seq...: 18
	'Col...: Filial.Fax
	Private mfilFax As String = "" 'Local copy
	'Seq...: 19
	'Col...: Filial.Cód. Município IBGE
	Private mfilCodMunIBGE As String = "" 'Local copy
	'Seq...: 20
	'Col...: Filial.Reserva de Campos
	Private mfilReserva As String = "" 'Local copy

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mfilCodEmpresa
		End Get
		Set(ByVal Value As String)
			mfilCodEmpresa = Value
		End Set
	End Property

	''' <summary>
	''' Must be set before MontaSet: 1 selects a single branch, and any other value selects all
	''' branches of CodEmpresa.
	''' </summary>
	Public WriteOnly Property TpAcesso() As Short
		Set(ByVal Value As Short)
			mvarTpAcesso = Value
		End Set
	End Property

	''' <summary>
	''' Used with CodEmpresa as the row key in both the single-branch query and Salva.
	''' </summary>
	Public Property NroFilial() As Short
		Get
			NroFilial = mfilNroFilial
		End Get
		Set(ByVal Value As Short)
			mfilNroFilial = Value
		End Set
	End Property

	Public Property NomeFilial() As String
		Get
			NomeFilial = mfilNomeFilial
		End Get
		Set(ByVal Value As String)
			mfilNomeFilial = Value
		End Set
	End Property

	Public Property CGCCompleto() As String
		Get
			CGCCompleto = mfilCGCCompleto
		End Get
		Set(ByVal Value As String)
			mfilCGCCompleto = Value
		End Set
	End Property

	Public Property CEINumero() As String
		Get
			CEINumero = mfilCEINumero
		End Get
		Set(ByVal Value As String)
			mfilCEINumero = Value
		End Set
	End Property

	Public Property CPFNumero() As String
		Get
			CPFNumero = mfilCPFNumero
		End Get
		Set(ByVal Value As String)
			mfilCPFNumero = Value
		End Set
	End Property

	Public Property InscrEstadual() As String
		Get
			InscrEstadual = mfilInscrEstadual
		End Get
		Set(ByVal Value As String)
			mfilInscrEstadual = Value
		End Set
	End Property

	Public Property InscrMunicipal() As String
		Get
			InscrMunicipal = mfilInscrMunicipal
		End Get
		Set(ByVal Value As String)
			mfilInscrMunicipal = Value
		End Set
	End Property

	Public Property EndRua() As String
		Get
			EndRua = mfilEndRua
		End Get
		Set(ByVal Value As String)
			mfilEndRua = Value
		End Set
	End Property

	Public Property EndNumero() As String
		Get
			EndNumero = mfilEndNumero
		End Get
		Set(ByVal Value As String)
			mfilEndNumero = Value
		End Set
	End Property

	Public Property EndComplem() As String
		Get
			EndComplem = mfilEndComplem
		End Get
		Set(ByVal Value As String)
			mfilEndComplem = Value
		End Set
	End Property

	Public Property EndBairro() As String
		Get
			EndBairro = mfilEndBairro
		End Get
		Set(ByVal Value As String)
			mfilEndBairro = Value
		End Set
	End Property

	Public Property EndCidade() As String
		Get
			EndCidade = mfilEndCidade
		End Get
		Set(ByVal Value As String)
			mfilEndCidade = Value
		End Set
	End Property

	Public Property EndEstado() As String
		Get
			EndEstado = mfilEndEstado
		End Get
		Set(ByVal Value As String)
			mfilEndEstado = Value
		End Set
	End Property

	Public Property EndCEP() As String
		Get
			EndCEP = mfilEndCEP
		End Get
		Set(ByVal Value As String)
			mfilEndCEP = Value
		End Set
	End Property

	Public Property Telefone() As String
		Get
			Telefone = mfilTelefone
		End Get
		Set(ByVal Value As String)
			mfilTelefone = Value
		End Set
	End Property

	Public Property Ramal() As String
		Get
			Ramal = mfilRamal
		End Get
		Set(ByVal Value As String)
			mfilRamal = Value
		End Set
	End Property

	Public Property Fax() As String
		Get
			Fax = mfilFax
		End Get
		Set(ByVal Value As String)
			mfilFax = Value
		End Set
	End Property

	Public Property CodMunIBGE() As String
		Get
			CodMunIBGE = mfilCodMunIBGE
		End Get
		Set(ByVal Value As String)
			mfilCodMunIBGE = Value
		End Set
	End Property

	Public Property Reserva() As String
		Get
			Reserva = mfilReserva
		End Get
		Set(ByVal Value As String)
			mfilReserva = Value
		End Set
	End Property

	''' <summary>
	''' The connection is required by MontaSet and Salva and is never opened or closed by this
	''' class.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property

	''' <summary>
	''' Set by every public method. It is only meaningful right after a call, since nothing resets
	''' it in between.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property

	Public Sub MontaSet()
		'
		'   OBJETIVO....: Monta uma consulta SQL para carga e/ou consulta de registros.
		'  ENTRADA.....:
		'
		'=========================================================================================
		Dim vSQL As String
		'=========================================================================================
		'
		vSQL = ""
		''
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oFilial:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Erro_CR_MontaSet
		''
		If Not mvarDset Is Nothing Then
			' The previous recordset is closed before mvarDset is replaced, so repeated calls do
			' not leave earlier result sets open.
			mvarDset.Close()
			mvarDset = Nothing
		End If
		''
		vSQL = "SELECT * FROM FILIAL WHERE filCodEmpresa = '" & Replace(mfilCodEmpresa, "'", "''") & "'"
		' With TpAcesso 1 only the branch in NroFilial is read. Any other value reads every branch
		' of the company, ordered by number, and only the first row is copied into the properties.
		If mvarTpAcesso = 1 Then
			' The branch number is a Short and is appended without quotes as a numeric literal.
			vSQL = vSQL & " AND filNroFilial = " & CStr(mfilNroFilial)
		Else
			vSQL = vSQL & " ORDER BY filNroFilial"
		End If
		''
		mvarDset = mvarCn.Execute(vSQL, , 0)
		''
		If mvarDset.EOF Then
			' An empty result leaves the properties with their previous values. Callers must check
			' Retorno for 1 before reading them.
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		'
		'Tratamento de erros
		On Error GoTo 0
		Exit Sub
		'=========================================================================================
		Erro_CR_MontaSet:
		' Chamada para tratamento de erros
		With oErr
			.CR_TrataErros(CInt(Err.Number), Err.Description, 0, "Método: MontaSet")
		End With
		mvarRetorno = 2
		'=========================================================================================
	End Sub

	Public Sub Salva(ByVal pModo As Short)
		'
		'   OBJETIVO....: Rotina para acesso ao banco de dados para executar a alteração
		'                 ou inclusão de registros no cadastro de filiais.
		'  ENTRADA.....: pModo - Modo=1 Inserir  Modo=2:Atualizar
		'=========================================================================================
		Dim rstConsulta As ADODB.Recordset
		Dim vSQL As String
		'Verificar se o registro existe na tabela de filiais
		'
		'=========================================================================================
		On Error GoTo Erro_CR_Salva
		'
		vSQL = "SELECT * FROM FILIAL"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " filCodEmpresa ='" & Replace(mfilCodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND filNroFilial = " & CStr(mfilNroFilial)
		'
		rstConsulta = mvarCn.Execute(vSQL, , 0)
		'
		Dim wModo As Short
		' The existence check decides the action: pModo 1 with no matching row inserts, and any
		' other pModo with an existing row updates. The other two combinations store a code and
		' leave the table unchanged.
		If rstConsulta.EOF Then
			If pModo = 1 Then
				wModo = 1
			Else
				'Pedir para incluir o registro e não atualizar
				mvarRetorno = 45
				GoTo Sair_Class
			End If
		Else
			If pModo = 1 Then
				'Pedir para atualizar o registro e não incluir
				mvarRetorno = 15
				GoTo Sair_Class
			Else
				wModo = 0
			End If
		End If
		'
		If wModo = 1 Then
			vSQL = "INSERT INTO FILIAL("
			vSQL = vSQL & " filCodEmpresa,"
			vSQL = vSQL & " filNroFilial,"
			vSQL = vSQL & " filNomeFilial,"
			vSQL = vSQL & " filCGCCompleto,"
			vSQL = vSQL & " filCEINumero,"
			vSQL = vSQL & " filCPFNumero,"
			vSQL = vSQL & " filInscrEstadual,"
			vSQL = vSQL & " filInscrMunicipal,"
			vSQL = vSQL & " filEndRua,"
			vSQL = vSQL & " filEndNumero,"
			vSQL = vSQL & " filEndComplem,"
			vSQL = vSQL & " filEndBairro,"
			vSQL = vSQL & " filEndCidade,"
			vSQL = vSQL & " filEndEstado,"
			vSQL = vSQL & " filEndCEP,"
			vSQL = vSQL & " filTelefone,"
			vSQL = vSQL & " filRamal,"
			vSQL = vSQL & " filFax,"
			vSQL = vSQL & " filCodMunIBGE,"
			vSQL = vSQL & "filReserva)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "'" & Replace(mfilCodEmpresa, "'", "''") & "',"
			' This order must match the column list above position by position. Adding a column
			' means adding a value at the same place.
			vSQL = vSQL & CStr(mfilNroFilial) & ","
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilNomeFilial) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilCGCCompleto) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilCEINumero) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilCPFNumero) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilInscrEstadual) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilInscrMunicipal) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilEndRua) & "',"
			' These fields are escaped by doubling apostrophes, while the others go through
			' oLib.CR_fCheckTexto. Keep the same choice for a column in both the INSERT and the
			' UPDATE.
			vSQL = vSQL & "'" & Replace(mfilEndNumero, "'", "''") & "',"
			vSQL = vSQL & "'" & Replace(mfilEndComplem, "'", "''") & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilEndBairro) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilEndCidade) & "',"
			vSQL = vSQL & "'" & Replace(mfilEndEstado, "'", "''") & "',"
			vSQL = vSQL & "'" & Replace(mfilEndCEP, "'", "''") & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilTelefone) & "',"
			vSQL = vSQL & "'" & Replace(mfilRamal, "'", "''") & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilFax) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilCodMunIBGE) & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mfilReserva) & "')"
		Else
			' The key columns filCodEmpresa and filNroFilial are not in the SET list. They only
			' select the row, so an existing branch cannot be renumbered or moved to another
			' company through Salva.
			vSQL = "UPDATE FILIAL SET "
			vSQL = vSQL & "filNomeFilial ='" & oLib.CR_fCheckTexto(mfilNomeFilial) & "',"
			vSQL = vSQL & "filCGCCompleto ='" & oLib.CR_fCheckTexto(mfilCGCCompleto) & "',"
			vSQL = vSQL & "filCEINumero ='" & oLib.CR_fCheckTexto(mfilCEINumero) & "',"
			vSQL = vSQL & "filCPFNumero ='" & oLib.CR_fCheckTexto(mfilCPFNumero) & "',"
			vSQL = vSQL & "filInscrEstadual ='" & oLib.CR_fCheckTexto(mfilInscrEstadual) & "',"
			vSQL = vSQL & "filInscrMunicipal ='" & oLib.CR_fCheckTexto(mfilInscrMunicipal) & "',"
			vSQL = vSQL & "filEndRua ='" & oLib.CR_fCheckTexto(mfilEndRua) & "',"
			vSQL = vSQL & "filEndNumero ='" & Replace(mfilEndNumero, "'", "''") & "',"
			vSQL = vSQL & "filEndComplem ='" & Replace(mfilEndComplem, "'", "''") & "',"
			vSQL = vSQL & "filEndBairro ='" & oLib.CR_fCheckTexto(mfilEndBairro) & "',"
			vSQL = vSQL & "filEndCidade ='" & oLib.CR_fCheckTexto(mfilEndCidade) & "',"
			vSQL = vSQL & "filEndEstado ='" & Replace(mfilEndEstado, "'", "''") & "',"
			vSQL = vSQL & "filEndCEP ='" & Replace(mfilEndCEP, "'", "''") & "',"
			vSQL = vSQL & "filTelefone ='" & oLib.CR_fCheckTexto(mfilTelefone) & "',"
			vSQL = vSQL & "filRamal ='" & Replace(mfilRamal, "'", "''") & "',"
			vSQL = vSQL & "filFax ='" & oLib.CR_fCheckTexto(mfilFax) & "',"
			vSQL = vSQL & "filCodMunIBGE ='" & oLib.CR_fCheckTexto(mfilCodMunIBGE) & "',"
			vSQL = vSQL & "filReserva ='" & oLib.CR_fCheckTexto(mfilReserva) & "'"
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " filCodEmpresa ='" & Replace(mfilCodEmpresa, "'", "''") & "'"
			vSQL = vSQL & " AND filNroFilial = " & CStr(mfilNroFilial)
		End If
		'
		mvarCn.Execute(vSQL)
		'
		mvarRetorno = 0
		'
		'Tratamento de erros
Sair_Class: 
		' The check is needed because the error path can reach this label before rstConsulta is
		' assigned, for example when the SELECT itself fails.
		If Not rstConsulta Is Nothing Then
			rstConsulta.Close()
		End If
		rstConsulta = Nothing
		On Error GoTo 0
		Exit Sub
		'=========================================================================================
Erro_CR_Salva: 
		' Chamada para tratamento de erros
		With oErr
			.CR_TrataErros(CInt(Err.Number), Err.Description, 0, "Método: Salva")
		End With
		mvarRetorno = 2
		' Resuming at Sair_Class sends the error path through the same recordset cleanup as the
		' normal path. Retorno stays 2.
		Resume Sair_Class
		'=========================================================================================
	End Sub

	Private Sub sMoveDados()
		'
		'   OBJETIVO....: Move os dados recuperados da consulta para as variáveis
		'  ENTRADA.....:
		'
		'=========================================================================================
		On Error GoTo Erro_CR_MoveDados
		'
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
			Exit Sub
		End If
		''
		'Seq...: 1
		'campo.: Nro. Fortes
		'coluna: FilCodEmpresa
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("FilCodEmpresa").Value) Then
			mfilCodEmpresa = ""
		Else
			mfilCodEmpresa = CStr(mvarDset.Fields("FilCodEmpresa").Value)
		End If
		''
		'Seq...: 2
		'campo.: Nro. Filial
		'coluna: FilNroFilial
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("FilNroFilial").Value) Then
			mfilNroFilial = 0
		Else
			' A value outside the Short range makes CShort raise, which ends in Retorno 2 with the
			' fields already copied up to this point.
			mfilNroFilial = CShort(mvarDset.Fields("FilNroFilial").Value)
		End If
		''
		'Seq...: 3
		'campo.: Nome
		'coluna: filNomeFilial
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filNomeFilial").Value) Then
			mfilNomeFilial = ""
		Else
			' Only the name and the street type are trimmed. All other text columns are copied as
			' stored, including any padding.
			mfilNomeFilial = Trim(CStr(mvarDset.Fields("filNomeFilial").Value))
		End If
		''
		'Seq...: 4
		'campo.: CNPJ Completo do Login (FILIAL)
		'coluna: filCGCCompleto
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filCGCCompleto").Value) Then
			mfilCGCCompleto = ""
		Else
			mfilCGCCompleto = CStr(mvarDset.Fields("filCGCCompleto").Value)
		End If
		''
		'Seq...: 5
		'campo.: Nro. CEI
		'coluna: filCEINumero
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filCEINumero").Value) Then
			mfilCEINumero = ""
		Else
			mfilCEINumero = CStr(mvarDset.Fields("filCEINumero").Value)
		End If
		''
		'Seq...: 6
		'campo.: Nro. CPF
		'coluna: filCPFNumero
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filCPFNumero").Value) Then
			mfilCPFNumero = ""
		Else
			mfilCPFNumero = CStr(mvarDset.Fields("filCPFNumero").Value)
		End If
		''
		'Seq...: 7
		'campo.: Nro. Inscr. Estadual
		'coluna: filInscrEstadual
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filInscrEstadual").Value) Then
			mfilInscrEstadual = ""
		Else
			mfilInscrEstadual = CStr(mvarDset.Fields("filInscrEstadual").Value)
		End If
		''
		'Seq...: 8
		'campo.: Nro. Inscr. Municipal
		'coluna: filInscrMunicipal
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filInscrMunicipal").Value) Then
			mfilInscrMunicipal = ""
		Else
			mfilInscrMunicipal = CStr(mvarDset.Fields("filInscrMunicipal").Value)
		End If
		''
		'Seq...: 9
		'campo.: Tipo da Rua
		'coluna: filEndRua
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndRua").Value) Then
			mfilEndRua = ""
		Else
			mfilEndRua = Trim(CStr(mvarDset.Fields("filEndRua").Value))
		End If
		''
		'Seq...: 10
		'campo.: Número
		'coluna: filEndNumero
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndNumero").Value) Then
			mfilEndNumero = ""
		Else
			mfilEndNumero = CStr(mvarDset.Fields("filEndNumero").Value)
		End If
		''
		'Seq...: 11
		'campo.: Complemento
		'coluna: filEndComplem
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndComplem").Value) Then
			mfilEndComplem = ""
		Else
			mfilEndComplem = CStr(mvarDset.Fields("filEndComplem").Value)
		End If
		''
		'Seq...: 12
		'campo.: Bairro
		'coluna: filEndBairro
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndBairro").Value) Then
			mfilEndBairro = ""
		Else
			mfilEndBairro = CStr(mvarDset.Fields("filEndBairro").Value)
		End If
		''
		'Seq...: 13
		'campo.: Cidade
		'coluna: filEndCidade
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndCidade").Value) Then
			mfilEndCidade = ""
		Else
			mfilEndCidade = CStr(mvarDset.Fields("filEndCidade").Value)
		End If
		''
		'Seq...: 14
		'campo.: Estado
		'coluna: filEndEstado
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndEstado").Value) Then
			mfilEndEstado = ""
		Else
			mfilEndEstado = CStr(mvarDset.Fields("filEndEstado").Value)
		End If
		''
		'Seq...: 15
		'campo.: CEP
		'coluna: filEndCEP
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filEndCEP").Value) Then
			mfilEndCEP = ""
		Else
			mfilEndCEP = CStr(mvarDset.Fields("filEndCEP").Value)
		End If
		''
		'Seq...: 16
		'campo.: Telefone
		'coluna: filTelefone
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filTelefone").Value) Then
			mfilTelefone = ""
		Else
			mfilTelefone = CStr(mvarDset.Fields("filTelefone").Value)
		End If
		''
		'Seq...: 17
		'campo.: Ramal
		'coluna: filRamal
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filRamal").Value) Then
			mfilRamal = ""
		Else
			mfilRamal = CStr(mvarDset.Fields("filRamal").Value)
		End If
		''
		'Seq...: 18
		'campo.: Fax
		'coluna: filFax
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filFax").Value) Then
			mfilFax = ""
		Else
			mfilFax = CStr(mvarDset.Fields("filFax").Value)
		End If
		''
		'Seq...: 19
		'campo.: Cód. Município IBGE
		'coluna: filCodMunIBGE
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filCodMunIBGE").Value) Then
			mfilCodMunIBGE = ""
		Else
			mfilCodMunIBGE = CStr(mvarDset.Fields("filCodMunIBGE").Value)
		End If
		''
		'Seq...: 20
		'campo.: Reserva de Campos
		'coluna: filReserva
		'tabela: FILIAL
		'banco.: FORTESRH

		If IsDbNull(mvarDset.Fields("filReserva").Value) Then
			mfilReserva = ""
		Else
			mfilReserva = CStr(mvarDset.Fields("filReserva").Value)
		End If
		''
		mvarRetorno = 0
		'
		'Tratamento de erros
		On Error GoTo 0
		Exit Sub
		'=========================================================================================
Erro_CR_MoveDados: 
		' Chamada para tratamento de erros
		With oErr
			.CR_TrataErros(CInt(Err.Number), Err.Description, 0, "Método: MoveDados")
		End With
		mvarRetorno = 2
		'=========================================================================================
	End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that disposal never raises, even when closing the recordset fails.
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		' Only the recordset is released here. The connection passed in through BD belongs to the
		' caller and stays open.
		mvarDset = Nothing
	End Sub

    Sub New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Managed and unmanaged paths do the same work, because the only resource held is the
        ' recordset.
        Class_Terminate_VB6()
    End Sub
End Class

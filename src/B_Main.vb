Imports CRAPT77Lib
Imports CR77Lib
Imports CR77LibConfig
Imports CR77LibLogin
Imports VBLibrary


Module B_Main
    Public oREMObj As New oREMLib
    Sub Main()
        On Error Resume Next

        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        System.Windows.Forms.Application.EnableVisualStyles()

        'CRIA O OBJETO OPCMGR PARA USO NESTE MÓDULO
        oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes

        'INICIALIZA VARIÁVEIS DO MÓDULO
        HSIS.NroModulo = 2
        HSIS.NroChaveModKey = 120100002
        HSIS.VERSAO = App6.Major & "." & App6.Minor

        'BUSCA AS CONFIGURAÇÕES
        If Not CR_f77BuscaConfiguracao() Then
            Exit Sub
        End If

        'CASO SEJA UM EXECUTÁVEL LOCAL, BUSCA AS VARIÁVEIS DE CONEXÃO A PARTIR DESTE BLOCO 
        'AS CONFIGURAÇÕES PARA CONEXÃO NO SQL DEVEM ESTAR EM HSIS.DADOS 
        Dim arr(0) As String
        gsCommand = Command()

        If InStr(gsCommand, "\") > 0 Then
            arr = gsCommand.Split("\"c)
        ElseIf InStr(gsCommand, "/") > 0 Then
            arr = gsCommand.Split("/"c)
        End If

        If Not IsNothing(arr) AndAlso UBound(arr) > 0 Then
            HConexLoginAtivo.FonteDados = arr(1) & ""
            HConexLoginAtivo.NroEstacao = 0 & arr(2)
            HConexLoginAtivo.UserID = arr(3) & ""
            HConexLoginAtivo.UsrNivel = 0 & arr(4)
        End If

        'ESTABELECE A CONEXÃO COM O BANCO DE DADOS
        If Not CR_f77AbreConexao(0, False, 0, False, "", "") Then
            Exit Sub
        End If

        'INICIALIZA SOMENTE OS OBJETOS/VARIÁVEIS DE LOGIN
        If Not CR_f77Login(False, False, "") Then
            Exit Sub
        End If

        'VERIFICA NÚMERO DE LICENCIAMENTO SE EXISTE E É VÁLIDO
        If Not CR_f77VerificaLicenca(0, 0) Then
            Exit Sub
        End If

        'INICIALIZA DEMAIS OBJETOS UTILIZADOS PARA EXECUÇÃO DO MÓDULO
        If Not CR_f77BootUp() Then
            Exit Sub
        End If

        VB6Methods.Load6(MDIBenef)
    End Sub

End Module

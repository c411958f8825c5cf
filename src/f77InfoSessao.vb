''' <summary>
''' Help › about (MDIBenef.mnuAjuOpc_click(2), shown modally): the facts of the running session
''' (module, version, user, company, station, database, folders).
''' </summary>
Friend Class f77InfoSessao
	Inherits VBLibrary.VB6Form

	Private Sub cmdOK_Click() Handles cmdOK.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Dim sInfo As String

		' Errors are ignored so the form still opens. A property that fails to read skips its
		' whole statement, which leaves that line out of the text.
		On Error Resume Next
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon

		With CR77LibLogin.HSIS
			sInfo = "Módulo: " & .NroModulo & " - Administração de Benefícios" & vbCrLf
			sInfo = sInfo & "Versão: " & .VERSAO & vbCrLf
			sInfo = sInfo & "Usuário: " & .UsrNome & " (" & .UsrNomeNivel & ")" & vbCrLf
			sInfo = sInfo & "Empresa: " & .CodEmpresa & " - " & .NomeEmpresa & vbCrLf
			sInfo = sInfo & "Estação: " & .NroEstacao & " - " & .NomeEstacao & vbCrLf
			sInfo = sInfo & "Banco de dados: " & .BDConexao.ConnectionString & vbCrLf
			sInfo = sInfo & "Customização: " & .CustomID & vbCrLf
			sInfo = sInfo & "Diretório: " & .DiretorioRoot & vbCrLf
			' The last line has no trailing vbCrLf, so the text ends without a blank line.
			sInfo = sInfo & "Diretório temporário: " & .DiretorioTemp
		End With
		txInfo.Text = sInfo
	End Sub
End Class

' Imports a semicolon-separated benefit file named HISTFINBENEF.TXT from a chosen directory into
' the FICHAFINANC_DETALHE_BENEF table, and can also check the file or delete the lots it names.
' Form_Load fills a layout grid that describes the 18 expected fields. The user picks a directory,
' then runs checking, import or deletion through an indexed command array. sValida writes per-line
' errors to a log through the shared oResumo object and enables the import button only when it
' finds no errors. Any edit of the directory text disables that button again, so checking must
' come before import. Each routine reads the file twice: once to count lines for the progress bar
' and once to process them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6FileMethods
Imports VBLibrary.VB6ArrayMethods

Partial Friend Class f77ManutFichaBenefImport
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Summary writer shared by the three file routines. sValida, sImporta and sExclui each replace
    ''' it with a new instance pointed at the chosen directory, under the fixed name
    ''' HISTFINBENEF_LOG plus the workstation number. Only sValida writes lines to it and displays
    ''' it.
    ''' </summary>
    Private oResumo As CRResMgr80.CRGerenciadorResumos

    ''' <summary>
    ''' Opens the directory picker modelessly, starting in the session temp directory and passing it
    ''' a reference to this form. Form_QueryUnload refuses to close this form while that picker is
    ''' open.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        On Error GoTo Erro_Padrao

        frmSelDir.Diretorio = CR77LibLogin.HSIS.DiretorioTemp
        frmSelDir.Form = Me
        frmSelDir.Show(0, Nothing)

        Exit Sub

Erro_Padrao:
        ' Error 32755 leaves quietly. Every other error goes to the shared handler, whose answer
        ' decides what happens next.
        If Err.Number = 32755 Then
            Exit Sub
        End If
        ' Cancel and Ignore both fall through to Exit Sub. Only answers 1 and 5 re-enter the body
        ' of the routine.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdBusca_Click")
            Case 1 'retry
                Resume
            Case 3 'Cancel
            Case 4 'Ignore

            Case 5  'resume
                Resume Next
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Dispatcher for the command array: index 0 checks the file, 1 imports and 2 deletes. All
    ''' three run only after confirming that a directory was typed and that HISTFINBENEF.TXT exists
    ''' in it. The hourglass is set first and restored at Final on every normal exit.
    ''' </summary>
    Private Sub cmdComando_Click(ByRef Index As Short)
        On Error GoTo Erro_Padrao

        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The directory text is used as a plain prefix to the file name, so it must already end
        ' with a path separator. Otherwise the file looked for is the directory name run together
        ' with HISTFINBENEF.TXT.
        If Trim(txtCaminho.Text) = "" Then
            MsgBox6("Selecione Diretório Origem !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
            GoTo Final
        End If

        ' A missing file is caught here, before any of the three routines tries to open it for
        ' input.
        If Dir6(txtCaminho.Text & "HISTFINBENEF.TXT") = "" Then
            MsgBox6("Arquivo não encontrado " & vbLf & vbLf & UCase(txtCaminho.Text) & "HISTFINBENEF.TXT", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Importação")
            GoTo Final
        End If

        Select Case Index

            Case 0 'Billing
                Call sValida()

            Case 1 'Importa
                Call sImporta()

            ' Deletion asks for confirmation because sExclui removes every stored row that carries
            ' each lot code in the file, not only rows created from this file.
            Case 2
                If MsgBox6("Deseja excluir todos os Lotes participantes do arquivos?", MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                    Call sExclui()
                End If

        End Select

Final:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_Padrao:
        ' Errors 3704 and 32755 restore the normal cursor and leave without a message.
        If Err.Number = 3704 Then
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        ElseIf Err.Number = 32755 Then
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        ' Erl reports the most recent numbered label passed. This routine has no numbered labels,
        ' so it reports zero.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdImporta_Click - Linha: " & Erl())
            Case 1 'retry
                Resume
            Case 3 'Cancel
            Case 4 'Ignore

            Case 5  'resume
                Resume Next
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Toolbar handler. The SAI key unloads this form, which raises Form_QueryUnload, where the
    ''' unload is cancelled while the directory picker is open.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iSwitch As Short
100:        On Error GoTo Erro_Padrao

102:        Select Case button.Key

            Case "SAI"
104:                Unload6(Me)

106:            Case "INCLUI"

108:            Case "EXCLUI"

110:            Case "EDITA"

112:            Case "SALVA"

114:            Case "CANCELA"

116:            Case "IMPRIME"

        End Select
118:        Exit Sub
Erro_Padrao:
120:        iSwitch = 0
        ' CR_ExibeErros reports the failure with the button key and the Erl line. Its answer is
        ' converted to Short, and only 5 resumes after the failing statement. Any other answer
        ' ends the handler with the cursor already restored.
        iSwitch = CType(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl(), 0), Short)
122:        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
124:        Select Case iSwitch
            Case 5  'resume
126:                Resume Next
        End Select
    End Sub

    ''' <summary>
    ''' Builds the layout grid: a header row plus 18 rows, one for each field of HISTFINBENEF.TXT in
    ''' file order. Each row gives number, obligatory mark, name, type, maximum size and note.
    ''' Several sizes match the limits sValida checks, for instance 10 characters for field 1 and 2
    ''' for field 5. Column widths and row heights are then derived by measuring each cell's text
    ''' through the label lblTexto.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim lngAnchoGridTotal As Integer
        Dim lngAnchoGrid As Integer
        Dim lngWidthMax As Integer
        Dim intLin As Integer
        Dim intCol As Integer
        Dim i As Short

        Call setaHelpContextID(Me)

        Me.Top = 100
        Me.Left = 100
        Me.Icon = MDIBenef.Icon

        CRTBAR1.CR_SetBarra("000000000")

        ' The default directory is the session temp directory in upper case. Any change to this
        ' text disables the import button through txtCaminho_Change.
        txtCaminho.Text = UCase(CR77LibLogin.HSIS.DiretorioTemp)

        With msfLayout
            ' 19 rows hold the header plus 18 fields; the six columns are number, mark, name,
            ' type, size and note.
            .Rows = 19
            .Cols = 6

            ' The grid's full width is kept so the last column can take whatever space the first
            ' five leave after they are sized to their contents.
            lngAnchoGridTotal = msfLayout.Width

            ' Short columns are centered, while the field name and note columns are left-aligned
            ' because their text varies most in length.
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)

            'Cabeçalho
            intLin = 0
            .set_TextMatrix(intLin, 0, "Nro")
            .set_TextMatrix(intLin, 1, "Obr")
            .set_TextMatrix(intLin, 2, "Campo")
            .set_TextMatrix(intLin, 3, "Tipo")
            .set_TextMatrix(intLin, 4, "Tamanho")
            .set_TextMatrix(intLin, 5, "Observação")

            'Layout
            intLin = 1
            ' Option Strict Off lets the integer row number be stored directly as cell text, so
            ' column 0 shows 1 to 18 without an explicit conversion.
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Cód. Identificação") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "10") 'Tamanho
            .set_TextMatrix(intLin, 5, "Código de Identificação do Lote")    'Observação

            intLin = 2
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Código da Empresa") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "3") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 3
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Código da Filial") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Numérico") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "4") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 4
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Matricula do Funcionário") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Numérico") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "10") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 5
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Tipo de Pessoa") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "2") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 6
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Data") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Data") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "10") 'Tamanho
            .set_TextMatrix(intLin, 5, "Formato DD/MM/AAAA")    'Observação

            intLin = 7
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Tipo de Folha Sec.") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "4") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 8
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Característica da Folha") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Numérico") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "1") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 9
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Código da Rubrica") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Numérico") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "4") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 10
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Fornecedor") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "8") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 11
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Benefício") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "8") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 12
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Plano") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "8") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            ' Rows 13 to 17 carry no X by default. sValida checks the titular name and the three
            ' dependent fields only when they are filled. The titular CPF in row 13 is checked for
            ' 11 characters on every line.
            intLin = 13
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Cpf do Titular") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "11") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 14
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Nome do Titular") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "70") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 15
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Cpf do Dependente") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "11") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            intLin = 16
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Data do Nascimento Dependente") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Data") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "10") 'Tamanho
            .set_TextMatrix(intLin, 5, "Formato DD/MM/AAAA")    'Observação

            intLin = 17
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Nome do Dependente") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Caracter") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "70") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            ' sValida checks field 18 only when it is not blank. It must then be numeric and at
            ' most 12 characters long.
            intLin = 18
            .set_TextMatrix(intLin, 0, intLin)
            .set_TextMatrix(intLin, 1, "X") 'Obr S/N
            .set_TextMatrix(intLin, 2, "Valor da Participação") 'Nome Campo
            .set_TextMatrix(intLin, 3, "Numérico") 'Tipo Campo
            .set_TextMatrix(intLin, 4, "12") 'Tamanho
            .set_TextMatrix(intLin, 5, "")    'Observação

            ' For the two listed custom IDs, the titular CPF becomes obligatory and rows 2 to 5
            ' (company, branch, registration, person type) are shaded. Rows 3 to 5 share one note
            ' saying they are required once the company code is given. This matches sValida, which
            ' checks fields 3 to 5 only when field 2 is not blank.
            Select Case CR77LibLogin.HSIS.CustomID
                Case "CST0021", "CST0041"
                    .set_TextMatrix(13, 1, "X") 'Obr S/N
                    For intLin = 2 To 5
                        For intCol = 0 To .Cols - 1
                            ' CellBackColor paints the current cell, so Row and Col are moved to
                            ' each cell in turn. Four rows times six columns gives 24 shaded
                            ' cells.
                            .Row = intLin
                            .Col = intCol
                            .CellBackColor = SystemColors.Info
                        Next intCol
                        .set_TextMatrix(intLin, 5, "Obrigatório informar estes campos, quando o campo Código da Empresa for informado.")    'Observação
                    Next intLin

                    ' Row 2 then gets its own note, which leaves rows 3 to 5 as the only ones with
                    ' identical text in column 5.
                    intLin = 2
                    .set_TextMatrix(intLin, 5, "Opcional para identificar o colaborador que tenha mais de um registro de contrato na empresa.")    'Observação
                    ' MergeCol lets column 5 merge adjacent cells that hold equal text. Rows 3 to
                    ' 5 carry the same note so they can show as one block. That is why their
                    ' heights are later computed against three rows of width.
                    .set_MergeCol(5, True)

            End Select

            'Afinar coluna
            For intCol = 0 To .Cols - 1
                ' Each column's width is the widest cell text measured through lblTexto, plus 300
                ' of margin. The code relies on the label's Width following its caption. Example:
                ' if the widest text in column 2 measures 2400, the column becomes 2700.
                lblTexto.Caption = ""
                lngAnchoGrid = 0
                For intLin = 0 To .Rows - 1
                    lblTexto.Caption = .get_TextMatrix(intLin, intCol)
                    If lngAnchoGrid < (lblTexto.Width + 300) Then lngAnchoGrid = lblTexto.Width + 300
                Next
                .set_ColWidth(intCol, lngAnchoGrid)
            Next

            ' lngWidthMax starts at zero as a fresh local. It first totals all six widths, then
            ' loses the last one, leaving the combined width of columns 0 to 4.
            For i = 0 To .Cols - 1
                lngWidthMax = lngWidthMax + .get_ColWidth(i)
            Next i
            lngWidthMax = lngWidthMax - .get_ColWidth(.Cols - 1)

            ' The last column takes the remaining width minus a margin of 350. With a grid width
            ' of 9000 and columns 0 to 4 totalling 5000, column 5 becomes 3650.
            .set_ColWidth(.Cols - 1, lngAnchoGridTotal - lngWidthMax - 350)

            ' From here lngWidthMax is reused as a line count for the note column, and
            ' lngAnchoGrid holds that column's final width.
            intCol = 5
            lngAnchoGrid = .get_ColWidth(intCol)

            For intLin = 0 To .Rows - 1
                lblTexto.Caption = .get_TextMatrix(intLin, intCol)
                ' The line count is Round6 of text width divided by column width, plus one. A note
                ' measuring 5000 in a 3650-wide column gives Round6(1.37) = 1, plus 1 = 2 lines,
                ' so the row becomes 2 × 255 = 510 high. A short or empty note gives 1 line and
                ' keeps the default height.
                lngWidthMax = Round6(lblTexto.Width / lngAnchoGrid, 0) + 1
                Select Case CR77LibLogin.HSIS.CustomID
                    Case "CST0021", "CST0041"
                        If intLin >= 3 And intLin <= 5 Then
                            ' For the custom IDs, rows 3 to 5 share the merged note, so its width
                            ' is spread over three column widths. The same 5000-wide text over 3 ×
                            ' 3650 gives Round6(0.46) = 0, plus 1 = 1, so those rows keep their
                            ' default height.
                            lngWidthMax = Round6(lblTexto.Width / (lngAnchoGrid * 3), 0) + 1
                        End If
                End Select
                If lngWidthMax > 1 Then
                    .set_RowHeight(intLin, (lngWidthMax * 255))
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Sets Cancel to -1 when any open form is named frmSelDir, because cmdBusca_Click handed that
    ''' picker a reference to this form. The loop scans the open forms by index and stops at the
    ''' first match.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim iForm As Short
        For iForm = 0 To VisualBasic6_Support.Forms6.Count - 1
            If VisualBasic6_Support.Forms6(iForm).Name = "frmSelDir" Then
                Cancel = -1
                Exit For
            End If
        Next iForm
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    ''' <summary>
    ''' Any edit of the directory disables the import button. sValida is the only place that enables
    ''' it, so a directory must pass a new check before sImporta can be run from the button.
    ''' </summary>
    Private Sub txtCaminho_Change() Handles txtCaminho.Change
        cmdComando(1).Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes stored benefit rows for every lot code found in the file. A first pass counts lines
    ''' for the progress bar. A second pass splits each line on semicolons, ignores lines that do
    ''' not have exactly 18 fields, and issues one DELETE each time the lot code differs from the
    ''' previous line's. Progress is the only feedback: nothing is logged and no summary is shown.
    ''' </summary>
    Public Sub sExclui()
100:        On Error GoTo Erro_Padrao

        Dim rsExcluir As ADODB.Recordset
        Dim strEvento As String
        Dim txt As HISTFINBENEF

        Dim strChaveAtu As String
        Dim strChaveAnt As String

        Dim strArquivo As String
        Dim lngNumRegTotal As Integer
        Dim lngNumRegAtual As Integer
        Dim strCondicao As String

        Dim arrC() As String
        Dim arrLinha() As String

        Dim lngPercentual As Single
        Dim iFile As Short
        Dim i As Short

        strChaveAnt = ""
        strChaveAtu = ""
        strArquivo = ""
        strEvento = ""


        iFile = FreeFile6(0)
        FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

        ' Counting pass. Each FileLineInput6 consumes one line, blank ones included, so a 400-line
        ' file gives lngNumRegTotal = 400.
        Do While Not EOF6(iFile) 'Faz até o final do arquivo
            lngNumRegTotal = lngNumRegTotal + 1
            strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
        Loop
        FileClose6(iFile)
        CR77Lib.oErr.CR_HideStaticMsg("")

        '>>> Instancia Objeto de Resumo
        oResumo = New CRResMgr80.CRGerenciadorResumos
        With oResumo
            .CR_DirTemp = txtCaminho.Text
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crNomeManual
            .CR_NomeArquivo = "HISTFINBENEF_LOG"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de erros "
        End With

        ' An empty file skips both processing and the progress bar and goes straight to cleanup,
        ' with no message.
        If lngNumRegTotal > 0 Then
            i = 0
            Erase arrLinha
            ReDim arrLinha(i)
            lngPercentual = 100 / lngNumRegTotal
            iFile = FreeFile6(0)
            FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

            Do While Not EOF6(iFile) 'Faz até o final do arquivo
                lngNumRegAtual = lngNumRegAtual + 1
                CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de Histórico Salarial -> " & lngNumRegAtual & "/" & lngNumRegTotal
                CR77Lib.oProgresso.CR_SetProgresso("", lngNumRegAtual * lngPercentual)
                strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
                ' Split6 gives an array whose upper bound equals the number of semicolons. A
                ' well-formed line has 17 separators and 18 fields. A value containing a
                ' semicolon, or a line with a field missing, fails this test and is skipped
                ' without notice.
                arrC = Split6(strArquivo, ";")

                If UBound6(arrC) = 17 Then

                    ' The lot code in field 1 is upper-cased in all three routines, so comparisons
                    ' and stored codes do not depend on the file's letter case. The other fields
                    ' are only trimmed.
                    txt.C001 = UCase(Trim(arrC(0))) & ""
                    txt.C002 = Trim(arrC(1)) & ""
                    txt.C003 = Trim(arrC(2)) & ""
                    txt.C004 = Trim(arrC(3)) & ""
                    txt.C005 = Trim(arrC(4)) & ""
                    txt.C006 = Trim(arrC(5)) & ""
                    txt.C007 = Trim(arrC(6)) & ""
                    txt.C008 = Trim(arrC(7)) & ""
                    txt.C009 = Trim(arrC(8)) & ""
                    txt.C010 = Trim(arrC(9)) & ""
                    txt.C011 = Trim(arrC(10)) & ""
                    txt.C012 = Trim(arrC(11)) & ""
                    txt.C013 = Trim(arrC(12)) & ""
                    txt.C014 = Trim(arrC(13)) & ""
                    txt.C015 = Trim(arrC(14)) & ""
                    txt.C016 = Trim(arrC(15)) & ""
                    txt.C017 = Trim(arrC(16)) & ""
                    txt.C018 = Trim(arrC(17)) & ""

                    ' Only consecutive repeats are collapsed. Keys A, A, B, A issue DELETE for A,
                    ' then B, then A again; the last one finds nothing new to remove.
                    If UCase(strChaveAnt) <> UCase(txt.C001) Then

                        strChaveAnt = txt.C001

                        ' The DELETE matches only the lot code, so it removes the stored rows of
                        ' every person, dependent and rubric under that code.
                        strEvento = "DELETE FROM FICHAFINANC_DETALHE_BENEF"
                        strEvento = strEvento & " WHERE "
                        strEvento = strEvento & "finCodigoIdentificacao = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C001) & "'"

                        ' Each DELETE runs as its own statement on the session connection. This
                        ' routine opens no transaction, so deletes issued before a later failure
                        ' are not undone here.
                        CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                    End If

                End If
            Loop
            '=================================================================
            CR77Lib.oProgresso.CR_Termina()
            '=================================================================
        End If 'registros
        '=================================================================
        '   Final do Programa (Cleanup)
Final:
        ' Final runs on both the normal and the error path. It closes the recordset if one was
        ' assigned, ends the progress display, clears the static message and closes the file
        ' number if one was taken.
        If Not rsExcluir Is Nothing Then
            rsExcluir.Close()
        End If
        rsExcluir = Nothing

        CR77Lib.oProgresso.CR_Termina()
        CR77Lib.oErr.CR_HideStaticMsg("")

        ' Option Strict Off lets the Short file number act as the condition: any non-zero value
        ' from FreeFile6 triggers the close.
        If iFile Then FileClose6(iFile)

        Exit Sub
        '
Erro_Padrao:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sExclui - Linha: " & Erl())
            Case 1 'retry
                Resume
            Case 3 'Cancel
            Case 4 'Ignore

            Case 5  'resume
                Resume Next
        End Select
        ' After Cancel or Ignore the handler jumps to Final, so the progress bar and the file are
        ' still cleaned up.
        GoTo Final
    End Sub

    ''' <summary>
    ''' Imports each well-formed line into FICHAFINANC_DETALHE_BENEF. For each line it resolves the
    ''' person, requires a matching payroll header and detail, and requires the benefit and plan to
    ''' exist for the benefit company. It then resolves a dependent if one is given and inserts a
    ''' row only when none exists for the same key. Lines failing any step are skipped without a log
    ''' entry; the button that calls this routine is enabled only after sValida finds no errors. Lot
    ''' codes of lines that reach the insert are collected and, at the end, a report is run filtered
    ''' to those lots.
    ''' </summary>
    Public Sub sImporta()
100:        On Error GoTo Erro_Padrao
102:        Dim rsImporta As ADODB.Recordset
104:        Dim rsFichaBenef As ADODB.Recordset
106:        Dim strEvento As String
108:        Dim txt As HISTFINBENEF
110:        Dim arrC() As String

112:        Dim strChaveAtu As String
114:        Dim strChaveAnt As String

116:        Dim strArquivo As String
118:        Dim lngNumRegTotal As Integer
120:        Dim lngNumRegAtual As Integer
122:        Dim strCondicao As String

        Dim strMatr As String
124:        Dim lCodPessoa As Integer
        Dim iNumDep As Short
126:        Dim lngPercentual As Single
        Dim strTipoFolha As String
        Dim strDtFimVigen As String
        Dim strDataPagto As String
        Dim strDtNascimento As String
        Dim strCPF As String

        Dim arrC_Lote() As String
        Dim L_Tot_Lote As Integer
        Dim L_Lote As Short
        Dim Achou_Lote As Boolean
        Dim strCondLote As String

        Dim pCont As Short
        Dim pICont As Short

128:        Dim iFile As Short

        Dim bOK As Boolean
        Dim bMsg As Boolean
        Dim bErrosCod As Boolean

        strChaveAnt = ""
        strChaveAtu = ""
        strArquivo = ""

        iFile = FreeFile6(0)
        FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

        Do While Not EOF6(iFile) 'Faz até o final do arquivo
            lngNumRegTotal = lngNumRegTotal + 1
            strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
        Loop
        FileClose6(iFile)
        CR77Lib.oErr.CR_HideStaticMsg("")

        '>>> Instancia Objeto de Resumo
        oResumo = New CRResMgr80.CRGerenciadorResumos
        With oResumo
            .CR_DirTemp = txtCaminho.Text
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crNomeManual
            .CR_NomeArquivo = "HISTFINBENEF_LOG"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de erros "
        End With

        If lngNumRegTotal > 0 Then

            ' arrC_Lote collects distinct lot codes from index 1 upward. Slot 0 is created empty
            ' and never compared, so pICont always equals the number of codes collected.
            pICont = 0
            Erase arrC_Lote
            ReDim arrC_Lote(pICont)

            ' The same progress arithmetic as in sExclui: 100 divided by the counted lines,
            ' applied once per line read.
            lngPercentual = 100 / lngNumRegTotal
            iFile = FreeFile6(0)
            FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

            Do While Not EOF6(iFile) 'Faz até o final do arquivo
                lngNumRegAtual = lngNumRegAtual + 1
                CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de Histórico Salarial -> " & lngNumRegAtual & "/" & lngNumRegTotal
                CR77Lib.oProgresso.CR_SetProgresso("", lngNumRegAtual * lngPercentual)
                strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
                arrC = Split6(strArquivo, ";")

                ' Malformed lines are skipped here without any message; only sValida reports them.
                If UBound6(arrC) = 17 Then

                    ' The same field mapping as in sValida: field n of the line lands in C00n,
                    ' with field 1 upper-cased.
                    txt.C001 = UCase(Trim(arrC(0))) & ""
                    txt.C002 = Trim(arrC(1)) & ""
                    txt.C003 = Trim(arrC(2)) & ""
                    txt.C004 = Trim(arrC(3)) & ""
                    txt.C005 = Trim(arrC(4)) & ""
                    txt.C006 = Trim(arrC(5)) & ""
                    txt.C007 = Trim(arrC(6)) & ""
                    txt.C008 = Trim(arrC(7)) & ""
                    txt.C009 = Trim(arrC(8)) & ""
                    txt.C010 = Trim(arrC(9)) & ""
                    txt.C011 = Trim(arrC(10)) & ""
                    txt.C012 = Trim(arrC(11)) & ""
                    txt.C013 = Trim(arrC(12)) & ""
                    txt.C014 = Trim(arrC(13)) & ""
                    txt.C015 = Trim(arrC(14)) & ""
                    txt.C016 = Trim(arrC(15)) & ""
                    txt.C017 = Trim(arrC(16)) & ""
                    txt.C018 = Trim(arrC(17)) & ""

                    ' Resolves the person code from the company (field 2), the branch (field 3,
                    ' replaced by 0 when P_InsNumMatr is 1), the value CR_f77GetAgrupMatr returns
                    ' for field 5, and the registration (field 4). sValida's messages show that 0
                    ' means no match and a negative value means more than one; only positive codes
                    ' are processed below.
                    lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(txt.C002, If(CR77Lib.P_InsNumMatr = 1, 0, Val(txt.C003)), CR77Lib.oModObj.CR_f77GetAgrupMatr(txt.C005), 0, Val(txt.C004), 1, 2)
                    ' Only custom ID CST0041 falls back to a lookup by the titular CPF in field
                    ' 13, and only when the first lookup gives no positive code.
                    Select Case CR77LibLogin.HSIS.CustomID
                        Case "CST0041"
                            If lCodPessoa <= 0 Then
                                lCodPessoa = CR77Lib.oModObj.CR_f77BuscaCodPessoaPeloCPF(txt.C013, 0)
                            End If
                    End Select

                    ' These per-line values are reset so a line never inherits the previous line's
                    ' dependent number, payroll type, dates or CPF.
                    iNumDep = 0
                    strTipoFolha = ""
                    strDtFimVigen = ""
                    strDataPagto = ""
                    strDtNascimento = ""
                    strCPF = ""

                    If lCodPessoa > 0 Then
                        'Buscar a Ficha Financeira
                        bOK = True
                        ' The payroll header must have a detail row with the rubric from field 9.
                        ' The join matches the person and all five period columns, so a header
                        ' without that rubric yields no row and the line is skipped.
                        strEvento = "SELECT fihCodPessoa, fihDtFimVigencia, fihTipoFolha, fihDataPagto"
                        strEvento = strEvento & " FROM "
                        strEvento = strEvento & "FICHAFINANC_HEADER INNER JOIN FICHAFINANC_DETALHE ON "
                        strEvento = strEvento & "FICHAFINANC_HEADER.fihCodPessoa = FICHAFINANC_DETALHE.finCodPessoa"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihTipoFolha = FICHAFINANC_DETALHE.finTipoFolha"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihTipoFolhaSecund = FICHAFINANC_DETALHE.finTipoFolhaSecund"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihDataCompet = FICHAFINANC_DETALHE.finDataCompet"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihDtInicVigencia = FICHAFINANC_DETALHE.finDtInicVigencia"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihCaracFolha = FICHAFINANC_DETALHE.finCaracFolha"
                        strEvento = strEvento & " WHERE "
                        strEvento = strEvento & "fihCodPessoa = " & lCodPessoa
                        strEvento = strEvento & " AND fihTipoFolhaSecund = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C007) & "'"
                        ' Competence is the year and month of field 6 as a six-digit number, and
                        ' the same date is also matched as the validity start. Field 6 must
                        ' therefore be the exact start date of the payroll period, not any day
                        ' inside it.
                        strEvento = strEvento & " AND fihDataCompet = " & Format6(txt.C006, "yyyymm")
                        strEvento = strEvento & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(txt.C006, CR77LibLogin.HSIS.BDClasse)
                        strEvento = strEvento & " AND fihCaracFolha = " & Val(txt.C008)
                        strEvento = strEvento & " AND finCodigoRubrica = " & Val(txt.C009)

                        ' Only the first returned row is read. If several payroll types match,
                        ' that row supplies the type, end date and payment date.
                        rsFichaBenef = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                        If Not rsFichaBenef.EOF Then
                            strTipoFolha = rsFichaBenef.Fields("fihTipoFolha").Value
                            strDtFimVigen = rsFichaBenef.Fields("fihDtFimVigencia").Value
                            strDataPagto = rsFichaBenef.Fields("fihDataPagto").Value
                            ' Birth date and CPF default to the titular's. They are replaced by
                            ' the dependent's values when fields 15 to 17 identify one.
                            strDtNascimento = CR77Lib.oModObj.CR_fGetDtNascim(lCodPessoa) & ""
                            strCPF = CR77Lib.oModObj.CR_fBuscaCPF(lCodPessoa) & ""

                            'Validar se existe Benefício/Fornecedor
                            strEvento = "SELECT bnfCodEmpresa"
                            strEvento = strEvento & " FROM "
                            strEvento = strEvento & "("
                            strEvento = strEvento & "BENEFICIO INNER JOIN BNF_BENEFICIO_PLANO ON BENEFICIO.bnfCodBeneficio = BNF_BENEFICIO_PLANO.bnpCodBeneficio"
                            strEvento = strEvento & " AND BENEFICIO.bnfCodEmpresa = BNF_BENEFICIO_PLANO.bnpCodEmpresa"
                            strEvento = strEvento & ") "
                            strEvento = strEvento & " WHERE "
                            ' The benefit company comes from the library setting P_EmpBenef, not
                            ' from field 2 of the line.
                            strEvento = strEvento & "bnfCodEmpresa = '" & CR77Lib.P_EmpBenef & "'"
                            strEvento = strEvento & " AND bnfCodBeneficio = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C011) & "'"
                            strEvento = strEvento & " AND bnpCodPlano = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C012) & "'"

                            rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                            ' A missing benefit and plan pair skips the line. Only the benefit and
                            ' plan codes are matched; the supplier code in field 10 is stored but
                            ' not checked here.
                            If Not rsImporta.EOF Then
                                'Validar a participação do dependente
                                If Trim(txt.C015) <> "" Or Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    ' Any of fields 15 to 17 being filled marks the row as a
                                    ' dependent's. A dependent CPF in field 15 takes precedence.
                                    ' Otherwise the birth date in field 16 and the exact name in
                                    ' field 17 must both match.
                                    strEvento = "SELECT depNroDepend, depDataNascDep, depCPFNumeroDigito"
                                    strEvento = strEvento & " FROM "
                                    strEvento = strEvento & "DEPENDENTE"
                                    strEvento = strEvento & " WHERE "
                                    strEvento = strEvento & "depCodPessoa = " & lCodPessoa
                                    If Trim(txt.C015) <> "" Then
                                        strEvento = strEvento & " AND depCPFNumeroDigito = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C015) & "'"
                                    Else
                                        strEvento = strEvento & " AND depDataNascDep = " & CR77Lib.oLib.CR_fFormatData(txt.C016, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & " AND depNomeDepend = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C017) & "'"
                                    End If

                                    rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                                    ' When no dependent is found, bOK turns False and the line is
                                    ' skipped. A titular row is written only when no dependent
                                    ' field is filled at all.
                                    If Not rsImporta.EOF Then
                                        iNumDep = rsImporta.Fields("depNroDepend").Value
                                        strDtNascimento = "" & rsImporta.Fields("depDataNascDep").Value
                                        strCPF = "" & rsImporta.Fields("depCPFNumeroDigito").Value
                                    Else
                                        bOK = False
                                    End If
                                End If

                                ' The existence check uses the same key the insert writes: person,
                                ' dependent number (0 for the titular), payroll type from the
                                ' header, secondary type, competence, start date, characteristic
                                ' and rubric. A row that already exists is left as it is.
                                If bOK Then
                                    strEvento = "SELECT finCodPessoa"
                                    strEvento = strEvento & " FROM "
                                    strEvento = strEvento & "FICHAFINANC_DETALHE_BENEF"
                                    strEvento = strEvento & " WHERE "
                                    strEvento = strEvento & "finCodPessoa = " & lCodPessoa
                                    strEvento = strEvento & " AND finNroDependente = " & CInt(iNumDep)
                                    strEvento = strEvento & " AND finTipoFolha = '" & CR77Lib.oLib.CR_fCheckTexto(strTipoFolha) & "'"
                                    strEvento = strEvento & " AND finTipoFolhaSecund = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C007) & "'"
                                    strEvento = strEvento & " AND finDataCompet = " & Format6(txt.C006, "yyyymm")
                                    strEvento = strEvento & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(txt.C006, CR77LibLogin.HSIS.BDClasse)
                                    strEvento = strEvento & " AND finCaracFolha = " & Val(txt.C008)
                                    strEvento = strEvento & " AND finCodigoRubrica = " & Val(txt.C009)

                                    rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                                    If rsImporta.EOF Then
                                        'Ficha Finaceira Valores a Pagar - Beneficio - Enviar
                                        strEvento = "INSERT INTO FICHAFINANC_DETALHE_BENEF "
                                        strEvento = strEvento & "("
                                        strEvento = strEvento & "finCodPessoa"
                                        strEvento = strEvento & ",finNroDependente"
                                        strEvento = strEvento & ",finTipoFolha"
                                        strEvento = strEvento & ",finTipoFolhaSecund"
                                        strEvento = strEvento & ",finDataCompet"
                                        strEvento = strEvento & ",finDtInicVigencia"
                                        strEvento = strEvento & ",finDtFimVigencia"
                                        strEvento = strEvento & ",finCaracFolha"
                                        strEvento = strEvento & ",finCodigoRubrica"
                                        strEvento = strEvento & ",finValorMonetario"
                                        strEvento = strEvento & ",finDataPagto"
                                        strEvento = strEvento & ",finCodFornecedor"
                                        strEvento = strEvento & ",finCodBeneficio"
                                        strEvento = strEvento & ",finBenefCPF"
                                        strEvento = strEvento & ",finBenefDataNascimento"
                                        strEvento = strEvento & ",finBenefCPFTitular"
                                        strEvento = strEvento & ",finCodigoIdentificacao"
                                        strEvento = strEvento & ",finCodigoIdentificacaoTipo"
                                        strEvento = strEvento & ")"
                                        strEvento = strEvento & " VALUES "
                                        strEvento = strEvento & "("
                                        ' Values follow the column list above in the same order.
                                        ' The period columns come from field 6; the end date and
                                        ' payment date come from the payroll header found earlier.
                                        strEvento = strEvento & lCodPessoa
                                        strEvento = strEvento & "," & CInt(iNumDep)
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(strTipoFolha) & "'"
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(txt.C007) & "'"
                                        strEvento = strEvento & "," & Format6(txt.C006, "yyyymm")
                                        strEvento = strEvento & "," & CR77Lib.oLib.CR_fFormatData(txt.C006, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & "," & CR77Lib.oLib.CR_fFormatData(strDtFimVigen, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & "," & Val(txt.C008)
                                        strEvento = strEvento & "," & Val(txt.C009)
                                        strEvento = strEvento & "," & CR77Lib.oLib.CR_fDesformatVlr(txt.C018)
                                        strEvento = strEvento & "," & CR77Lib.oLib.CR_fFormatData(strDataPagto, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(txt.C010) & "'"
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(txt.C011) & "'"
                                        strEvento = strEvento & ",'" & strCPF & "'"
                                        strEvento = strEvento & "," & CR77Lib.oLib.CR_fFormatData(strDtNascimento, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(txt.C013) & "'"
                                        strEvento = strEvento & ",'" & CR77Lib.oLib.CR_fCheckTexto(txt.C001) & "'"
                                        ' Identification type 1 marks rows created by this import.
                                        ' sValida's duplicate check only looks for type 0, so rows
                                        ' from earlier imports are caught instead by its lot-code
                                        ' check.
                                        strEvento = strEvento & ",1"
                                        strEvento = strEvento & ")"
                                    Else
                                        'Atualizar
                                    End If

                                    CR77LibLogin.HSIS.BDConexao.Execute(strEvento)

                                    ' The lot code is recorded only after a line reaches this
                                    ' point, so the final report covers only lots with at least
                                    ' one line that got through the checks. A linear search keeps
                                    ' each code once: codes A, B, A give arrC_Lote = {"", A, B}.
                                    Achou_Lote = False

                                    'Carregar o Colaborador e CPF - Lote
                                    For L_Lote = 1 To UBound6(arrC_Lote)
                                        If arrC_Lote(L_Lote) = txt.C001 Then
                                            Achou_Lote = True
                                            Exit For
                                        End If
                                    Next
                                    If Achou_Lote = False Then
                                        pICont = pICont + 1
                                        ReDim Preserve arrC_Lote(pICont)
                                        arrC_Lote(pICont) = txt.C001
                                    End If

                                End If
                            End If
                        Else
                            'Ficha Financeira não encontrada
                        End If
                    Else
                        'Colaborador não encontrado ou com mais de um registro
                    End If

                End If

            Loop
            '=================================================================
            CR77Lib.oProgresso.CR_Termina()
            '=================================================================
            strCondicao = ""
            ' Builds the report selection formula by joining one equality per lot with OR. Lots A
            ' and B produce two equalities joined by OR, followed by a trailing separator.
            For pCont = 1 To UBound6(arrC_Lote)
                strCondicao = strCondicao & "{FICHAFINANC_DETALHE_BENEF.FINCODIGOIDENTIFICACAO} = '" & arrC_Lote(pCont) & "' OR "
            Next

            ' Drops the last four characters, the trailing " OR ", so the formula ends on the
            ' final equality.
            strCondicao = VB.Left(strCondicao, Len6(strCondicao) - 4)

            Dim objRelats As CRRelMgr80.CRGerenciadorRelatorios

            objRelats = New CRRelMgr80.CRGerenciadorRelatorios
            Call CR77LibRelats.CR_s77SetRPreviewDim(objRelats, Me.Caption)

            ' The report logs on with the stored connection's data source, user and password
            ' before the formula and file name are applied.
            objRelats.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
            objRelats.SelectionFormula = strCondicao
            objRelats.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("GVDBeneficiariosImp.rpt", True, 0)

            ' Action(1) returns False on failure, and the report manager's own error code and
            ' message are then shown. pICont is reused only to hold the dialog's answer, after the
            ' lot list is no longer needed.
            If Not objRelats.Action(1) Then
                pICont = CR77Lib.oErr.CR_ExibeErros(objRelats.CodErro, objRelats.MsgErro, 16, "Impressão", 0)
            End If
        End If 'registros
        '=================================================================
        '   Final do Programa (Cleanup)
Final:
        ' Both recordsets are closed if they were ever assigned. rsImporta holds whichever of the
        ' benefit, dependent or existence queries ran last.
        If Not rsImporta Is Nothing Then
            rsImporta.Close()
        End If
        rsImporta = Nothing
        If Not rsFichaBenef Is Nothing Then
            rsFichaBenef.Close()
        End If
        rsFichaBenef = Nothing

        CR77Lib.oProgresso.CR_Termina()
        CR77Lib.oErr.CR_HideStaticMsg("")

        If iFile Then FileClose6(iFile)

        Exit Sub

        '
Erro_Padrao:
        ' As in the other routines, Cancel and Ignore fall through to GoTo Final, so cleanup still
        ' runs after a reported failure.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sImporta - Linha: " & Erl())
            Case 1 'retry
                Resume
            Case 3 'Cancel
            Case 4 'Ignore

            Case 5  'resume
                Resume Next
        End Select
        GoTo Final
    End Sub

    ''' <summary>
    ''' Checks every line of HISTFINBENEF.TXT without changing data and writes problems to the log
    ''' through oResumo. All checks run on each line, so one line can report several problems. After
    ''' the file, any error shows a message, disables import and opens the log. A file with no
    ''' errors enables import and deletes a log left by an earlier check.
    ''' </summary>
    Public Sub sValida()
        On Error GoTo Erro_Padrao

        Dim rsImporta As ADODB.Recordset
        Dim rsFichaBenef As ADODB.Recordset
        Dim strEvento As String
        Dim txt As HISTFINBENEF
        Dim arrC() As String

        Dim strChaveAtu As String
        Dim strChaveAnt As String

        Dim strArquivo As String
        Dim lngNumRegTotal As Integer
        Dim lngNumRegAtual As Integer
        Dim strCondicao As String

        Dim lngPercentual As Single
        Dim strTipoFolha As String
        Dim strDtFimVigen As String
        Dim strDataPagto As String
        Dim iFile As Short

        Dim bMsg As Boolean
        Dim bErrosCod As Boolean

        Dim strData As String
        Dim iCampo As Short

        strChaveAnt = ""
        strChaveAtu = ""
        strArquivo = ""
        strTipoFolha = ""

        iFile = FreeFile6(0)
        FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

        Do While Not EOF6(iFile) 'Faz até o final do arquivo
            lngNumRegTotal = lngNumRegTotal + 1
            strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
        Loop
        FileClose6(iFile)
        CR77Lib.oErr.CR_HideStaticMsg("")

        '>>> Instancia Objeto de Resumo
        oResumo = New CRResMgr80.CRGerenciadorResumos
        With oResumo
            .CR_DirTemp = txtCaminho.Text
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crNomeManual
            .CR_NomeArquivo = "HISTFINBENEF_LOG"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de erros "
        End With

        ' An empty file goes to the Else branch below, where it is logged and counted as an error.
        If lngNumRegTotal > 0 Then

            lngPercentual = 100 / lngNumRegTotal
            iFile = FreeFile6(0)
            FileOpen6(iFile, txtCaminho.Text & "HISTFINBENEF.TXT", OpenMode.Input)

            Do While Not EOF6(iFile) 'Faz até o final do arquivo
                ' bMsg records whether the current line's header has been written. It is reset for
                ' each line so every faulty line gets its own header, and a blank log line closes
                ' that line's entries.
                bMsg = False
                lngNumRegAtual = lngNumRegAtual + 1
                CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de Histórico Salarial -> " & lngNumRegAtual & "/" & lngNumRegTotal
                CR77Lib.oProgresso.CR_SetProgresso("", lngNumRegAtual * lngPercentual)
                strArquivo = FileLineInput6(iFile) 'lê uma linha inteira do arquivo
                arrC = Split6(strArquivo, ";")

                ' A line without exactly 18 fields is logged with only its line number and skipped
                ' to Proximo, because the field reads below would index past the array.
                If UBound6(arrC) <> 17 Then
                    If bMsg = False Then
                        oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                        bMsg = True
                    End If
                    oResumo.CR_GravaTexto("Erro: Estrutura do arquivo incorreta")
                    bErrosCod = True
                    GoTo Proximo
                Else

                    txt.C001 = UCase(Trim(arrC(0))) & ""
                    txt.C002 = Trim(arrC(1)) & ""
                    txt.C003 = Trim(arrC(2)) & ""
                    txt.C004 = Trim(arrC(3)) & ""
                    txt.C005 = Trim(arrC(4)) & ""
                    txt.C006 = Trim(arrC(5)) & ""
                    txt.C007 = Trim(arrC(6)) & ""
                    txt.C008 = Trim(arrC(7)) & ""
                    txt.C009 = Trim(arrC(8)) & ""
                    txt.C010 = Trim(arrC(9)) & ""
                    txt.C011 = Trim(arrC(10)) & ""
                    txt.C012 = Trim(arrC(11)) & ""
                    txt.C013 = Trim(arrC(12)) & ""
                    txt.C014 = Trim(arrC(13)) & ""
                    txt.C015 = Trim(arrC(14)) & ""
                    txt.C016 = Trim(arrC(15)) & ""
                    txt.C017 = Trim(arrC(16)) & ""
                    txt.C018 = Trim(arrC(17)) & ""

                    'Validação 1 - ID do Lote: Obrigatório e Tamanho Máx 10 caracteres
                    If Trim(txt.C001) = "" Or Len6(txt.C001) > 10 Then
                        ' The lot code must be present and at most 10 characters after trimming.
                        ' Upper-casing it earlier does not change its length.
                        iCampo = 1
                        ' This header block repeats before every message. The first failure on a
                        ' line writes the line number, titular CPF and name, dependent birth date
                        ' and name when either is filled, and the value. It then sets bMsg so
                        ' later failures on the same line add only their own message.
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        ' Format6 with "000" pads the field number, so field 1 appears as "Campo
                        ' 001".
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 10 caracteres!")
                        bErrosCod = True
                    End If

                    'Validação 2 - Codigo da Empresa: Tamanho Máx de 3 caracteres
                    If Trim(txt.C002) <> "" Then
                        ' Fields 3 to 5 are checked only inside this block, when the company code
                        ' in field 2 is filled. With field 2 blank, only the company code's own
                        ' length goes unchecked as well.
                        If Len6(txt.C002) > 3 Then
                            iCampo = 2
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 3 caracteres!")
                            bErrosCod = True
                        End If
                        ' Val reads the leading number. "12A" gives 12 and passes, while "A12"
                        ' gives 0 and fails the 1 to 9999 range.
                        If Trim(txt.C003) = "" Or Val(txt.C003) < 1 Or Val(txt.C003) > 9999 Then
                            iCampo = 3
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ser numérico de 1 a 9999!")
                            bErrosCod = True
                        End If
                        ' The power is computed as a Double, so registrations from 1 up to
                        ' 100000000000 pass.
                        If Trim(txt.C004) = "" Or Val(txt.C004) < 1 Or Val(txt.C004) > (10 ^ 11) Then
                            iCampo = 4
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ser numérico de 1 a 100.000.000.000!")
                            bErrosCod = True
                        End If
                        ' Person type must be present and at most 2 characters. sImporta passes it
                        ' to CR_f77GetAgrupMatr when resolving the person.
                        If Trim(txt.C005) = "" Or Len6(txt.C005) > 2 Then
                            iCampo = 5
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 2 caracteres!")
                            bErrosCod = True
                        End If
                    End If

                    ' Field 6 must be exactly 10 characters and parse as a date. The length test
                    ' rejects short forms such as single-digit day or month that IsDate6 alone
                    ' could accept.
                    If Len6(txt.C006) <> 10 Or IsDate6(txt.C006) = False Then
                        iCampo = 6
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e a Data deve ser válida!")
                        bErrosCod = True
                    End If

                    ' The secondary payroll type must be present and at most 4 characters. It is
                    ' matched against fihTipoFolhaSecund in the payroll lookup below.
                    If Trim(txt.C007) = "" Or Len6(txt.C007) > 4 Then
                        iCampo = 7
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 4 caracteres!")
                        bErrosCod = True
                    End If

                    ' The characteristic must be 0, 1, 3 or 4. A blank field reads as 0 through
                    ' Val and passes.
                    If Val(txt.C008) < 0 Or Val(txt.C008) = 2 Or Val(txt.C008) > 4 Then
                        iCampo = 8
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ser númerico: 0, 1, 3 e 4!")
                        bErrosCod = True
                    End If

                    ' The rubric must be present and fall between 1 and 9999. It is matched in the
                    ' payroll detail lookup below.
                    If Trim(txt.C009) = "" Or Val(txt.C009) < 1 Or Val(txt.C009) > 9999 Then
                        iCampo = 9
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ser numérico de 1 a 5000!")
                        bErrosCod = True
                    End If

                    ' Supplier, benefit and plan codes (fields 10 to 12) are each required, with
                    ' at most 8 characters. Fields 11 and 12 are later looked up in the benefit
                    ' tables.
                    If Trim(txt.C010) = "" Or Len6(txt.C010) > 8 Then
                        iCampo = 10
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 8 caracteres!")
                        bErrosCod = True
                    End If

                    If Trim(txt.C011) = "" Or Len6(txt.C011) > 8 Then
                        iCampo = 11
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 8 caracteres!")
                        bErrosCod = True
                    End If

                    If Trim(txt.C012) = "" Or Len6(txt.C012) > 8 Then
                        iCampo = 12
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "É Obrigatório e deve ter o tamanho máximo de 8 caracteres!")
                        bErrosCod = True
                    End If

                    ' The titular CPF must be exactly 11 characters on every line, whatever the
                    ' grid marks as obligatory. Its digits are not checked here.
                    If Trim(txt.C013) = "" Or Len6(txt.C013) <> 11 Then
                        iCampo = 13
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ter o tamanho de 11 caracteres!")
                        bErrosCod = True
                    End If

                    ' Names in fields 14 and 17 are optional but capped at 70 characters. A blank
                    ' value passes because the left condition is False.
                    If Trim(txt.C014) <> "" And Len6(txt.C014) > 70 Then
                        iCampo = 14
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ter o tamanho máximo de 70 caracteres!")
                        bErrosCod = True
                    End If

                    ' A dependent CPF, when given, must be exactly 11 characters. sImporta prefers
                    ' it over birth date and name when finding the dependent.
                    If Trim(txt.C015) <> "" And Len6(txt.C015) <> 11 Then
                        iCampo = 15
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ter o tamanho de 11 caracteres!")
                        bErrosCod = True
                    End If

                    ' A dependent birth date follows the same 10-character date rule as field 6,
                    ' but only when it is filled.
                    If Trim(txt.C016) <> "" And (Len6(txt.C016) <> 10 Or IsDate6(txt.C016) = False) Then
                        iCampo = 16
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Data deve ser válida!")
                        bErrosCod = True
                    End If

                    If Trim(txt.C017) <> "" And Len6(txt.C017) > 70 Then
                        iCampo = 17
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ter o tamanho máximo de 70 caracteres!")
                        bErrosCod = True
                    End If

                    ' The value is optional. When filled, it must be numeric and at most 12
                    ' characters, so a 13-character amount fails even when it is numeric.
                    If Trim(txt.C018) <> "" And (IsNumeric6(txt.C018) = False Or Len6(txt.C018) > 12) Then
                        iCampo = 18
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        oResumo.CR_GravaTexto("Campo " & Format6(iCampo, "000") & ": " & "Deve ser numérico!")
                        bErrosCod = True
                    End If

                    'Validação Exclusiva
                    If strChaveAnt <> txt.C001 Then
                        'Buscar o Lote - Código de Identificação
                        strEvento = "SELECT finCodPessoa"
                        ' Runs once per group of identical consecutive lot codes and reports the
                        ' line if any stored row already carries the code. Codes A, A, B query for
                        ' A once and B once; a later return to A queries again.
                        strEvento = strEvento & " FROM "
                        strEvento = strEvento & "FICHAFINANC_DETALHE_BENEF"
                        strEvento = strEvento & " WHERE "
                        strEvento = strEvento & " finCodigoIdentificacao = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C001) & "'"

                        rsFichaBenef = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                        If Not rsFichaBenef.EOF Then
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Código de Lote já existe no sistema!")
                            bErrosCod = True
                        End If
                        strChaveAnt = txt.C001
                    End If

                    Dim lCodPessoa As Integer

                    ' Uses the same person lookup as sImporta, including the CST0041 fallback to
                    ' field 13, so both routines agree on which person a line refers to.
                    lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(txt.C002, If(CR77Lib.P_InsNumMatr = 1, 0, Val(txt.C003)), CR77Lib.oModObj.CR_f77GetAgrupMatr(txt.C005), 0, Val(txt.C004), 1, 2)
                    Select Case CR77LibLogin.HSIS.CustomID
                        Case "CST0041"
                            If lCodPessoa <= 0 Then
                                lCodPessoa = CR77Lib.oModObj.CR_f77BuscaCodPessoaPeloCPF(txt.C013, 0)
                            End If
                    End Select

                    ' With the dismissed-import box cleared, a person whose last situation reads
                    ' as 3 is reported. With it checked, such people pass. The situation is
                    ' queried even when the person code is not positive.
                    If Me.chkImportaDemitidos.Value = 0 Then
                        If Val(CR77Lib.oModObj.CR_fGetUltSitPessoa(lCodPessoa)) = 3 Then
                            'Demitido
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Colaborador Demitido.")
                            bErrosCod = True
                        End If
                    End If

                    Dim iNumDep As Short
                    ' A local declared inside a loop without an initializer keeps its value
                    ' between iterations in VB.NET. That is why iNumDep is set to 0 explicitly for
                    ' each line.
                    iNumDep = 0
                    ' The checks from here are nested: payroll record, then benefit and plan, then
                    ' dependent and existing row. Each failure reports its message and skips the
                    ' deeper checks. A missing dependent is the exception: the existing-row check
                    ' still runs, with dependent number 0.
                    If lCodPessoa > 0 Then
                        'Buscar a Ficha Financeira
                        strEvento = "SELECT fihCodPessoa, fihDtFimVigencia, fihTipoFolha, fihDataPagto"
                        strEvento = strEvento & " FROM "
                        strEvento = strEvento & "FICHAFINANC_HEADER INNER JOIN FICHAFINANC_DETALHE ON "
                        strEvento = strEvento & "FICHAFINANC_HEADER.fihCodPessoa = FICHAFINANC_DETALHE.finCodPessoa"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihTipoFolha = FICHAFINANC_DETALHE.finTipoFolha"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihTipoFolhaSecund = FICHAFINANC_DETALHE.finTipoFolhaSecund"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihDataCompet = FICHAFINANC_DETALHE.finDataCompet"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihDtInicVigencia = FICHAFINANC_DETALHE.finDtInicVigencia"
                        strEvento = strEvento & " AND FICHAFINANC_HEADER.fihCaracFolha = FICHAFINANC_DETALHE.finCaracFolha"
                        strEvento = strEvento & " WHERE "
                        strEvento = strEvento & "fihCodPessoa = " & lCodPessoa
                        strEvento = strEvento & " AND fihTipoFolhaSecund = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C007) & "'"
                        strEvento = strEvento & " AND fihDataCompet = " & Format6(txt.C006, "yyyymm")
                        strEvento = strEvento & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(txt.C006, CR77LibLogin.HSIS.BDClasse)
                        strEvento = strEvento & " AND fihCaracFolha = " & Val(txt.C008)
                        strEvento = strEvento & " AND finCodigoRubrica = " & Val(txt.C009)

                        ' The same payroll lookup as in sImporta. Its type, end date and payment
                        ' date feed the existing-row check below.
                        rsFichaBenef = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                        If Not rsFichaBenef.EOF Then
                            strTipoFolha = rsFichaBenef.Fields("fihTipoFolha").Value
                            strDtFimVigen = rsFichaBenef.Fields("fihDtFimVigencia").Value
                            strDataPagto = rsFichaBenef.Fields("fihDataPagto").Value

                            'Validar se existe Benefício/Fornecedor
                            strEvento = "SELECT bnfCodEmpresa"
                            strEvento = strEvento & " FROM "
                            strEvento = strEvento & "("
                            strEvento = strEvento & "BENEFICIO INNER JOIN BNF_BENEFICIO_PLANO ON BENEFICIO.bnfCodBeneficio = BNF_BENEFICIO_PLANO.bnpCodBeneficio"
                            strEvento = strEvento & " AND BENEFICIO.bnfCodEmpresa = BNF_BENEFICIO_PLANO.bnpCodEmpresa"
                            strEvento = strEvento & ") "
                            strEvento = strEvento & " WHERE "
                            strEvento = strEvento & "bnfCodEmpresa = '" & CR77Lib.P_EmpBenef & "'"
                            strEvento = strEvento & " AND bnfCodBeneficio = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C011) & "'"
                            strEvento = strEvento & " AND bnpCodPlano = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C012) & "'"

                            rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                            ' rsImporta is reused for up to three queries in a row; each Execute
                            ' replaces the previous recordset.
                            If Not rsImporta.EOF Then
                                'Validar a participação do dependente
                                If Trim(txt.C015) <> "" Or Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    strEvento = "SELECT depNroDepend, depDataNascDep"
                                    strEvento = strEvento & " FROM "
                                    strEvento = strEvento & "DEPENDENTE"
                                    strEvento = strEvento & " WHERE "
                                    strEvento = strEvento & "depCodPessoa = " & lCodPessoa
                                    If Trim(txt.C015) <> "" Then
                                        strEvento = strEvento & " AND depCPFNumeroDigito = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C015) & "'"
                                    Else
                                        strEvento = strEvento & " AND depDataNascDep = " & CR77Lib.oLib.CR_fFormatData(txt.C016, CR77LibLogin.HSIS.BDClasse)
                                        strEvento = strEvento & " AND depNomeDepend = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C017) & "'"
                                    End If

                                    ' Dependent matching follows sImporta: CPF first, otherwise
                                    ' birth date and name together.
                                    rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                                    If rsImporta.EOF Then
                                        If bMsg = False Then
                                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                            End If
                                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                            bMsg = True
                                        End If
                                        oResumo.CR_GravaTexto("Dependente não encontrado!")
                                        bErrosCod = True
                                    Else
                                        iNumDep = rsImporta.Fields("depNroDepend").Value
                                    End If
                                End If

                                ' Looks for a stored row with the same key that sImporta would
                                ' insert, so a line reported here would otherwise produce a
                                ' duplicate.
                                strEvento = "SELECT finCodPessoa"
                                strEvento = strEvento & " FROM "
                                strEvento = strEvento & "FICHAFINANC_DETALHE_BENEF"
                                strEvento = strEvento & " WHERE "
                                strEvento = strEvento & "finCodPessoa = " & lCodPessoa
                                strEvento = strEvento & " AND finNroDependente = " & CInt(iNumDep)
                                strEvento = strEvento & " AND finTipoFolha = '" & CR77Lib.oLib.CR_fCheckTexto(strTipoFolha) & "'"
                                strEvento = strEvento & " AND finTipoFolhaSecund = '" & CR77Lib.oLib.CR_fCheckTexto(txt.C007) & "'"
                                strEvento = strEvento & " AND finDataCompet = " & Format6(txt.C006, "yyyymm")
                                strEvento = strEvento & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_fFormatData(txt.C006, CR77LibLogin.HSIS.BDClasse)
                                strEvento = strEvento & " AND finCaracFolha = " & Val(txt.C008)
                                strEvento = strEvento & " AND finCodigoRubrica = " & Val(txt.C009)
                                ' Only rows with identification type 0 count as duplicates.
                                ' sImporta writes type 1, so its rows do not trigger this message,
                                ' while the lot-code check above still catches a lot sent again.
                                strEvento = strEvento & " AND finCodigoIdentificacaoTipo = 0"

                                rsImporta = CR77LibLogin.HSIS.BDConexao.Execute(strEvento)
                                If Not rsImporta.EOF Then
                                    If bMsg = False Then
                                        oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                        oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                        oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                        If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                            oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                            oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                        End If
                                        oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                        bMsg = True
                                    End If
                                    oResumo.CR_GravaTexto("Ficha de Benefício já cadastrada pelo Humanus!")
                                    bErrosCod = True
                                End If
                            Else
                                ' Reached when the benefit and plan pair does not exist under
                                ' P_EmpBenef.
                                If bMsg = False Then
                                    oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                    oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                    oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                    If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                        oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                        oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                    End If
                                    oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                    bMsg = True
                                End If
                                oResumo.CR_GravaTexto("Código de Plano não vinculado ao Benefício/Fornecedor!")
                                bErrosCod = True
                            End If
                        Else
                            ' Reached when the person has no payroll header and detail matching
                            ' fields 6 to 9.
                            If bMsg = False Then
                                oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                                oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                                oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                                If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                    oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                    oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                                End If
                                oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                                bMsg = True
                            End If
                            oResumo.CR_GravaTexto("Ficha Financeira não encontrada!")
                            bErrosCod = True
                        End If
                    Else
                        If bMsg = False Then
                            oResumo.CR_GravaTexto("Linha Processada: " & lngNumRegAtual)
                            oResumo.CR_GravaTexto("Cpf: " & txt.C013)
                            oResumo.CR_GravaTexto("Colaborador: " & txt.C014)
                            If Trim(txt.C016) <> "" Or Trim(txt.C017) <> "" Then
                                oResumo.CR_GravaTexto("Data Nasc. Dep.: " & txt.C016)
                                oResumo.CR_GravaTexto("Nome Dependente: " & txt.C017)
                            End If
                            oResumo.CR_GravaTexto("Valor Participação: " & txt.C018)
                            bMsg = True
                        End If
                        ' A code of 0 means no person matched. Any other non-positive code is
                        ' reported as more than one registration for the same CPF.
                        If lCodPessoa = 0 Then
                            oResumo.CR_GravaTexto("Colaborador não encontrado!")
                        Else
                            oResumo.CR_GravaTexto("Colaborador com mais de um registro para o mesmo Cpf!")
                        End If
                        bErrosCod = True
                    End If


                    ' A blank log line separates faulty lines; lines with no problems write
                    ' nothing.
                    If bMsg Then oResumo.CR_GravaTexto("")

' Jump target for malformed lines, so the loop moves on to the next line.
Proximo:
                End If
            Loop
            '=================================================================
            CR77Lib.oProgresso.CR_Termina()
            '=================================================================
        Else
            ' An empty file counts as an error, so import stays disabled.
            oResumo.CR_GravaTexto("Nenhum registro no arquivo")
            bErrosCod = True
        End If 'registros

        If bErrosCod Then
            ' The log file name is HISTFINBENEF_LOG plus the workstation number left-padded to
            ' four digits by taking the right four characters of "0000" and the number. Station 7
            ' gives "00007", whose right four characters are "0007", so the file is
            ' HISTFINBENEF_LOG0007.TXT in the chosen directory.
            MsgBox6("Ocorreram erros na validação do arquivo " & _
                    "HISTFINBENEF.TXT." & vbCrLf & "Foi criado o arquivo " & _
                    "HISTFINBENEF_LOG" & VB.Right(String6(4, "0") & _
                    CR77LibLogin.HSIS.NroEstacao, 4) & _
                    ".TXT contendo log de erros da validação em:" & vbNewLine & UCase(txtCaminho.Text) & " ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
            ' After any error, import stays disabled and the log is displayed.
            cmdComando(1).Enabled = False
            oResumo.CR_ExibeResumo(True)
        Else
            cmdComando(1).Enabled = True
            ' With no errors, a log left by an earlier check is deleted so it is not taken as this
            ' run's result.
            If Dir6(txtCaminho.Text & "HISTFINBENEF_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT") <> "" Then
                Kill(txtCaminho.Text & "HISTFINBENEF_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT")
            End If
        End If
' Cleanup runs on both the normal and the error path. It closes the recordsets, ends the progress
' display, clears the static message and closes the file.
Final:
        If Not rsFichaBenef Is Nothing Then
            rsFichaBenef.Close()
        End If
        rsFichaBenef = Nothing
        If Not rsImporta Is Nothing Then
            rsImporta.Close()
        End If
        rsImporta = Nothing

        CR77Lib.oProgresso.CR_Termina()
        CR77Lib.oErr.CR_HideStaticMsg("")

        If iFile Then FileClose6(iFile)

        Exit Sub

Erro_Padrao:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sValida - Linha: " & Erl())
            Case 1 'retry
                Resume
            Case 3 'Cancel
            Case 4 'Ignore

            Case 5  'resume
                Resume Next
        End Select
        ' After Cancel or Ignore, control goes to Final so the recordsets and file are still
        ' released.
        GoTo Final
    End Sub
End Class

' Folder-picker dialog in which the drive list, the folder list and the text box stay in step. OK
' copies the text into the txtCaminho box of the form passed through Form. A Diretorio set before
' loading picks the start folder, otherwise HSIS.DiretorioTemp is used. Only the toolbar's SAI key
' acts, and it closes the dialog without writing back.
Partial Class frmSelDir
    Inherits VBLibrary.VB6Form
    Private lForm As Object
    Dim sDiretorio As String = ""
    ''' <summary>
    ''' Set only seeds the start folder read at Form_Load, while Get returns the text box, so after
    ''' OK or typing it can differ from the value that was set.
    ''' </summary>
    Property Diretorio() As String
        Set(ByVal Valor As String)
            sDiretorio = Valor
        End Set
        Get
            Diretorio = txtDir.Text
        End Get
    End Property
    WriteOnly Property Form() As VBLibrary.VB6Form
        Set(ByVal Valor As VBLibrary.VB6Form)
            lForm = Valor
        End Set
    End Property
    ''' <summary>
    ''' Form must be set beforehand; lForm is late-bound, so the target must expose txtCaminho or
    ''' the call fails at run time.
    ''' </summary>
    Private Sub cmdOK_Click() Handles cmdOk.Click
        sDiretorio = txtDir.Text
        lForm.txtCaminho.Text = sDiretorio
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "INCLUI"
            Case "EXCLUI"
            Case "EDITA"
            Case "SALVA"
            Case "CANCELA"
            Case "IMPRIME"
        End Select
SAIDA:
        Exit Sub
Erro:
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Sub: CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl, 0)
            Case 5 : Resume Next
        End Select
        Resume SAIDA
    End Sub
    Private Sub Dir1_Click() Handles Dir1.Click
        txtDir.Text = UCase(Dir1.List(Dir1.ListIndex))
    End Sub
    Private Sub Drive1_Change() Handles Drive1.Change
        On Error GoTo Erro
        Dir1.Path = Drive1.Drive
SAIDA:
        Exit Sub
Erro:
        ' Error 68 is VB's device-unavailable code, raised for an empty drive; other errors exit
        ' silently and Dir1 keeps its old path.
        If Err.Number = 68 Then
            VBLibrary.VB6Methods.MsgBox6("Insira um disco na unidade " & Drive1.Drive, MsgBoxStyle.OkOnly, Nothing)
        End If
        Resume SAIDA
    End Sub
    Private Sub Form_Load() Handles Me.Load
        CR77Lib.setaHelpContextID(Me)

        CRTBAR1.CR_SetBarra("000000000")

        If Trim(sDiretorio) = "" Then
            ' Left 3 of, for example, "C:\TEMP\" gives "C:\" for the drive list.
            Drive1.Drive = Microsoft.VisualBasic.Left(UCase(HSIS.DiretorioTemp), 3)
            Dir1.Path = UCase(HSIS.DiretorioTemp)
            txtDir.Text = UCase(HSIS.DiretorioTemp)
        Else
            Drive1.Drive = Microsoft.VisualBasic.Left(UCase(sDiretorio), 3)
            Dir1.Path = UCase(sDiretorio)
            txtDir.Text = UCase(sDiretorio)
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
    End Sub
    Private Sub txtDir_Change() Handles txtDir.Change
        ' Appending raises Change again, which then finds the backslash and stops; for example,
        ' "C:\TEMP" becomes "C:\TEMP\".
        If Microsoft.VisualBasic.Right(txtDir.Text, 1) <> "\" Then txtDir.AppendText("\")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
End Class

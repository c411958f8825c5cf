' Stand-in for the maker's toolbar component CRToolBar80 (CRTBAR and its enums), written from the callers.
Namespace CRToolBar80

    ''' <summary>Buttons by index: 1 SAI, 2 separator, 3 INCLUI, 4 EDITA, 5 EXCLUI, 6 SALVA, 7 CANCELA, 8 LIMPA, 9 IMPRIME.</summary>
    Public Enum crEnumTBBotoes As Short
        crBotaoSair = 1
        cr77TBSaida = 1
        tbSai = 1
        crIncluir = 3
        crTBInclui = 3
        crTBNovo = 3
        crBotaoNovo = 3
        crEditar = 4
        crTBBotEdita = 4
        tbEDITAR = 4
        tbbEdita = 4
        crBotaoAlterar = 4
        crBotaoExcluir = 5
        BOTAO_GRAVAR = 6
        TBBOT_SALVA = 6
        cr77TBSalva = 6
        crSalvar = 6
        crTBSalva = 6
        eTBSalvar = 6
        TBBOT_CANCELA = 7
        tbCancela = 7
        tbbCancela = 7
        tbCANCELAR = 7
        crCancelar = 7
        crTBDesfazer = 7
        crTBEscolhido = 7
        crBotaoLimpar = 8
    End Enum

    ''' <summary>A button's state, as in the CR_SetBarra mask: 0 hidden, 1 enabled, 2 disabled.</summary>
    Public Enum crEnumTBBotaoStatus As Short
        BOTAO_ATIVADO = 1
        crBotaoHabilitado = 1
        crEnable = 1
        crBotaoDesabilitado = 2
        cr77TBBotaoDesabilitado = 2
        crTBDesabilitado = 2
        TBBOTST_INATIVO = 2
        tbStatusDisabled = 2
    End Enum

    ''' <summary>
    ''' The screens' action toolbar. SAI is always shown; CR_SetBarra gives the state of buttons 3.. (one mask
    ''' character each: 0 hidden, 1 enabled, 2 disabled; buttons past the mask are hidden). A click, or
    ''' CR_ClicaBotao whatever the state, raises Clicado with the button (Key SAI, INCLUI, EDITA, ...).
    ''' </summary>
    Public Class CRTBAR
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Clicado(ByVal button As VBLibrary.VB6Button)

        Private Shared ReadOnly Chaves() As String = {"", "SAI", "", "INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "LIMPA", "IMPRIME"}
        Private Shared ReadOnly Titulos() As String = {"", "Sair", "", "Incluir", "Alterar", "Excluir", "Salvar", "Cancelar", "Limpar", "Imprimir"}
        Private Shared ReadOnly Cores() As Color = {Color.Empty, Color.Firebrick, Color.Empty, Color.SeaGreen, Color.SteelBlue, Color.IndianRed,
                                                     Color.DarkGreen, Color.DarkOrange, Color.SlateGray, Color.MediumPurple}
        Private ReadOnly tb As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(16, 16)}
        Private ReadOnly mEstado(9) As Short
        Private mMostraTitulo As Boolean = True
        Private mPermiteSelecao As Boolean
        Private mAlign As VBLibrary.VBRUN.AlignConstants
        Public AutoRedraw As Boolean

        Public Sub New()
            For i As Integer = 1 To 9
                If i = 2 Then
                    tb.Items.Add(New ToolStripSeparator)
                Else
                    Dim b As New ToolStripButton(Titulos(i), Glifo(i)) With {.Tag = i, .ToolTipText = Titulos(i), .TextImageRelation = TextImageRelation.ImageAboveText}
                    Dim n As Integer = i
                    AddHandler b.Click, Sub() If mEstado(n) = 1 Then Dispara(n)
                    tb.Items.Add(b)
                End If
            Next
            Controls.Add(tb)
            Size = New Size(400, 39)
            CR_SetBarra("")
        End Sub

        ' A small square with the caption's initial: the images of the real buttons are not available.
        Private Shared Function Glifo(ByVal i As Integer) As Image
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp), f As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold, GraphicsUnit.Pixel)
                g.Clear(Cores(i))
                g.DrawString(Titulos(i).Substring(0, 1), f, Brushes.White, 3, 2)
            End Using
            Return bmp
        End Function

        Public Property Align As VBLibrary.VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(ByVal value As VBLibrary.VBRUN.AlignConstants)
                mAlign = value
                Select Case CInt(value)
                    Case 1 : Dock = DockStyle.Top
                    Case 2 : Dock = DockStyle.Bottom
                    Case 3 : Dock = DockStyle.Left
                    Case 4 : Dock = DockStyle.Right
                End Select
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Function Botao(ByVal i As Integer) As ToolStripItem
            Return tb.Items(i - 1)
        End Function

        Private Sub Aplica(ByVal i As Integer, ByVal estado As Short)
            If i < 1 OrElse i > 9 OrElse i = 2 Then Exit Sub
            mEstado(i) = estado
            Botao(i).Available = estado <> 0
            Botao(i).Enabled = estado = 1
        End Sub

        Private Sub Dispara(ByVal i As Integer)
            RaiseEvent Clicado(New VBLibrary.VB6Button(Botao(i), i, Chaves(i)))
        End Sub

        ''' <summary>States of buttons 3.. from the mask (see the class summary).</summary>
        Public Sub CR_SetBarra(ByVal pMascara As String)
            Aplica(1, 1)
            For i As Integer = 3 To 9
                Dim c As String = Mid(pMascara & "", i - 2, 1)
                Aplica(i, CShort(If(c = "1" OrElse c = "2", c, "0")))
            Next
        End Sub

        Public Sub CR_SetBotao(ByVal pBotao As crEnumTBBotoes, ByVal pStatus As crEnumTBBotaoStatus)
            Aplica(pBotao, pStatus)
        End Sub

        Public Function CR_BotaoAtivo(ByVal pBotao As crEnumTBBotoes) As Boolean
            Return pBotao >= 1 AndAlso pBotao <= 9 AndAlso mEstado(pBotao) = 1
        End Function

        ''' <summary>Raises Clicado for the button as if it were clicked, whatever its state.</summary>
        Public Sub CR_ClicaBotao(ByVal pBotao As crEnumTBBotoes)
            If pBotao >= 1 AndAlso pBotao <= 9 AndAlso pBotao <> 2 Then Dispara(pBotao)
        End Sub

        ''' <summary>Captions under the images (True) or images only.</summary>
        Public Sub CR_MostraTitulo(ByVal pMostra As Boolean)
            mMostraTitulo = pMostra
            For Each it As ToolStripItem In tb.Items
                If TypeOf it Is ToolStripButton Then it.DisplayStyle = If(pMostra, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            Next
        End Sub

        ''' <summary>In selection mode SALVA confirms the selection: its caption says so.</summary>
        Public Property CR_PermiteSelecao As Boolean
            Get
                Return mPermiteSelecao
            End Get
            Set(ByVal value As Boolean)
                mPermiteSelecao = value
                Botao(6).Text = If(value, "Selecionar", Titulos(6))
                Botao(6).ToolTipText = Botao(6).Text
            End Set
        End Property
    End Class
End Namespace

Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefOpcaoIndivid
    Inherits VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefOpcaoIndivid))
        Me.Picture1 = New VB6PictureBox()
        Me.Label3 = New VB6Label()
        Me.Label7 = New VB6Label()
        Me.cmdProgramacao = New VB6CommandButton()
        Me.frPontosCadastro = New VB6Frame()
        Me.txNroPtsCad = New VB6TextBox()
        Me.Label2 = New VB6Label()
        Me.cmdPontosCadastro = New VB6CommandButton()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.cmdHistorico = New VB6CommandButton()
        Me.cmdListaBenefs = New VB6CommandButton()
        Me.grDepend = New VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label6 = New VB6Label()
        Me.lblPtsSaldo = New VB6Label()
        Me.lblPtsUsados = New VB6Label()
        Me.Label5 = New VB6Label()
        Me.lblPtsTot = New VB6Label()
        Me.Label4 = New VB6Label()
        Me.Label1 = New VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frPontosCadastro.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grDepend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(559, 49)
        Me.Picture1.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Opção Individual de Benefício"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(36, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(363, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Relação do Colaborador e seus Beneficiários para aquisição de Benefícios."
        '
        'cmdProgramacao
        '
        Me.cmdProgramacao.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProgramacao.Enabled = False
        Me.cmdProgramacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProgramacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProgramacao.Location = New System.Drawing.Point(420, 380)
        Me.cmdProgramacao.Name = "cmdProgramacao"
        Me.cmdProgramacao.Size = New System.Drawing.Size(133, 22)
        Me.cmdProgramacao.TabIndex = 15
        Me.cmdProgramacao.Text = "&Programação"
        Me.cmdProgramacao.UseVisualStyleBackColor = False
        '
        'frPontosCadastro
        '
        Me.frPontosCadastro.BackColor = System.Drawing.SystemColors.Control
        Me.frPontosCadastro.Controls.Add(Me.txNroPtsCad)
        Me.frPontosCadastro.Controls.Add(Me.Label2)
        Me.frPontosCadastro.Enabled = False
        Me.frPontosCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPontosCadastro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPontosCadastro.Location = New System.Drawing.Point(192, 360)
        Me.frPontosCadastro.Name = "frPontosCadastro"
        Me.frPontosCadastro.Size = New System.Drawing.Size(221, 65)
        Me.frPontosCadastro.TabIndex = 12
        Me.frPontosCadastro.TabStop = False
        Me.frPontosCadastro.Text = "Altera o número de pontos individual"
        '
        'txNroPtsCad
        '
        Me.txNroPtsCad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroPtsCad.Location = New System.Drawing.Point(112, 28)
        Me.txNroPtsCad.Multiline = True
        Me.txNroPtsCad.Name = "txNroPtsCad"
        Me.txNroPtsCad.Size = New System.Drawing.Size(57, 19)
        Me.txNroPtsCad.TabIndex = 14
        Me.txNroPtsCad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Número de pontos"
        '
        'cmdPontosCadastro
        '
        Me.cmdPontosCadastro.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPontosCadastro.Enabled = False
        Me.cmdPontosCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPontosCadastro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPontosCadastro.Location = New System.Drawing.Point(164, 359)
        Me.cmdPontosCadastro.Name = "cmdPontosCadastro"
        Me.cmdPontosCadastro.Size = New System.Drawing.Size(24, 20)
        Me.cmdPontosCadastro.TabIndex = 11
        Me.cmdPontosCadastro.Text = "..."
        Me.cmdPontosCadastro.UseVisualStyleBackColor = False
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VB6BackStyleConstants.Transparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(5, 88)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(548, 76)
        Me.CRMATR1.TabIndex = 10
        '
        'cmdHistorico
        '
        Me.cmdHistorico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistorico.Enabled = False
        Me.cmdHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistorico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistorico.HelpContextID = 20200000
        Me.cmdHistorico.Location = New System.Drawing.Point(420, 404)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(133, 22)
        Me.cmdHistorico.TabIndex = 3
        Me.cmdHistorico.Text = "&Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = False
        '
        'cmdListaBenefs
        '
        Me.cmdListaBenefs.BackColor = System.Drawing.SystemColors.Control
        Me.cmdListaBenefs.Enabled = False
        Me.cmdListaBenefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdListaBenefs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdListaBenefs.HelpContextID = 20200000
        Me.cmdListaBenefs.Location = New System.Drawing.Point(420, 356)
        Me.cmdListaBenefs.Name = "cmdListaBenefs"
        Me.cmdListaBenefs.Size = New System.Drawing.Size(133, 22)
        Me.cmdListaBenefs.TabIndex = 2
        Me.cmdListaBenefs.Text = "&Benefícios Contratados"
        Me.cmdListaBenefs.UseVisualStyleBackColor = False
        '
        'grDepend
        '
        Me.grDepend.AllowBigSelection = False
        Me.grDepend.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grDepend.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grDepend.BackColorBkg = System.Drawing.Color.Empty
        Me.grDepend.BackColorFixed = System.Drawing.Color.Empty
        Me.grDepend.BackColorSel = System.Drawing.Color.Empty
        Me.grDepend.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grDepend.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grDepend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grDepend.ForeColorFixed = System.Drawing.Color.Empty
        Me.grDepend.ForeColorSel = System.Drawing.Color.Red
        Me.grDepend.FormatString = Nothing
        Me.grDepend.GridColor = System.Drawing.Color.Empty
        Me.grDepend.GridColorFixed = System.Drawing.Color.Empty
        Me.grDepend.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grDepend.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grDepend.GridLineWidth = CType(0, Short)
        Me.grDepend.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grDepend.Location = New System.Drawing.Point(9, 180)
        Me.grDepend.Name = "grDepend"
        Me.grDepend.Redraw = False
        Me.grDepend.Size = New System.Drawing.Size(543, 173)
        Me.grDepend.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(559, 39)
        Me.CRTBAR1.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(60, 401)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Saldo"
        '
        'lblPtsSaldo
        '
        Me.lblPtsSaldo.BackColor = System.Drawing.SystemColors.Control
        Me.lblPtsSaldo.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.lblPtsSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPtsSaldo.ForeColor = System.Drawing.Color.Blue
        Me.lblPtsSaldo.Location = New System.Drawing.Point(96, 400)
        Me.lblPtsSaldo.Name = "lblPtsSaldo"
        Me.lblPtsSaldo.Size = New System.Drawing.Size(65, 17)
        Me.lblPtsSaldo.TabIndex = 8
        Me.lblPtsSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPtsUsados
        '
        Me.lblPtsUsados.BackColor = System.Drawing.SystemColors.Control
        Me.lblPtsUsados.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.lblPtsUsados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPtsUsados.ForeColor = System.Drawing.Color.Blue
        Me.lblPtsUsados.Location = New System.Drawing.Point(96, 380)
        Me.lblPtsUsados.Name = "lblPtsUsados"
        Me.lblPtsUsados.Size = New System.Drawing.Size(65, 17)
        Me.lblPtsUsados.TabIndex = 7
        Me.lblPtsUsados.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 381)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Pontos usados"
        '
        'lblPtsTot
        '
        Me.lblPtsTot.BackColor = System.Drawing.SystemColors.Control
        Me.lblPtsTot.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.lblPtsTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPtsTot.ForeColor = System.Drawing.Color.Blue
        Me.lblPtsTot.Location = New System.Drawing.Point(96, 360)
        Me.lblPtsTot.Name = "lblPtsTot"
        Me.lblPtsTot.Size = New System.Drawing.Size(65, 17)
        Me.lblPtsTot.TabIndex = 5
        Me.lblPtsTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 361)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Total de Pontos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Beneficiários (Titular e Dependentes)"
        '
        'f77BenefOpcaoIndivid
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(559, 431)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdProgramacao)
        Me.Controls.Add(Me.frPontosCadastro)
        Me.Controls.Add(Me.cmdPontosCadastro)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.cmdListaBenefs)
        Me.Controls.Add(Me.grDepend)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblPtsSaldo)
        Me.Controls.Add(Me.lblPtsUsados)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblPtsTot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 20200000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(336, 118)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77BenefOpcaoIndivid"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios Individuais"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frPontosCadastro.ResumeLayout(False)
        Me.frPontosCadastro.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grDepend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label7 As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents cmdProgramacao As VB6CommandButton
    Public WithEvents frPontosCadastro As VB6Frame
    Public WithEvents txNroPtsCad As VB6TextBox
    Public WithEvents Label2 As VB6Label
    Public WithEvents cmdPontosCadastro As VB6CommandButton
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmdHistorico As VB6CommandButton
    Public WithEvents cmdListaBenefs As VB6CommandButton
    Public WithEvents grDepend As VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label6 As VB6Label
    Public WithEvents lblPtsSaldo As VB6Label
    Public WithEvents lblPtsUsados As VB6Label
    Public WithEvents Label5 As VB6Label
    Public WithEvents lblPtsTot As VB6Label
    Public WithEvents Label4 As VB6Label
    Public WithEvents Label1 As VB6Label
End Class

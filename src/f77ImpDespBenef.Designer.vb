<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ImpDespBenef
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents frOpcaoImportacao As VBLibrary.VB6Frame
    Public WithEvents opTipoImportacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoImportacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoImportacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents cmdProcessa As VBLibrary.VB6CommandButton
    Public WithEvents cbIdMov As VBLibrary.VB6ComboBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblMens As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ImpDespBenef))
        Me.frOpcaoImportacao = New VBLibrary.VB6Frame()
        Me.opTipoImportacao_000 = New VBLibrary.VB6OptionButton()
        Me.opTipoImportacao_001 = New VBLibrary.VB6OptionButton()
        Me.opTipoImportacao_002 = New VBLibrary.VB6OptionButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.cmdProcessa = New VBLibrary.VB6CommandButton()
        Me.cbIdMov = New VBLibrary.VB6ComboBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblMens = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.frOpcaoImportacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frOpcaoImportacao
        '
        Me.frOpcaoImportacao.BackColor = System.Drawing.SystemColors.Control
        Me.frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_000)
        Me.frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_001)
        Me.frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_002)
        Me.frOpcaoImportacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOpcaoImportacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOpcaoImportacao.Location = New System.Drawing.Point(8, 88)
        Me.frOpcaoImportacao.Name = "frOpcaoImportacao"
        Me.frOpcaoImportacao.Size = New System.Drawing.Size(353, 41)
        Me.frOpcaoImportacao.TabIndex = 5
        Me.frOpcaoImportacao.TabStop = False
        Me.frOpcaoImportacao.Text = "Opção de Exclusão de Lote"
        '
        'opTipoImportacao_000
        '
        Me.opTipoImportacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_000.Location = New System.Drawing.Point(12, 19)
        Me.opTipoImportacao_000.Name = "opTipoImportacao_000"
        Me.opTipoImportacao_000.Size = New System.Drawing.Size(99, 17)
        Me.opTipoImportacao_000.TabIndex = 8
        Me.opTipoImportacao_000.TabStop = True
        Me.opTipoImportacao_000.Text = "Mensalidade"
        Me.opTipoImportacao_000.UseVisualStyleBackColor = False
        '
        'opTipoImportacao_001
        '
        Me.opTipoImportacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_001.Location = New System.Drawing.Point(116, 19)
        Me.opTipoImportacao_001.Name = "opTipoImportacao_001"
        Me.opTipoImportacao_001.Size = New System.Drawing.Size(106, 17)
        Me.opTipoImportacao_001.TabIndex = 7
        Me.opTipoImportacao_001.TabStop = True
        Me.opTipoImportacao_001.Text = "Reembolso"
        Me.opTipoImportacao_001.UseVisualStyleBackColor = False
        '
        'opTipoImportacao_002
        '
        Me.opTipoImportacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_002.Location = New System.Drawing.Point(236, 19)
        Me.opTipoImportacao_002.Name = "opTipoImportacao_002"
        Me.opTipoImportacao_002.Size = New System.Drawing.Size(106, 17)
        Me.opTipoImportacao_002.TabIndex = 6
        Me.opTipoImportacao_002.TabStop = True
        Me.opTipoImportacao_002.Text = "Coparticipação"
        Me.opTipoImportacao_002.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(369, 49)
        Me.Picture1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Exclusão de Lote"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(40, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(236, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Exclui lotes importados para a folha selecionada."
        '
        'cmdProcessa
        '
        Me.cmdProcessa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcessa.Location = New System.Drawing.Point(284, 199)
        Me.cmdProcessa.Name = "cmdProcessa"
        Me.cmdProcessa.Size = New System.Drawing.Size(81, 22)
        Me.cmdProcessa.TabIndex = 2
        Me.cmdProcessa.Text = "&Processa"
        Me.cmdProcessa.UseVisualStyleBackColor = False
        '
        'cbIdMov
        '
        Me.cbIdMov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIdMov.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbIdMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIdMov.Location = New System.Drawing.Point(8, 152)
        Me.cbIdMov.Name = "cbIdMov"
        Me.cbIdMov.Size = New System.Drawing.Size(353, 21)
        Me.cbIdMov.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbIdMov.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(369, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(273, 41)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Na exclusão de mensalidades os reembolsos e coparticipações também são excluídos " &
    "porque estes são vinculados à mensalidade."
        '
        'lblMens
        '
        Me.lblMens.BackColor = System.Drawing.SystemColors.Control
        Me.lblMens.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblMens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMens.Location = New System.Drawing.Point(4, 224)
        Me.lblMens.Name = "lblMens"
        Me.lblMens.Size = New System.Drawing.Size(361, 19)
        Me.lblMens.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.[Flat]
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selecionae o Lote a Ser Excluído"
        '
        'f77ImpDespBenef
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(369, 250)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frOpcaoImportacao)
        Me.Controls.Add(Me.cmdProcessa)
        Me.Controls.Add(Me.cbIdMov)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMens)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 60202110
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(143, 109)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ImpDespBenef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Exclusão de Lote"
        Me.frOpcaoImportacao.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

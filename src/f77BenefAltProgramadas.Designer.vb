<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefAltProgramadas
    Inherits VBLibrary.VB6Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefAltProgramadas))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.TVAlter = New VBLibrary.VB6TreeView
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.cmdDesfaz = New VBLibrary.VB6CommandButton
        Me.txeDtAlteracao = New VBLibrary.VB6MaskEdBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optProcesso_002 = New VBLibrary.VB6OptionButton
        Me.optProcesso_001 = New VBLibrary.VB6OptionButton
        Me.optProcesso_000 = New VBLibrary.VB6OptionButton
        Me.Label4 = New VBLibrary.VB6Label
        Me.cmdProcessa = New VBLibrary.VB6CommandButton
        Me.txeDataCompet = New VBLibrary.VB6MaskEdBox
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(633, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(633, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Alterações Programadas de Benefícios"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(393, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Processa ou Desfaz as alterações programadas para a Competência selecionada."
        '
        'TVAlter
        '
        Me.TVAlter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVAlter.Indent = 38
        Me.TVAlter.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TVAlter.Location = New System.Drawing.Point(8, 208)
        Me.TVAlter.Name = "TVAlter"
        Me.TVAlter.ShowRootLines = False
        Me.TVAlter.Size = New System.Drawing.Size(373, 293)
        Me.TVAlter.TabIndex = 12
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(3, 128)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(623, 76)
        Me.CRMATR1.TabIndex = 11
        '
        'cmdDesfaz
        '
        Me.cmdDesfaz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesfaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesfaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesfaz.Location = New System.Drawing.Point(448, 376)
        Me.cmdDesfaz.Name = "cmdDesfaz"
        Me.cmdDesfaz.Size = New System.Drawing.Size(125, 21)
        Me.cmdDesfaz.TabIndex = 10
        Me.cmdDesfaz.Text = "&Desfaz as Alterações"
        Me.cmdDesfaz.UseVisualStyleBackColor = False
        '
        'txeDtAlteracao
        '
        Me.txeDtAlteracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtAlteracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtAlteracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtAlteracao.HidePromptOnLeave = True
        Me.txeDtAlteracao.Location = New System.Drawing.Point(482, 99)
        Me.txeDtAlteracao.Mask = "##/##/####"
        Me.txeDtAlteracao.Name = "txeDtAlteracao"
        Me.txeDtAlteracao.ResetOnPrompt = False
        Me.txeDtAlteracao.ResetOnSpace = False
        Me.txeDtAlteracao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtAlteracao.TabIndex = 8
        Me.txeDtAlteracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optProcesso_002)
        Me.Frame1.Controls.Add(Me.optProcesso_001)
        Me.Frame1.Controls.Add(Me.optProcesso_000)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(388, 208)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(237, 117)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Processamento"
        '
        'optProcesso_002
        '
        Me.optProcesso_002.BackColor = System.Drawing.SystemColors.Control
        Me.optProcesso_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProcesso_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcesso_002.Location = New System.Drawing.Point(8, 60)
        Me.optProcesso_002.Name = "optProcesso_002"
        Me.optProcesso_002.Size = New System.Drawing.Size(220, 17)
        Me.optProcesso_002.TabIndex = 6
        Me.optProcesso_002.TabStop = True
        Me.optProcesso_002.Text = "Limpa programação passada"
        Me.optProcesso_002.UseVisualStyleBackColor = False
        '
        'optProcesso_001
        '
        Me.optProcesso_001.BackColor = System.Drawing.SystemColors.Control
        Me.optProcesso_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProcesso_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcesso_001.Location = New System.Drawing.Point(8, 39)
        Me.optProcesso_001.Name = "optProcesso_001"
        Me.optProcesso_001.Size = New System.Drawing.Size(221, 20)
        Me.optProcesso_001.TabIndex = 3
        Me.optProcesso_001.TabStop = True
        Me.optProcesso_001.Text = "Apenas para o Colaborador selecionado"
        Me.optProcesso_001.UseVisualStyleBackColor = False
        '
        'optProcesso_000
        '
        Me.optProcesso_000.BackColor = System.Drawing.SystemColors.Control
        Me.optProcesso_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProcesso_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcesso_000.Location = New System.Drawing.Point(8, 18)
        Me.optProcesso_000.Name = "optProcesso_000"
        Me.optProcesso_000.Size = New System.Drawing.Size(225, 17)
        Me.optProcesso_000.TabIndex = 2
        Me.optProcesso_000.TabStop = True
        Me.optProcesso_000.Text = "Todas as alterações programadas"
        Me.optProcesso_000.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(227, 34)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "O processamento selecionado será executado em relação à data de competência abaix" & _
            "o"
        '
        'cmdProcessa
        '
        Me.cmdProcessa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcessa.Location = New System.Drawing.Point(448, 348)
        Me.cmdProcessa.Name = "cmdProcessa"
        Me.cmdProcessa.Size = New System.Drawing.Size(125, 22)
        Me.cmdProcessa.TabIndex = 0
        Me.cmdProcessa.Text = "&Processa Alterações"
        Me.cmdProcessa.UseVisualStyleBackColor = False
        '
        'txeDataCompet
        '
        Me.txeDataCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataCompet.HidePromptOnLeave = True
        Me.txeDataCompet.Location = New System.Drawing.Point(210, 99)
        Me.txeDataCompet.Mask = "####\/##"
        Me.txeDataCompet.Name = "txeDataCompet"
        Me.txeDataCompet.ResetOnPrompt = False
        Me.txeDataCompet.ResetOnSpace = False
        Me.txeDataCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeDataCompet.TabIndex = 4
        Me.txeDataCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(310, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Data da alteração para o Histórico"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data de competência para as alterações"
        '
        'f77BenefAltProgramadas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(633, 510)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TVAlter)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.cmdDesfaz)
        Me.Controls.Add(Me.txeDtAlteracao)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdProcessa)
        Me.Controls.Add(Me.txeDataCompet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.HelpContextID = 20203200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefAltProgramadas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios Individuais"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents TVAlter As VBLibrary.VB6TreeView
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmdDesfaz As VBLibrary.VB6CommandButton
    Public WithEvents txeDtAlteracao As VBLibrary.VB6MaskEdBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optProcesso_002 As VBLibrary.VB6OptionButton
    Public WithEvents optProcesso_001 As VBLibrary.VB6OptionButton
    Public WithEvents optProcesso_000 As VBLibrary.VB6OptionButton
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents cmdProcessa As VBLibrary.VB6CommandButton
    Public WithEvents txeDataCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
End Class

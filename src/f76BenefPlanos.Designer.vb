<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76BenefPlanos
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76BenefPlanos))
    Me.CRTBAR1 = New CRToolBar80.CRTBAR()
    Me.Picture1 = New VBLibrary.VB6PictureBox()
    Me.Label1 = New VBLibrary.VB6Label()
    Me.Label2 = New VBLibrary.VB6Label()
    Me.stBar = New VBLibrary.VB6StatusBar()
    Me.stBar_Control = New System.Windows.Forms.StatusStrip()
    Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.TWPlanos = New VBLibrary.VB6TreeView()
    Me.cmdEditPlano = New VBLibrary.VB6CommandButton()
    Me.cmdExcFaixa = New VBLibrary.VB6CommandButton()
    Me.cmdIncFaixa = New VBLibrary.VB6CommandButton()
    Me.cmdExcPlano = New VBLibrary.VB6CommandButton()
    Me.cmdIncPlano = New VBLibrary.VB6CommandButton()
    Me.grFaixa = New VBLibrary.VB6MSFlexGrid()
    Me.lblTitPontos = New VBLibrary.VB6Label()
    Me.cmdAjuAnual = New VBLibrary.VB6CommandButton()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout
    CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.stBar_Control.SuspendLayout
    CType(Me.grFaixa, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(718, 39)
    Me.CRTBAR1.TabIndex = 10
    '
    'Picture1
    '
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
    Me.Picture1.Controls.Add(Me.Label1)
    Me.Picture1.Controls.Add(Me.Label2)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 39)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(718, 49)
    Me.Picture1.TabIndex = 9
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(12, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(128, 13)
    Me.Label1.TabIndex = 11
    Me.Label1.Text = "Planos de Benefícios"
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(32, 24)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(342, 13)
    Me.Label2.TabIndex = 12
    Me.Label2.Text = "Lista os Planos do Benefício selecionado e permite a sua manutenção."
    '
    'stBar
    '
    Me.stBar.Location = New System.Drawing.Point(0, 88)
    Me.stBar.Name = "stBar"
    Me.stBar.Size = New System.Drawing.Size(2, 2)
    Me.stBar.StatusStrip = Me.stBar_Control
    '
    'stBar_Control
    '
    Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
    Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
    Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3})
    Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
    Me.stBar_Control.Name = "stBar_Control"
    Me.stBar_Control.ShowItemToolTips = true
    Me.stBar_Control.Size = New System.Drawing.Size(718, 22)
    Me.stBar_Control.TabIndex = 7
    '
    'stBar_Panel1
    '
    Me.stBar_Panel1.AutoSize = false
    Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.stBar_Panel1.DoubleClickEnabled = true
    Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel1.Name = "stBar_Panel1"
    Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
    Me.stBar_Panel1.Tag = "MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"950"&Global.Microsoft.VisualBasic.ChrW(10)
    Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel1.ToolTipText = "Código do Benefício"
    '
    'stBar_Panel2
    '
    Me.stBar_Panel2.AutoSize = false
    Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.stBar_Panel2.DoubleClickEnabled = true
    Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel2.Name = "stBar_Panel2"
    Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
    Me.stBar_Panel2.Tag = "MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"3500"&Global.Microsoft.VisualBasic.ChrW(10)
    Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel2.ToolTipText = "Nome do Benefício"
    '
    'stBar_Panel3
    '
    Me.stBar_Panel3.AutoSize = false
    Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.stBar_Panel3.DoubleClickEnabled = true
    Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel3.Name = "stBar_Panel3"
    Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
    Me.stBar_Panel3.Tag = "AutoSize"&Global.Microsoft.VisualBasic.ChrW(13)&"1"&Global.Microsoft.VisualBasic.ChrW(10)
    Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel3.ToolTipText = "Identificação do Plano selecionado"
    '
    'TWPlanos
    '
    Me.TWPlanos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TWPlanos.Indent = 38
    Me.TWPlanos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
    Me.TWPlanos.Location = New System.Drawing.Point(6, 112)
    Me.TWPlanos.Name = "TWPlanos"
    Me.TWPlanos.ShowRootLines = false
    Me.TWPlanos.Size = New System.Drawing.Size(255, 229)
    Me.TWPlanos.TabIndex = 6
    '
    'cmdEditPlano
    '
    Me.cmdEditPlano.BackColor = System.Drawing.SystemColors.Control
    Me.cmdEditPlano.Enabled = false
    Me.cmdEditPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdEditPlano.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdEditPlano.Location = New System.Drawing.Point(91, 348)
    Me.cmdEditPlano.Name = "cmdEditPlano"
    Me.cmdEditPlano.Size = New System.Drawing.Size(81, 21)
    Me.cmdEditPlano.TabIndex = 5
    Me.cmdEditPlano.Text = "&Edita Plano"
    Me.cmdEditPlano.UseVisualStyleBackColor = false
    '
    'cmdExcFaixa
    '
    Me.cmdExcFaixa.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExcFaixa.Enabled = false
    Me.cmdExcFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdExcFaixa.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExcFaixa.Location = New System.Drawing.Point(546, 348)
    Me.cmdExcFaixa.Name = "cmdExcFaixa"
    Me.cmdExcFaixa.Size = New System.Drawing.Size(82, 21)
    Me.cmdExcFaixa.TabIndex = 4
    Me.cmdExcFaixa.Text = "Exclui Faixa"
    Me.cmdExcFaixa.UseVisualStyleBackColor = false
    '
    'cmdIncFaixa
    '
    Me.cmdIncFaixa.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncFaixa.Enabled = false
    Me.cmdIncFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdIncFaixa.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncFaixa.Location = New System.Drawing.Point(461, 348)
    Me.cmdIncFaixa.Name = "cmdIncFaixa"
    Me.cmdIncFaixa.Size = New System.Drawing.Size(80, 21)
    Me.cmdIncFaixa.TabIndex = 3
    Me.cmdIncFaixa.Text = "Inclui Faixa"
    Me.cmdIncFaixa.UseVisualStyleBackColor = false
    '
    'cmdExcPlano
    '
    Me.cmdExcPlano.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExcPlano.Enabled = false
    Me.cmdExcPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdExcPlano.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExcPlano.Location = New System.Drawing.Point(177, 348)
    Me.cmdExcPlano.Name = "cmdExcPlano"
    Me.cmdExcPlano.Size = New System.Drawing.Size(85, 21)
    Me.cmdExcPlano.TabIndex = 2
    Me.cmdExcPlano.Text = "Exclui Plano"
    Me.cmdExcPlano.UseVisualStyleBackColor = false
    '
    'cmdIncPlano
    '
    Me.cmdIncPlano.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdIncPlano.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncPlano.Location = New System.Drawing.Point(5, 348)
    Me.cmdIncPlano.Name = "cmdIncPlano"
    Me.cmdIncPlano.Size = New System.Drawing.Size(81, 21)
    Me.cmdIncPlano.TabIndex = 1
    Me.cmdIncPlano.Text = "&Inclui &Plano"
    Me.cmdIncPlano.UseVisualStyleBackColor = false
    '
    'grFaixa
    '
    Me.grFaixa.AllowBigSelection = false
    Me.grFaixa.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
    Me.grFaixa.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
    Me.grFaixa.BackColorBkg = System.Drawing.Color.Empty
    Me.grFaixa.BackColorFixed = System.Drawing.Color.Empty
    Me.grFaixa.BackColorSel = System.Drawing.Color.Empty
    Me.grFaixa.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
    Me.grFaixa.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
    Me.grFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.grFaixa.ForeColorFixed = System.Drawing.Color.Empty
    Me.grFaixa.ForeColorSel = System.Drawing.Color.Empty
    Me.grFaixa.FormatString = Nothing
    Me.grFaixa.GridColor = System.Drawing.Color.Empty
    Me.grFaixa.GridColorFixed = System.Drawing.Color.Empty
    Me.grFaixa.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grFaixa.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grFaixa.GridLineWidth = CType(0,Short)
    Me.grFaixa.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
    Me.grFaixa.Location = New System.Drawing.Point(269, 112)
    Me.grFaixa.Name = "grFaixa"
    Me.grFaixa.Redraw = false
    Me.grFaixa.Size = New System.Drawing.Size(440, 229)
    Me.grFaixa.TabIndex = 0
    '
    'lblTitPontos
    '
    Me.lblTitPontos.BackColor = System.Drawing.SystemColors.Control
    Me.lblTitPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.lblTitPontos.ForeColor = System.Drawing.Color.Blue
    Me.lblTitPontos.Location = New System.Drawing.Point(266, 352)
    Me.lblTitPontos.Name = "lblTitPontos"
    Me.lblTitPontos.Size = New System.Drawing.Size(191, 17)
    Me.lblTitPontos.TabIndex = 8
    Me.lblTitPontos.Text = "Pontos"
    '
    'cmdAjuAnual
    '
    Me.cmdAjuAnual.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAjuAnual.Enabled = false
    Me.cmdAjuAnual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.cmdAjuAnual.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdAjuAnual.Location = New System.Drawing.Point(632, 348)
    Me.cmdAjuAnual.Name = "cmdAjuAnual"
    Me.cmdAjuAnual.Size = New System.Drawing.Size(77, 21)
    Me.cmdAjuAnual.TabIndex = 14
    Me.cmdAjuAnual.Text = "Ajuste Anual"
    Me.cmdAjuAnual.UseVisualStyleBackColor = false
    '
    'f76BenefPlanos
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = true
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(718, 383)
    Me.Controls.Add(Me.cmdAjuAnual)
    Me.Controls.Add(Me.stBar)
    Me.Controls.Add(Me.TWPlanos)
    Me.Controls.Add(Me.cmdEditPlano)
    Me.Controls.Add(Me.cmdExcFaixa)
    Me.Controls.Add(Me.cmdIncFaixa)
    Me.Controls.Add(Me.cmdExcPlano)
    Me.Controls.Add(Me.cmdIncPlano)
    Me.Controls.Add(Me.grFaixa)
    Me.Controls.Add(Me.lblTitPontos)
    Me.Controls.Add(Me.stBar_Control)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.CRTBAR1)
    Me.HelpContextID = 20102000
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(0, -3)
    Me.MaxButton = false
    Me.MinButton = false
    Me.MinimizeBox = false
    Me.Name = "f76BenefPlanos"
    Me.Text = "Benefícios"
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit
    Me.Picture1.ResumeLayout(false)
    Me.Picture1.PerformLayout
    CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit
    Me.stBar_Control.ResumeLayout(false)
    Me.stBar_Control.PerformLayout
    CType(Me.grFaixa, System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents TWPlanos As VBLibrary.VB6TreeView
    Public WithEvents cmdEditPlano As VBLibrary.VB6CommandButton
    Public WithEvents cmdExcFaixa As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncFaixa As VBLibrary.VB6CommandButton
    Public WithEvents cmdExcPlano As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncPlano As VBLibrary.VB6CommandButton
    Public WithEvents grFaixa As VBLibrary.VB6MSFlexGrid
    Public WithEvents lblTitPontos As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents cmdAjuAnual As VBLibrary.VB6CommandButton
End Class

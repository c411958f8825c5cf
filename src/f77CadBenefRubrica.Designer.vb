<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadBenefRubrica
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
	
  'Required by the Visual Basic Form Designer
  Private components As System.ComponentModel.IContainer
  Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadBenefRubrica))
    Me.picTitulo = New VBLibrary.VB6PictureBox
    Me.lblTitulo = New VBLibrary.VB6Label
    Me.lblSubtitulo = New VBLibrary.VB6Label
    Me.SSTab1 = New VBLibrary.VB6SSTab
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
    Me.grGrid = New VBLibrary.VB6MSFlexGrid
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
    Me.txDataCompet = New VBLibrary.VB6MaskEdBox
    Me.PL1 = New CRPLst80.PL
    Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
    Me.txCodigoRubrica = New VBLibrary.VB6TextBox
    Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
    Me.txCodBeneficio = New VBLibrary.VB6TextBox
    Me.lblRubrica = New VBLibrary.VB6Label
    Me.lblBeneficio = New VBLibrary.VB6Label
    Me.Label3 = New VBLibrary.VB6Label
    Me.Label2 = New VBLibrary.VB6Label
    Me.Label1 = New VBLibrary.VB6Label
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.picTitulo.SuspendLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1_TabPage1.SuspendLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'picTitulo
    '
    Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
    Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.picTitulo.Controls.Add(Me.lblTitulo)
    Me.picTitulo.Controls.Add(Me.lblSubtitulo)
    Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
    Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picTitulo.Location = New System.Drawing.Point(0, 0)
    Me.picTitulo.Name = "picTitulo"
    Me.picTitulo.Size = New System.Drawing.Size(537, 49)
    Me.picTitulo.TabIndex = 0
    '
    'lblTitulo
    '
    Me.lblTitulo.AutoSize = True
    Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
    Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
    Me.lblTitulo.Name = "lblTitulo"
    Me.lblTitulo.Size = New System.Drawing.Size(129, 13)
    Me.lblTitulo.TabIndex = 2
    Me.lblTitulo.Text = "Histórico de Rubricas"
    '
    'lblSubtitulo
    '
    Me.lblSubtitulo.AutoSize = True
    Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
    Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
    Me.lblSubtitulo.Name = "lblSubtitulo"
    Me.lblSubtitulo.Size = New System.Drawing.Size(223, 13)
    Me.lblSubtitulo.TabIndex = 1
    Me.lblSubtitulo.Text = "Histórico de rubricas vinculadas ao benefício."
    '
    'SSTab1
    '
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
    Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
    Me.SSTab1.Location = New System.Drawing.Point(8, 96)
    Me.SSTab1.Multiline = True
    Me.SSTab1.Name = "SSTab1"
    Me.SSTab1.SelectedIndex = 0
    Me.SSTab1.ShowToolTips = True
    Me.SSTab1.Size = New System.Drawing.Size(523, 153)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 0
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 3
    Me.SSTab1.TabMaxWidth = 0.0!
    '
    'SSTab1_TabPage0
    '
    Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
    Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(515, 125)
    Me.SSTab1_TabPage0.TabIndex = 0
    Me.SSTab1_TabPage0.Text = "Cadastro"
    '
    'grGrid
    '
    Me.grGrid.AllowBigSelection = False
    Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
    Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
    Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
    Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
    Me.grGrid.BackColorSel = System.Drawing.Color.Empty
    Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
    Me.grGrid.Cols = 3
    Me.grGrid.FixedCols = 0
    Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
    Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
    Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
    Me.grGrid.FormatString = Nothing
    Me.grGrid.GridColor = System.Drawing.Color.Empty
    Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
    Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grGrid.GridLineWidth = CType(0, Short)
    Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
    Me.grGrid.Location = New System.Drawing.Point(4, 4)
    Me.grGrid.Name = "grGrid"
    Me.grGrid.Redraw = False
    Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grGrid.Size = New System.Drawing.Size(513, 125)
    Me.grGrid.TabIndex = 4
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.txDataCompet)
    Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_001)
    Me.SSTab1_TabPage1.Controls.Add(Me.txCodigoRubrica)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_000)
    Me.SSTab1_TabPage1.Controls.Add(Me.txCodBeneficio)
    Me.SSTab1_TabPage1.Controls.Add(Me.lblRubrica)
    Me.SSTab1_TabPage1.Controls.Add(Me.lblBeneficio)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(515, 125)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "..."
    '
    'txDataCompet
    '
    Me.txDataCompet.AllowPromptAsInput = False
    Me.txDataCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txDataCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txDataCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDataCompet.HidePromptOnLeave = True
    Me.txDataCompet.Location = New System.Drawing.Point(8, 64)
    Me.txDataCompet.Mask = "####\/##"
    Me.txDataCompet.Name = "txDataCompet"
    Me.txDataCompet.ResetOnPrompt = False
    Me.txDataCompet.ResetOnSpace = False
    Me.txDataCompet.Size = New System.Drawing.Size(80, 20)
    Me.txDataCompet.TabIndex = 14
    Me.txDataCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    '
    'PL1
    '
    Me.PL1.AutoRedraw = True
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(456, 12)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 15
    '
    'cmdPlst_001
    '
    Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_001.Location = New System.Drawing.Point(94, 102)
    Me.cmdPlst_001.Name = "cmdPlst_001"
    Me.cmdPlst_001.Size = New System.Drawing.Size(24, 21)
    Me.cmdPlst_001.TabIndex = 8
    Me.cmdPlst_001.Text = "..."
    Me.cmdPlst_001.UseVisualStyleBackColor = False
    '
    'txCodigoRubrica
    '
    Me.txCodigoRubrica.Enabled = False
    Me.txCodigoRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodigoRubrica.Location = New System.Drawing.Point(8, 102)
    Me.txCodigoRubrica.MaxLength = 5
    Me.txCodigoRubrica.Name = "txCodigoRubrica"
    Me.txCodigoRubrica.Size = New System.Drawing.Size(80, 20)
    Me.txCodigoRubrica.TabIndex = 7
    Me.txCodigoRubrica.TabStop = False
    '
    'cmdPlst_000
    '
    Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_000.Location = New System.Drawing.Point(94, 25)
    Me.cmdPlst_000.Name = "cmdPlst_000"
    Me.cmdPlst_000.Size = New System.Drawing.Size(24, 21)
    Me.cmdPlst_000.TabIndex = 6
    Me.cmdPlst_000.Text = "..."
    Me.cmdPlst_000.UseVisualStyleBackColor = False
    '
    'txCodBeneficio
    '
    Me.txCodBeneficio.Enabled = False
    Me.txCodBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodBeneficio.Location = New System.Drawing.Point(8, 26)
    Me.txCodBeneficio.MaxLength = 8
    Me.txCodBeneficio.Name = "txCodBeneficio"
    Me.txCodBeneficio.Size = New System.Drawing.Size(80, 20)
    Me.txCodBeneficio.TabIndex = 5
    Me.txCodBeneficio.TabStop = False
    '
    'lblRubrica
    '
    Me.lblRubrica.BackColor = System.Drawing.SystemColors.Control
    Me.lblRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRubrica.ForeColor = System.Drawing.Color.Blue
    Me.lblRubrica.Location = New System.Drawing.Point(122, 105)
    Me.lblRubrica.Name = "lblRubrica"
    Me.lblRubrica.Size = New System.Drawing.Size(297, 17)
    Me.lblRubrica.TabIndex = 13
    Me.lblRubrica.Text = "lblRubrica"
    '
    'lblBeneficio
    '
    Me.lblBeneficio.BackColor = System.Drawing.SystemColors.Control
    Me.lblBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblBeneficio.ForeColor = System.Drawing.Color.Blue
    Me.lblBeneficio.Location = New System.Drawing.Point(121, 29)
    Me.lblBeneficio.Name = "lblBeneficio"
    Me.lblBeneficio.Size = New System.Drawing.Size(297, 17)
    Me.lblBeneficio.TabIndex = 12
    Me.lblBeneficio.Text = "lblBeneficio"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(6, 86)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(44, 13)
    Me.Label3.TabIndex = 11
    Me.Label3.Text = "Rubrica"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(6, 48)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(69, 13)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "Competência"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(6, 10)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(104, 13)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "Código do Benefício"
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.AutoRedraw = True
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(537, 39)
    Me.CRTBAR1.TabIndex = 15
    '
    'f77CadBenefRubrica
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(537, 257)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.picTitulo)
    Me.Controls.Add(Me.SSTab1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(0, 4)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f77CadBenefRubrica"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Benefícios"
    CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.picTitulo.ResumeLayout(False)
    Me.picTitulo.PerformLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1.ResumeLayout(False)
    Me.SSTab1_TabPage0.ResumeLayout(False)
    CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1_TabPage1.ResumeLayout(False)
    Me.SSTab1_TabPage1.PerformLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Public WithEvents picTitulo As VBLibrary.VB6PictureBox
  Public WithEvents lblTitulo As VBLibrary.VB6Label
  Public WithEvents lblSubtitulo As VBLibrary.VB6Label
  Public WithEvents SSTab1 As VBLibrary.VB6SSTab
  Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
  Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
  Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
  Public WithEvents txDataCompet As VBLibrary.VB6MaskEdBox
  Public WithEvents PL1 As CRPLst80.PL
  Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
  Public WithEvents txCodigoRubrica As VBLibrary.VB6TextBox
  Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
  Public WithEvents txCodBeneficio As VBLibrary.VB6TextBox
  Public WithEvents lblRubrica As VBLibrary.VB6Label
  Public WithEvents lblBeneficio As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
  Public WithEvents Label2 As VBLibrary.VB6Label
  Public WithEvents Label1 As VBLibrary.VB6Label
  Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

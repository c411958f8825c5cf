Partial Friend Class f77ManutFichaBenefCore
	Inherits VBLibrary.VB6Form
#Region "Código gerado pelo Windows Form Designer"

	
		Public WithEvents Frame3 As VBLibrary.VB6Frame
		Public WithEvents Frame4 As VBLibrary.VB6Frame
		Public WithEvents OpTipo_000 As VBLibrary.VB6OptionButton
		Public WithEvents OpTipo_001 As VBLibrary.VB6OptionButton
		Public WithEvents TxNroDep As VBLibrary.VB6TextBox
		Public WithEvents TxNomeDep As VBLibrary.VB6TextBox
		Public WithEvents TxFolha As VBLibrary.VB6TextBox
		Public WithEvents TxCarac As VBLibrary.VB6TextBox
		Public WithEvents TxRubrica As VBLibrary.VB6TextBox
		Public WithEvents TxBeneficio As VBLibrary.VB6TextBox
		Public WithEvents TxFornecedor As VBLibrary.VB6TextBox
		Public WithEvents TxBeneficioNome As VBLibrary.VB6TextBox
		Public WithEvents TxFornecedorNome As VBLibrary.VB6TextBox
		Public WithEvents TxRubricaNome As VBLibrary.VB6TextBox
		Public WithEvents TxFolhaNome As VBLibrary.VB6TextBox
		Public WithEvents TxFolhaNomeAprop As VBLibrary.VB6TextBox
		Public WithEvents TxFolhaAprop As VBLibrary.VB6TextBox
		Public WithEvents MskIniVig As VBLibrary.VB6MaskEdBox
		Public WithEvents MskCompet As VBLibrary.VB6MaskEdBox
		Public WithEvents MskFimVig As VBLibrary.VB6MaskEdBox
		Public WithEvents Label3 As VBLibrary.VB6Label
		Public WithEvents Label5 As VBLibrary.VB6Label
		Public WithEvents Label6 As VBLibrary.VB6Label
		Public WithEvents Label7 As VBLibrary.VB6Label
		Public WithEvents Label8 As VBLibrary.VB6Label
		Public WithEvents Label9 As VBLibrary.VB6Label
		Public WithEvents Label10 As VBLibrary.VB6Label
		Public WithEvents Label13 As VBLibrary.VB6Label
		Public WithEvents Label14 As VBLibrary.VB6Label
		Public WithEvents Label15 As VBLibrary.VB6Label
		Public WithEvents Label2 As VBLibrary.VB6Label
		Public WithEvents SSTab1 As VBLibrary.VB6SSTab
		Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
		Public WithEvents cmdExcluiReemb As VBLibrary.VB6CommandButton
		Public WithEvents cmdIncluiReemb As VBLibrary.VB6CommandButton
		Public WithEvents frReembolso As VBLibrary.VB6Frame
		Public WithEvents cmdCancelaReemb As VBLibrary.VB6CommandButton
		Public WithEvents txvrReembAnoAnt As VBLibrary.VB6TextBox
		Public WithEvents txvrReembAnoAtu As VBLibrary.VB6TextBox
		Public WithEvents txPrest As VBLibrary.VB6TextBox
		Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
		Public WithEvents frContratante As VBLibrary.VB6Frame
		Public WithEvents optESTpInsc_001 As VBLibrary.VB6OptionButton
		Public WithEvents optESTpInsc_000 As VBLibrary.VB6OptionButton
		Public WithEvents MskNrInsc As VBLibrary.VB6MaskEdBox
		Public WithEvents Frame5 As VBLibrary.VB6Frame
		Public WithEvents txNroSeq As VBLibrary.VB6TextBox
		Public WithEvents Label1 As VBLibrary.VB6Label
		Public WithEvents cmdGravaReemb As VBLibrary.VB6CommandButton
		Public WithEvents lblAviso As VBLibrary.VB6Label
		Public WithEvents Label12 As VBLibrary.VB6Label
		Public WithEvents Label16 As VBLibrary.VB6Label
		Public WithEvents Label11 As VBLibrary.VB6Label
		Public WithEvents grGridRe As VBLibrary.VB6MSFlexGrid
		Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
		Public WithEvents grGridCo As VBLibrary.VB6MSFlexGrid
		Public WithEvents frCoparticipacao As VBLibrary.VB6Frame
		Public WithEvents cmdCancelaCopart As VBLibrary.VB6CommandButton
		Public WithEvents txvrCoparticipacao As VBLibrary.VB6TextBox
		Public WithEvents Frame2 As VBLibrary.VB6Frame
		Public WithEvents optESTpInscCo_000 As VBLibrary.VB6OptionButton
		Public WithEvents optESTpInscCo_001 As VBLibrary.VB6OptionButton
#End Region 
End Class

Partial Friend Class f77BenefProgrGlobal
    Inherits VBLibrary.VB6Form

    Public WithEvents SSTab2_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents List1 As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdInicialFiltros As VBLibrary.VB6CommandButton
    Public WithEvents cmdPrograma As VBLibrary.VB6CommandButton
    Public WithEvents cmdExecSelec As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblTipoTransferencia As VBLibrary.VB6Label
End Class

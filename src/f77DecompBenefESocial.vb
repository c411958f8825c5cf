' Partial form class that keeps recordsets, period values and paired code arrays as form-level
' state, plus two checkbox handlers that each control a pair of option buttons. Each handler first
' clears its pair's selection and one lblBenef1 caption, then enables the pair only while its
' checkbox is checked, so no earlier choice survives a toggle.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.Threading.Thread
Imports CRSelMat80
Imports CRSelFilial80
Imports CRLib80
Imports VBLibrary
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77DecompBenefESocial
    Inherits VB6Form

    Dim dsethea As Recordset
    Dim dsetdet As Recordset
    Dim vrCodPessoa As Integer
    ''' <summary>
    ''' The comma list gives both dtInicio and DtFinal the Object type, so either can hold any
    ''' value.
    ''' </summary>
    Dim dtInicio, DtFinal As Object
    Dim vtBRRubBenef() As Short
    Dim vtBRCodBenef() As String
    Dim vtBFRubBenef() As Short
    Dim vtBFCodForne() As String
    Dim vCodBenefPessoa As Integer

    Private components As System.ComponentModel.IContainer

    Public lstDados As VB6ControlArray(Of VB6ListBox)
    Public cmdTodDes As VB6ControlArray(Of VB6CommandButton)
    Public cmdTodSel As VB6ControlArray(Of VB6CommandButton)
    Public opSelPeriodo As VB6ControlArray(Of VB6OptionButton)
    Public txeCompet As VB6ControlArray(Of VB6MaskEdBox)
    Public lblBenef1 As VB6ControlArray(Of VB6Label)
    Public opFormaDecomposicao As VB6ControlArray(Of VB6OptionButton)
    Public opAssIndBenef As VB6ControlArray(Of VB6OptionButton)

    Private Sub chkRemoveDecompCalcFolha_Click() Handles chkRemoveDecompCalcFolha.Click
        optFolhaCorrente.Value = False
        optFolhaTodos.Value = False
        lblBenef1(1).Caption = ""
        ' Only Value 1 (checked) enables the pair; unchecked or greyed (2) leaves both options
        ' disabled.
        If chkRemoveDecompCalcFolha.Value = 1 Then
            optFolhaCorrente.Enabled = True
            optFolhaTodos.Enabled = True
        Else
            optFolhaCorrente.Enabled = False
            optFolhaTodos.Enabled = False
        End If
    End Sub

    Private Sub chkRemoveDecomposicao_Click() Handles chkRemoveDecomposicao.Click
        optProcCorrente.Value = False
        optProcTodos.Value = False
        lblBenef1(0).Caption = ""
        ' Same rule as the payroll checkbox: index 0 of lblBenef1 here, index 1 there.
        If chkRemoveDecomposicao.Value = 1 Then
            optProcCorrente.Enabled = True
            optProcTodos.Enabled = True
        Else
            optProcCorrente.Enabled = False
            optProcTodos.Enabled = False
        End If
    End Sub
End Class

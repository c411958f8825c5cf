' Collects an occurrence date and a points count, seeded from shared P_ variables, and hands the
' outcome back through those same variables. Form_Load fills both fields and unlocks the points
' box only when B_Opcoes.EditaPontos is set. cmdOK validates the fields before unloading, and
' Form_Unload then writes P_bhiGeraHist and the entered values.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Class f76BenefGeraHistorico
    Inherits VBLibrary.VB6Form


    Dim lfCancela As Boolean

    Private Sub cmdCancela_Click() Handles cmdCancela.Click
        lfCancela = True
        Unload6(Me)
    End Sub

    Private Sub cmdOK_Click() Handles cmdOK.Click
        On Error Resume Next

        If Not IsDate6(txeDtOcorr.Text) Then
            oErr.CR_Msg(22, 16, "Crítica")
            txeDtOcorr.SetFocus()
            Exit Sub
        End If

        ' A blank points box becomes 0, so it passes the numeric check and 0 is copied back.
        If Trim(txPontos.Text) = "" Then
            txPontos.Text = 0
        End If
        If Not IsNumeric6(txPontos.Text) Then
            oErr.CR_Msg(168, 16, "Crítica")
            txPontos.SetFocus()
            Exit Sub
        End If

        lfCancela = False
        Unload6(Me)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        ' Form_Unload reads this flag to choose the result; only the OK button clears it.
        lfCancela = True
        ' The date field is filled only when the shared value is a valid date.
        If IsDate6(P_bhiDataOcorr) Then
            txeDtOcorr.Text = CStr(P_bhiDataOcorr)
        End If

        txPontos.Enabled = False
        txPontos.Text = CStr(P_bnfNroPontos)

        If B_Opcoes.EditaPontos Then
            txPontos.Enabled = True
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Only the OK button, once both fields pass, clears lfCancela; any other close reports -1
        ' and copies nothing back.
        If lfCancela Then
            P_bhiGeraHist = -1
            Exit Sub
        End If

        P_bhiGeraHist = 1
        P_bhiDataOcorr = txeDtOcorr.Text
        P_bhiNroPtsUsados = txPontos.Text
    End Sub


    Private Sub txPontos_KeyPress(ByRef KeyAscii As Short) Handles txPontos.KeyPress
        ' Setting KeyAscii to 0 discards the Enter keystroke (code 13).
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub
End Class

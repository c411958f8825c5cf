''' <summary>
''' Shows a summary text window with a printer font picker and a print button. On load it fills the
''' picker from the printer's fonts and preselects Courier New. When B_BEN.B_iTipoResumo is 1, it
''' also reads a per-station log file from the temp directory, line by line, into txMsg. The print
''' button sends txMsg's text to the printer in the chosen font at size 8. Closing the form deletes
''' a per-station text file from the same directory, and fStHdl holds the file number used while
''' reading the log.
''' </summary>
Friend Class f76Resumo
	Inherits VBLibrary.VB6Form
	Private fStHdl As Short
	
	Private Sub cmdImprime_Click() Handles cmdImprime.Click
		' Errors are ignored, so an unknown font name or a printing failure ends the click
		' silently.
		On Error Resume Next
		VBLibrary.VB6Support.FontChangeName6(VisualBasic6_Support.Printer6.Font, cbFonte.Text)
		VisualBasic6_Support.Printer6.FontSize = 8
		VisualBasic6_Support.Printer6.PrintLine(txMsg.Text)
		VisualBasic6_Support.Printer6.EndDoc()
	End Sub
	
	Private Sub cmdOK_Click() Handles cmdOK.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Dim sLin As String
		Dim sArq As String
		Dim iCnt As Integer

		CR77Lib.setaHelpContextID(Me)

		On Error Resume Next
		
		sLin = ""
		sArq = ""
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 1750
		Me.Left = 240
		' Width follows the main MDI form at 95 percent, while top, left and height are fixed
		' values.
		Me.Width = My.Forms.MDIBenef.Width * 0.95
		Me.Height = 6500
		If B_BEN.B_sTitResumo <> "" Then
			Me.Caption = B_BEN.B_sTitResumo
		End If
		
		cbFonte.Clear()
		' The placeholder takes index 0, so each printer font sits one position later in the list
		' than in Printer6.Fonts.
		cbFonte.AddItem("<Selecione uma Fonte de Letras>", -1)
		For iCnt = 0 To VisualBasic6_Support.Printer6.FontCount - 1
			cbFonte.AddItem(VisualBasic6_Support.Printer6.Fonts(iCnt), -1)
			VBLibrary.VB6Methods.DoEvents6()
		Next iCnt

		cbFonte.ListIndex = -1
		For iCnt = 0 To VisualBasic6_Support.Printer6.FontCount - 1
			If cbFonte.List(iCnt) = "Courier New" Then
				cbFonte.ListIndex = iCnt
				Exit For
			End If
		Next iCnt
		' When no entry matched, Courier New is appended at the end and searched for again over a
		' wider index range.
		If (cbFonte.ListIndex = -1) Then
			cbFonte.AddItem("Courier New", -1)
			For iCnt = 0 To VisualBasic6_Support.Printer6.FontCount + 1
				If cbFonte.List(iCnt) = "Courier New" Then
					cbFonte.ListIndex = iCnt
					Exit For
				End If
			Next iCnt
		End If

		txMsg.Text = ""

		If B_BEN.B_iTipoResumo = 1 Then
			Me.Caption = "Ocorrências na Programação Global de Benefícios"
			' For station 7 the format "0000#" yields the file name BGL00007.LOG.
			sArq = CR77LibLogin.HSIS.DiretorioTemp & "BGL" & VBLibrary.VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"
			fStHdl = CShort(VBLibrary.VB6FileMethods.FreeFile6(0))
			' Clearing Err first makes the check below reflect only the open, so a missing log
			' leaves txMsg empty.
			Err.Clear()
			VBLibrary.VB6FileMethods.FileOpen6(fStHdl, sArq, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
			If Err.Number = 0 Then
				Do Until VBLibrary.VB6FileMethods.EOF6(fStHdl)
					sLin = VBLibrary.VB6FileMethods.FileLineInput6(fStHdl)
					txMsg.AppendText(sLin & vbCrLf)
				Loop
				VBLibrary.VB6FileMethods.FileClose6(fStHdl)
			End If
		End If

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub Form_Resize() Handles MyBase.Resize
		' While the form is minimized, the layout is left unchanged.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
			txMsg.Width = Me.ScaleWidth - 120
			txMsg.Height = Me.ScaleHeight - 1000
			cmdOK.Top = txMsg.Height + 650
			cmdImprime.Top = cmdOK.Top
			cmdOK.Left = txMsg.Width - 2235
			cmdImprime.Left = cmdOK.Left + 1140
		End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		' The file is named CID plus the five-digit station number, and a failed delete is
		' ignored.
		Kill(CR77LibLogin.HSIS.DiretorioTemp & "CID" & VBLibrary.VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".TXT")
	End Sub
End Class

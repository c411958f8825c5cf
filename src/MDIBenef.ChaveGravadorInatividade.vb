''' <summary>
''' Customer-key, recorder and idle-time members of the MDI form.
''' </summary>
Partial Class MDIBenef
    ''' <summary>Licence version shown in the status bar (panel 4).</summary>
    Friend gVersaoLicenca As String = ""

    Private Shared mFiltroEntrada As FiltroEntrada

    ''' <summary>
    ''' No customer key is kept on this installation: the version is shown as it is, marked without
    ''' key, and False is returned.
    ''' </summary>
    Private Function fBuscaChaveClienteNaMitadex() As Boolean
        gVersaoLicenca = HSIS.VERSAO & " (sem chave de cliente)"
        Return False
    End Function

    ''' <summary>No encrypted key exists here, so nothing is unlocked by it.</summary>
    Private Function fVerificaChaveCripto() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Starts the screen recorder BIN\GRAVATELA.EXE under HSIS.DiretorioRoot; a missing program is
    ''' reported as an error.
    ''' </summary>
    Private Sub sAbreGravador()
        On Error GoTo Erro
        Shell(HSIS.DiretorioRoot & "BIN\GRAVATELA.EXE", AppWinStyle.NormalFocus)
        Exit Sub
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Gravador de Tela", 0)
    End Sub

    ''' <summary>
    ''' Tick of the last keyboard or mouse message the program received (the Windows call of the
    ''' same name is not had here). The message filter is installed on the first call.
    ''' </summary>
    Private Shared Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
        If mFiltroEntrada Is Nothing Then
            mFiltroEntrada = New FiltroEntrada
            Application.AddMessageFilter(mFiltroEntrada)
        End If
        plii.dwTime = mFiltroEntrada.UltimaEntrada
        Return True
    End Function

    ''' <summary>Milliseconds since the system started (kept positive), as the input ticks.</summary>
    Private Shared Function GetTickCount() As Integer
        Return Environment.TickCount And Integer.MaxValue
    End Function

    ''' <summary>Keeps the tick of the last keyboard or mouse message.</summary>
    Private Class FiltroEntrada
        Implements IMessageFilter
        Public UltimaEntrada As Integer = GetTickCount()

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_KEYFIRST..WM_KEYLAST, WM_MOUSEFIRST..WM_MOUSELAST and the non-client mouse messages
            If (m.Msg >= &H100 And m.Msg <= &H109) Or (m.Msg >= &H200 And m.Msg <= &H20E) Or (m.Msg >= &HA0 And m.Msg <= &HAD) Then
                UltimaEntrada = GetTickCount()
            End If
            Return False
        End Function
    End Class
End Class

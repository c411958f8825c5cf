' Stand-in for the maker's calendar component CRCalUnv80 (the type of oCalend).
Namespace CRCalUnv80

    Public Class CRCalendario
        ''' <summary>Tests: when set, answers instead of the dialog (gets the start date, returns the chosen one or Date.MinValue to cancel).</summary>
        Public Shared EscolhaAutomatica As Func(Of Date, Date)

        ''' <summary>Shows a month calendar starting at pData (dd/mm/yyyy; blank = today); the chosen date, or Date.MinValue when cancelled.</summary>
        Public Function CR_GetData(ByVal pData As String) As Date
            Dim d As Date = Today
            If Not CRLib80.CRLib.LeData(pData, d) Then d = Today
            If EscolhaAutomatica IsNot Nothing Then Return EscolhaAutomatica(d)
            Using f As New Form With {.Text = "Calendário", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                      .StartPosition = FormStartPosition.CenterScreen}
                Dim cal As New MonthCalendar With {.Location = New Point(8, 8), .Font = New Font(FontFamily.GenericSansSerif, 8)}
                f.ClientSize = New Size(Math.Max(cal.Width, 170) + 16, cal.Height + 48)
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(f.ClientSize.Width - 170, cal.Bottom + 10)}
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(f.ClientSize.Width - 85, cal.Bottom + 10)}
                AddHandler cal.DateSelected, Sub() f.DialogResult = DialogResult.OK
                f.Controls.AddRange(New Control() {cal, ok, cancela})
                cal.MaxSelectionCount = 1 : cal.SetDate(d)
                f.AcceptButton = ok : f.CancelButton = cancela
                If f.ShowDialog() = DialogResult.OK Then Return cal.SelectionStart.Date
            End Using
            Return Date.MinValue
        End Function
    End Class
End Namespace

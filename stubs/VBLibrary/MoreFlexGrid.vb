' Stand-in for the migration runtime's VB6 MSFlexGrid over a WinForms DataGridView (virtual mode, cells drawn here).
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>The grid and its VB6 properties. Cells live here (text, alignment, back colour, picture); the
    ''' DataGridView inside only shows them, scrolls and tells where the user clicked. Sizes are in twips.
    ''' VB6MSFlexGrid adds the get_/set_ spellings of the properties with arguments.</summary>
    Public Class VB6MSFlexGridBase
        Inherits UserControl
        Implements ISupportInitialize

        Public Event DblClick()
        Public Shadows Event KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

        Private Class Celula
            Public Texto As String = ""
            Public Alinhamento As Integer = -1
            Public Fundo As Color = Color.Empty
            Public Figura As Image
        End Class

        Private ReadOnly Grade As New DataGridView()
        Private ReadOnly Linhas As New List(Of Celula())
        Private mCols As Integer
        Private ReadOnly Larguras As New List(Of Integer)      ' twips; -1 = never set
        Private ReadOnly AlinhaCol As New List(Of Integer)     ' -1 = general
        Private ReadOnly AlinhaFixa As New List(Of Integer)    ' -1 = as the column
        Private ReadOnly Mescla As New HashSet(Of Integer)
        Private mRow, mCol, mRowSel, mColSel As Integer
        Private mFixedRows As Integer = 1, mFixedCols As Integer = 1
        Private mBackColor As Color = SystemColors.Window
        Private mGridLines As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridFlat
        Private mGridLinesFixed As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridFlat
        Private mScrollBars As MSFlexGridLib.ScrollBarsSettings = MSFlexGridLib.ScrollBarsSettings.flexScrollBarBoth
        Private mResize As MSFlexGridLib.AllowUserResizeSettings
        Private mBorda As MSFlexGridLib.BorderStyleSettings = MSFlexGridLib.BorderStyleSettings.flexBorderSingle
        Private mRedraw As Boolean = True
        Private mHighLight As MSFlexGridLib.HighLightSettings = MSFlexGridLib.HighLightSettings.flexHighlightAlways
        Private mLarguraLinha As Short = 1
        Private mIniciando As Boolean

        Public Sub New()
            With Grade
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .ReadOnly = True
                .EditMode = DataGridViewEditMode.EditProgrammatically
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .AllowUserToResizeColumns = False
                .AllowUserToOrderColumns = False
                .ColumnHeadersVisible = False
                .RowHeadersVisible = False
                .MultiSelect = False
                .CellBorderStyle = DataGridViewCellBorderStyle.None
                .RowTemplate.Height = PxDeTwips(240)
            End With
            AddHandler Grade.CellPainting, AddressOf PintaCelula
            AddHandler Grade.CellMouseDown, AddressOf Grade_CellMouseDown
            AddHandler Grade.Click, Sub(s, e) OnClick(e)
            AddHandler Grade.DoubleClick, Sub(s, e) RaiseEvent DblClick()
            AddHandler Grade.KeyUp, AddressOf Grade_KeyUp
            Controls.Add(Grade)
            Cols = 2
            Rows = 2
        End Sub

#Region "Structure"
        Public Property Rows As Integer
            Get
                Return Linhas.Count
            End Get
            Set(ByVal v As Integer)
                If v < 0 Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                While Linhas.Count < v
                    Linhas.Add(New Celula(mCols - 1) {})
                End While
                If Linhas.Count > v Then Linhas.RemoveRange(v, Linhas.Count - v)
                mFixedRows = Math.Min(mFixedRows, v)
                mRow = Math.Max(Math.Min(mRow, v - 1), 0) : mRowSel = Math.Max(Math.Min(mRowSel, v - 1), 0)
                Mostra()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(ByVal v As Integer)
                If v < 0 Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                For i As Integer = 0 To Linhas.Count - 1
                    Dim l As Celula() = Linhas(i)
                    ReDim Preserve l(v - 1)
                    Linhas(i) = l
                Next
                While Larguras.Count < v
                    Larguras.Add(-1) : AlinhaCol.Add(-1) : AlinhaFixa.Add(-1)
                End While
                If Larguras.Count > v Then
                    Larguras.RemoveRange(v, Larguras.Count - v) : AlinhaCol.RemoveRange(v, AlinhaCol.Count - v) : AlinhaFixa.RemoveRange(v, AlinhaFixa.Count - v)
                End If
                mCols = v
                mFixedCols = Math.Min(mFixedCols, v)
                mCol = Math.Max(Math.Min(mCol, v - 1), 0) : mColSel = Math.Max(Math.Min(mColSel, v - 1), 0)
                Mostra()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal v As Integer)
                mFixedRows = v
                If mRow < v AndAlso v < Rows Then mRow = v : mRowSel = v
                Mostra()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal v As Integer)
                mFixedCols = v
                If mCol < v AndAlso v < mCols Then mCol = v : mColSel = v
                Mostra()
            End Set
        End Property

        ''' <summary>Brings the DataGridView in line with the rows, columns, widths and fixed bands held here.</summary>
        Private Sub Mostra()
            If Grade.ColumnCount <> mCols Then
                If mCols = 0 Then Grade.RowCount = 0
                Dim antes As Integer = Grade.ColumnCount
                Grade.ColumnCount = mCols
                For c As Integer = antes To mCols - 1
                    Grade.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                    Grade.Columns(c).MinimumWidth = 2
                    Grade.Columns(c).Width = PxDeTwips(960)
                Next
            End If
            If mCols > 0 AndAlso Grade.RowCount <> Linhas.Count Then Grade.RowCount = Linhas.Count
            For c As Integer = 0 To mCols - 1
                Grade.Columns(c).Frozen = c < mFixedCols AndAlso mFixedCols < mCols
            Next
            For r As Integer = 0 To Math.Min(mFixedRows, Linhas.Count) - 1
                Grade.Rows(r).Frozen = mFixedRows < Linhas.Count
            Next
            Redesenha()
        End Sub

        Private Sub Redesenha()
            ' With Redraw False this stub only skips its own invalidations. The DataGridView still
            ' repaints by itself when scrolled or uncovered, and SelecionaCelula and Grade_KeyUp
            ' call Grade.Invalidate directly. MSFlexGrid paints nothing until Redraw is True
            ' again.
            If mRedraw Then Grade.Invalidate()
        End Sub

        Public Sub Clear()
            For Each l As Celula() In Linhas
                Array.Clear(l, 0, l.Length)
            Next
            Redesenha()
        End Sub
#End Region

#Region "Current cell and selection"
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal v As Integer)
                If v < 0 OrElse v >= Rows Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                mRow = v : mRowSel = v
                Redesenha()
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal v As Integer)
                If v < 0 OrElse v >= mCols Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                mCol = v : mColSel = v
                Redesenha()
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal v As Integer)
                If v < 0 OrElse v >= Rows Then Err.Raise(30009, "MSFlexGrid", "Invalid Row value")
                mRowSel = v
                Redesenha()
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal v As Integer)
                If v < 0 OrElse v >= mCols Then Err.Raise(30010, "MSFlexGrid", "Invalid Col value")
                mColSel = v
                Redesenha()
            End Set
        End Property

        Private Function Cel(ByVal r As Integer, ByVal c As Integer, ByVal criar As Boolean) As Celula
            If r < 0 OrElse r >= Linhas.Count OrElse c < 0 OrElse c >= mCols Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
            If Linhas(r)(c) Is Nothing AndAlso criar Then Linhas(r)(c) = New Celula()
            Return Linhas(r)(c)
        End Function

        Public Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            Get
                Dim x As Celula = Cel(Row, Col, False)
                Return If(x Is Nothing, "", x.Texto)
            End Get
            Set(ByVal v As String)
                Cel(Row, Col, True).Texto = If(v, "")
                Redesenha()
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                Return TextMatrix(mRow, mCol)
            End Get
            Set(ByVal v As String)
                TextMatrix(mRow, mCol) = v
            End Set
        End Property

        Public Property CellAlignment As Short
            Get
                Dim x As Celula = Cel(mRow, mCol, False)
                Return CShort(If(x Is Nothing OrElse x.Alinhamento < 0, MSFlexGridLib.AlignmentSettings.flexAlignGeneral, x.Alinhamento))
            End Get
            Set(ByVal v As Short)
                Cel(mRow, mCol, True).Alinhamento = v
                Redesenha()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Dim x As Celula = Cel(mRow, mCol, False)
                Return If(x Is Nothing, Color.Empty, x.Fundo)
            End Get
            Set(ByVal v As Color)
                Cel(mRow, mCol, True).Fundo = v
                Redesenha()
            End Set
        End Property

        ''' <summary>The very picture object set is given back, so VB6Support.GetPictureHandle6 can compare it.</summary>
        Public Property CellPicture As Image
            Get
                Dim x As Celula = Cel(mRow, mCol, False)
                Return If(x Is Nothing, Nothing, x.Figura)
            End Get
            Set(ByVal v As Image)
                Cel(mRow, mCol, True).Figura = v
                Redesenha()
            End Set
        End Property
#End Region

#Region "Columns and rows"
        Public Property ColWidth(ByVal Col As Integer) As Integer
            Get
                If Col < 0 OrElse Col >= mCols Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
                Return If(Larguras(Col) >= 0, Larguras(Col), TwipsDePx(Grade.Columns(Col).Width))
            End Get
            Set(ByVal v As Integer)
                If Col < 0 OrElse Col >= mCols Then Err.Raise(381, "MSFlexGrid", "Subscript out of range")
                Larguras(Col) = v
                Grade.Columns(Col).Visible = v <> 0
                If v > 0 Then Grade.Columns(Col).Width = Math.Max(PxDeTwips(v), 2)
            End Set
        End Property

        Public Property ColAlignment(ByVal Col As Integer) As Short
            Get
                Return CShort(If(AlinhaCol(Col) < 0, MSFlexGridLib.AlignmentSettings.flexAlignGeneral, AlinhaCol(Col)))
            End Get
            Set(ByVal v As Short)
                AlinhaCol(Col) = v
                Redesenha()
            End Set
        End Property

        Public Property FixedAlignment(ByVal Col As Integer) As Short
            Get
                Return CShort(If(AlinhaFixa(Col) < 0, ColAlignment(Col), AlinhaFixa(Col)))
            End Get
            Set(ByVal v As Short)
                AlinhaFixa(Col) = v
                Redesenha()
            End Set
        End Property

        Protected Sub MudaAlturaLinha(ByVal Row As Integer, ByVal twips As Integer)
            Grade.Rows(Row).Height = Math.Max(PxDeTwips(twips), Grade.Rows(Row).MinimumHeight)
        End Sub

        Protected Sub MudaMescla(ByVal Col As Integer, ByVal v As Boolean)
            If v Then Mescla.Add(Col) Else Mescla.Remove(Col)
            Redesenha()
        End Sub
#End Region

#Region "Look"
        Public Shadows Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal v As Color)
                mBackColor = If(v.IsEmpty, SystemColors.Window, v)
                Redesenha()
            End Set
        End Property

        Public Property BackColorBkg As Color
            Get
                Return Grade.BackgroundColor
            End Get
            Set(ByVal v As Color)
                If Not v.IsEmpty Then Grade.BackgroundColor = v
            End Set
        End Property

        Public Property BackColorFixed As Color
        Public Property BackColorSel As Color
        Public Property ForeColorFixed As Color
        Public Property ForeColorSel As Color
        Public Property GridColor As Color
        Public Property GridColorFixed As Color
        Public Property GridLineWidth As Short
            Get
                Return mLarguraLinha
            End Get
            Set(ByVal v As Short)
                If Not (mIniciando AndAlso v = 0) Then mLarguraLinha = v
            End Set
        End Property
        ''' <summary>
        ''' This stub only stores FormatString. MSFlexGrid parses it into fixed-row texts, column
        ''' widths and column alignments, but setting it here changes no cell, width or alignment.
        ''' </summary>
        Public Property FormatString As String
        Public Property HelpContextID As Integer
        ''' <summary>
        ''' This stub only stores AllowBigSelection. Clicks on fixed cells never move the selection
        ''' here (see SelecionaCelula), while MSFlexGrid with AllowBigSelection selects the whole
        ''' row or column when a fixed cell is clicked.
        ''' </summary>
        Public Property AllowBigSelection As Boolean
        Public Property WordWrap As Boolean
        ''' <summary>
        ''' This stub only stores Appearance, and the border comes from BorderStyle alone.
        ''' MSFlexGrid draws its border sunken when Appearance is flex3D.
        ''' </summary>
        Public Property Appearance As MSFlexGridLib.AppearanceSettings
        ''' <summary>
        ''' This stub only stores FocusRect. PintaCelula never draws a focus rectangle, and
        ''' Selecionada gives a lone current cell no highlight, so the current cell looks like any
        ''' other. MSFlexGrid marks it with the focus rectangle.
        ''' </summary>
        Public Property FocusRect As MSFlexGridLib.FocusRectSettings
        Public Property HighLight As MSFlexGridLib.HighLightSettings
            Get
                Return mHighLight
            End Get
            Set(ByVal v As MSFlexGridLib.HighLightSettings)
                If Not (mIniciando AndAlso v = 0) Then mHighLight = v
            End Set
        End Property
        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
        Public Property MergeCells As MSFlexGridLib.MergeCellsSettings

        Public Property GridLines As MSFlexGridLib.GridLineSettings
            Get
                Return mGridLines
            End Get
            Set(ByVal v As MSFlexGridLib.GridLineSettings)
                If mIniciando AndAlso v = 0 Then Exit Property
                mGridLines = v
                Redesenha()
            End Set
        End Property

        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings
            Get
                Return mGridLinesFixed
            End Get
            Set(ByVal v As MSFlexGridLib.GridLineSettings)
                If mIniciando AndAlso v = 0 Then Exit Property
                mGridLinesFixed = v
                Redesenha()
            End Set
        End Property

        Public Property ScrollBars As MSFlexGridLib.ScrollBarsSettings
            Get
                Return mScrollBars
            End Get
            Set(ByVal v As MSFlexGridLib.ScrollBarsSettings)
                mScrollBars = v
                Grade.ScrollBars = CType(CInt(v), System.Windows.Forms.ScrollBars) ' same numbers: none, horizontal, vertical, both
            End Set
        End Property

        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
            Get
                Return mResize
            End Get
            Set(ByVal v As MSFlexGridLib.AllowUserResizeSettings)
                mResize = v
                Grade.AllowUserToResizeColumns = (v And 1) <> 0
                Grade.AllowUserToResizeRows = (v And 2) <> 0
            End Set
        End Property

        Public Shadows Property BorderStyle As MSFlexGridLib.BorderStyleSettings
            Get
                Return mBorda
            End Get
            Set(ByVal v As MSFlexGridLib.BorderStyleSettings)
                If mIniciando AndAlso v = 0 Then Exit Property
                mBorda = v
                Grade.BorderStyle = If(v = MSFlexGridLib.BorderStyleSettings.flexBorderNone, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>False holds repainting until True again.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(ByVal v As Boolean)
                If mIniciando AndAlso Not v Then Exit Property
                mRedraw = v
                Redesenha()
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return TwipsDePx(MyBase.Height)
            End Get
            Set(ByVal v As Integer)
                MyBase.Height = PxDeTwips(v)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return TwipsDePx(MyBase.Width)
            End Get
            Set(ByVal v As Integer)
                MyBase.Width = PxDeTwips(v)
            End Set
        End Property

        Private Shared Function CorOu(ByVal c As Color, ByVal padrao As Color) As Color
            Return If(c.IsEmpty, padrao, c)
        End Function

        Private Function Selecionada(ByVal r As Integer, ByVal c As Integer) As Boolean
            If HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever Then Return False
            If HighLight = MSFlexGridLib.HighLightSettings.flexHighlightWithFocus AndAlso Not ContainsFocus Then Return False
            Dim porLinha As Boolean = SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
            If Not porLinha AndAlso mRow = mRowSel AndAlso mCol = mColSel Then Return False ' one cell: no highlight
            If r < Math.Min(mRow, mRowSel) OrElse r > Math.Max(mRow, mRowSel) Then Return False
            Return porLinha OrElse (c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel))
        End Function

        Private Function TextoEm(ByVal r As Integer, ByVal c As Integer) As String
            Dim x As Celula = Linhas(r)(c)
            Return If(x Is Nothing, "", x.Texto)
        End Function

        ''' <summary>A merged column shows a run of equal texts once (MergeCells with MergeCol set).</summary>
        Private Function MesclaComAcima(ByVal r As Integer, ByVal c As Integer) As Boolean
            ' This stub merges only runs down a column, and only in non-fixed rows. It treats
            ' flexMergeRestrictColumns like any setting other than Never and never checks the
            ' column to the left. In MSFlexGrid that setting merges a cell only when the cells to
            ' its left are merged too.
            Return MergeCells <> MSFlexGridLib.MergeCellsSettings.flexMergeNever AndAlso Mescla.Contains(c) AndAlso r > mFixedRows AndAlso
                TextoEm(r, c) <> "" AndAlso TextoEm(r, c) = TextoEm(r - 1, c)
        End Function

        Private Sub PintaCelula(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            e.Handled = True
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            If r < 0 OrElse c < 0 OrElse r >= Linhas.Count OrElse c >= mCols Then Exit Sub
            Dim x As Celula = Linhas(r)(c)
            Dim fixa As Boolean = r < mFixedRows OrElse c < mFixedCols
            Dim sel As Boolean = Not fixa AndAlso Selecionada(r, c)
            Dim fundo As Color = If(sel, CorOu(BackColorSel, SystemColors.Highlight), If(x IsNot Nothing AndAlso Not x.Fundo.IsEmpty, x.Fundo, If(fixa, CorOu(BackColorFixed, SystemColors.Control), mBackColor)))
            Dim frente As Color = If(sel, CorOu(ForeColorSel, SystemColors.HighlightText), If(fixa, CorOu(ForeColorFixed, SystemColors.ControlText), ForeColor))
            Dim b As Rectangle = e.CellBounds
            Using pincel As New SolidBrush(fundo)
                e.Graphics.FillRectangle(pincel, b)
            End Using
            If If(fixa, mGridLinesFixed, mGridLines) <> MSFlexGridLib.GridLineSettings.flexGridNone Then
                Using caneta As New Pen(If(fixa, CorOu(GridColorFixed, SystemColors.ControlDark), CorOu(GridColor, SystemColors.ControlDark)), Math.Max(1, CInt(GridLineWidth)))
                    e.Graphics.DrawLine(caneta, b.Right - 1, b.Top, b.Right - 1, b.Bottom - 1)
                    If Not (r + 1 < Linhas.Count AndAlso MesclaComAcima(r + 1, c)) Then e.Graphics.DrawLine(caneta, b.Left, b.Bottom - 1, b.Right - 1, b.Bottom - 1)
                End Using
            End If
            If x Is Nothing OrElse MesclaComAcima(r, c) Then Exit Sub
            Dim a As Integer = x.Alinhamento
            If a < 0 Then a = If(fixa, FixedAlignment(c), ColAlignment(c))
            If a = MSFlexGridLib.AlignmentSettings.flexAlignGeneral Then a = If(IsNumeric6(x.Texto) AndAlso x.Texto <> "", MSFlexGridLib.AlignmentSettings.flexAlignRightCenter, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            If x.Figura IsNot Nothing Then e.Graphics.DrawImage(x.Figura, b.X + 1, b.Y + Math.Max(0, (b.Height - x.Figura.Height) \ 2), Math.Min(x.Figura.Width, b.Width - 2), Math.Min(x.Figura.Height, b.Height))
            If x.Texto = "" Then Exit Sub
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.PreserveGraphicsClipping Or If(WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
            f = f Or {TextFormatFlags.Left, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right}(a \ 3) Or {TextFormatFlags.Top, TextFormatFlags.VerticalCenter, TextFormatFlags.Bottom}(a Mod 3)
            TextRenderer.DrawText(e.Graphics, x.Texto, Font, New Rectangle(b.X + 2, b.Y, b.Width - 5, b.Height - 1), frente, f)
        End Sub
#End Region

#Region "User"
        ''' <summary>A click on a cell that is not fixed makes it the current cell before Click is raised.</summary>
        Private Sub Grade_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            ' In this stub only Click, and DblClick on a double click, follow a change of the
            ' current cell. MSFlexGrid also raises RowColChange and SelChange.
            SelecionaCelula(e.RowIndex, e.ColumnIndex)
        End Sub

        Private Sub SelecionaCelula(ByVal r As Integer, ByVal c As Integer)
            ' In this stub a click always collapses the selection to one cell, or to one row with
            ' flexSelectionByRow. Dragging or Shift-clicking does not extend RowSel and ColSel, as
            ' it does in MSFlexGrid.
            If r >= mFixedRows AndAlso r < Linhas.Count Then mRow = r : mRowSel = r
            If c >= mFixedCols AndAlso c < mCols Then
                mCol = c
                mColSel = If(SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow, mCols - 1, c)
            End If
            Grade.Invalidate()
        End Sub

        ''' <summary>Does what a user's click (or double click) on the cell does: the cell becomes current, then Click
        ''' (and DblClick) is raised. For driving a screen without a mouse.</summary>
        Public Sub ClicaCelula(ByVal Row As Integer, ByVal Col As Integer, Optional ByVal Duplo As Boolean = False)
            SelecionaCelula(Row, Col)
            OnClick(EventArgs.Empty)
            If Duplo Then RaiseEvent DblClick()
        End Sub

        ''' <summary>The arrow keys move the DataGridView's current cell; the grid's current cell follows it.</summary>
        Private Sub Grade_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim atual As DataGridViewCell = Grade.CurrentCell
            If atual IsNot Nothing AndAlso atual.RowIndex >= mFixedRows AndAlso atual.ColumnIndex >= mFixedCols Then
                mRow = atual.RowIndex : mRowSel = mRow
                mCol = atual.ColumnIndex : mColSel = If(SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow, mCols - 1, mCol)
                Grade.Invalidate()
            End If
            Dim tecla As Short = CShort(e.KeyCode), shift As Short = CShort(CInt(e.Modifiers) >> 16)
            RaiseEvent KeyUp(tecla, shift)
        End Sub

        ''' <summary>Between BeginInit and EndInit every designer writes 0, False or Empty for Redraw, GridLines,
        ''' GridLinesFixed, HighLight, BorderStyle and GridLineWidth (the migration tool's blanks, the same on all 19
        ''' grids, not the forms' settings); those blanks leave the VB6 defaults in place.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mIniciando = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mIniciando = False
            Mostra()
        End Sub
#End Region

    End Class

    ''' <summary>MSFlexGrid as the forms place it. The migrated code calls the properties with arguments both as
    ''' properties (TextMatrix(r, c) = x) and as accessor methods (set_TextMatrix(r, c, x)); VB allows both only
    ''' when the methods live in a class derived from the one with the properties.</summary>
    Public Class VB6MSFlexGrid
        Inherits VB6MSFlexGridBase

        Public Shadows Function get_TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            Return TextMatrix(Row, Col)
        End Function

        Public Shadows Sub set_TextMatrix(ByVal Row As Integer, ByVal Col As Integer, ByVal Value As String)
            TextMatrix(Row, Col) = Value
        End Sub

        Public Shadows Function get_ColWidth(ByVal Col As Integer) As Integer
            Return ColWidth(Col)
        End Function

        Public Shadows Sub set_ColWidth(ByVal Col As Integer, ByVal Value As Integer)
            ColWidth(Col) = Value
        End Sub

        Public Shadows Sub set_ColAlignment(ByVal Col As Integer, ByVal Value As Short)
            ColAlignment(Col) = Value
        End Sub

        Public Shadows Sub set_FixedAlignment(ByVal Col As Integer, ByVal Value As Short)
            FixedAlignment(Col) = Value
        End Sub

        Public Sub set_RowHeight(ByVal Row As Integer, ByVal Value As Integer)
            MudaAlturaLinha(Row, Value)
        End Sub

        Public Sub set_MergeCol(ByVal Col As Integer, ByVal Value As Boolean)
            MudaMescla(Col, Value)
        End Sub

    End Class

End Namespace

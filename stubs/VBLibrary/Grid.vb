' Stands in for the VBLibrary VB6 runtime: the MSFlexGrid control (VB6MSFlexGrid), a grid drawn on a
' Windows Forms control, with the VB6 members the program uses: Rows/Cols with fixed rows and columns,
' current cell (Row, Col, Text), TextMatrix, twips ColWidth/RowHeight, alignments, cell pictures and
' colours, merged columns, Redraw, AddItem/RemoveItem/Clear, Click and DblClick.

Namespace VBLibrary

    Public Class VB6MSFlexGrid
        Inherits Control
        Implements ISupportInitialize, VB6Control

        Private Class Cell
            Public Text As String = ""
            Public Pic As Image
            Public Back As Color
            Public Align As Integer = -1
        End Class

        Private Class Line
            Public Size As Integer = -1
            Public Align As Integer = -1
            Public FixAlign As Integer = -1
            Public Merge As Boolean
            Public Cells As New List(Of Cell)
        End Class

        Private ReadOnly mRows As New List(Of Line), mCols As New List(Of Line)
        Private mRow, mCol, mColSel, mRowSel As Integer
        Private mFixedRows As Integer = 1, mFixedCols As Integer = 1
        Private mTop As Integer = 1, mLeft As Integer = 1, mRedraw As Boolean = True
        Private ReadOnly mV As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private ReadOnly mH As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}

        Public Event DblClick()

        Public Property AllowBigSelection As Boolean
        Public Property AllowUserResizing As AllowUserResizeSettings
        Public Property Appearance As AppearanceSettings
        Public Property BorderStyle As BorderStyleSettings
        Public Property BackColorBkg As Color
        Public Property BackColorFixed As Color
        Public Property BackColorSel As Color
        Public Property ForeColorFixed As Color
        Public Property ForeColorSel As Color
        Public Property GridColor As Color
        Public Property GridColorFixed As Color
        Public Property FocusRect As FocusRectSettings
        ''' <summary>
        ''' This stub only stores FormatString, while MSFlexGrid also parses it into header texts,
        ''' column widths and alignments. The drawing code here likewise never reads the grid-line,
        ''' focus, word-wrap, resizing, fixed-foreground and selection colour properties around it.
        ''' </summary>
        Public Property FormatString As String
        Public Property GridLines As GridLineSettings
        Public Property GridLinesFixed As GridLineSettings
        Public Property GridLineWidth As Short
        Public Property HighLight As HighLightSettings
        Public Property SelectionMode As SelectionModeSettings
        Public Property ScrollBars As ScrollBarsSettings = ScrollBarsSettings.flexScrollBarBoth
        Public Property MergeCells As MergeCellsSettings
        Public Property WordWrap As Boolean

        ''' <summary>Column widths in twips; -1 is the default width.</summary>
        Public ReadOnly ColWidth As New VB6Indexed(Of Integer)(AddressOf get_ColWidth, AddressOf set_ColWidth)
        Public ReadOnly ColAlignment As New VB6Indexed(Of Integer)(Function(c) mCols(c).Align, AddressOf set_ColAlignment)
        Public ReadOnly RowHeight As New VB6Indexed(Of Integer)(AddressOf get_RowHeight, AddressOf set_RowHeight)
        Public ReadOnly MergeCol As New VB6Indexed(Of Boolean)(Function(c) mCols(c).Merge, AddressOf set_MergeCol)

        Public Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Controls.Add(mV)
            Controls.Add(mH)
            AddHandler mV.ValueChanged, Sub() Scrolled()
            AddHandler mH.ValueChanged, Sub() Scrolled()
            Cols = 2
            Rows = 2
        End Sub

        Public Function get_ColWidth(c As Integer) As Integer
            Return Px(mCols(c), 64) * 15
        End Function

        Public Sub set_ColWidth(c As Integer, v As Integer)
            mCols(c).Size = If(v < 0, -1, v \ 15)
            Changed()
        End Sub

        Public Function get_RowHeight(r As Integer) As Integer
            Return Px(mRows(r), Font.Height + 3) * 15
        End Function

        Public Sub set_RowHeight(r As Integer, v As Integer)
            mRows(r).Size = If(v < 0, -1, v \ 15)
            Changed()
        End Sub

        Public Sub set_ColAlignment(c As Integer, v As Integer)
            mCols(c).Align = v
            Repaint()
        End Sub

        ''' <summary>
        ''' Merging here compares each cell only with the one above it in the same column, and any
        ''' non-zero MergeCells works the same way. Unlike MSFlexGrid, the other MergeCells modes
        ''' make no difference, and a merged run is not drawn as one cell: each cell keeps its own
        ''' border.
        ''' </summary>
        Public Sub set_MergeCol(c As Integer, v As Boolean)
            mCols(c).Merge = v
            Repaint()
        End Sub

        Public Property FixedAlignment(c As Integer) As Integer
            Get
                Return mCols(c).FixAlign
            End Get
            Set(value As Integer)
                mCols(c).FixAlign = value
                Repaint()
            End Set
        End Property

        Public Property Rows As Integer
            Get
                Return mRows.Count
            End Get
            Set(value As Integer)
                Do While mRows.Count > value
                    mRows.RemoveAt(mRows.Count - 1)
                Loop
                Do While mRows.Count < value
                    Dim l As New Line
                    For i = 1 To mCols.Count
                        l.Cells.Add(New Cell)
                    Next
                    mRows.Add(l)
                Loop
                mRow = Math.Min(mRow, value - 1)
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols.Count
            End Get
            Set(value As Integer)
                Do While mCols.Count > value
                    mCols.RemoveAt(mCols.Count - 1)
                    For Each l In mRows
                        l.Cells.RemoveAt(mCols.Count)
                    Next
                Loop
                Do While mCols.Count < value
                    mCols.Add(New Line)
                    For Each l In mRows
                        l.Cells.Add(New Cell)
                    Next
                Loop
                mCol = Math.Min(mCol, value - 1)
                Changed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(value As Integer)
                mFixedRows = value
                Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(value As Integer)
                mFixedCols = value
                Changed()
            End Set
        End Property

        ''' <summary>Current row; setting it also sets RowSel.</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Throw New ArgumentException("Subscript out of range", "Row")
                mRow = value
                mRowSel = value
                Repaint()
            End Set
        End Property

        ''' <summary>Current column; setting it also sets ColSel.</summary>
        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Cols Then Throw New ArgumentException("Subscript out of range", "Col")
                mCol = value
                mColSel = value
                Repaint()
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(value As Integer)
                mRowSel = value
                Repaint()
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(value As Integer)
                mColSel = value
                Repaint()
            End Set
        End Property

        Public Property TextMatrix(r As Integer, c As Integer) As String
            Get
                Return mRows(r).Cells(c).Text
            End Get
            Set(value As String)
                mRows(r).Cells(c).Text = If(value, "")
                Repaint()
            End Set
        End Property

        ''' <summary>The text of the current cell.</summary>
        Public Shadows Property Text As String
            Get
                Return TextMatrix(mRow, mCol)
            End Get
            Set(value As String)
                TextMatrix(mRow, mCol) = value
            End Set
        End Property

        Public Property CellPicture As Image
            Get
                Return Current.Pic
            End Get
            Set(value As Image)
                Current.Pic = value
                Repaint()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Return Current.Back
            End Get
            Set(value As Color)
                Current.Back = value
                Repaint()
            End Set
        End Property

        Public Property CellAlignment As Integer
            Get
                Return Current.Align
            End Get
            Set(value As Integer)
                Current.Align = value
                Repaint()
            End Set
        End Property

        Public ReadOnly Property RowIsVisible(r As Integer) As Boolean
            Get
                Return Spans(mRows, mFixedRows, mTop, Font.Height + 3).Exists(Function(x) x.Key = r AndAlso x.Value < ClientSize.Height)
            End Get
        End Property

        ''' <summary>False holds back drawing until it is set True again. Set by code at run time only:
        ''' the grid a form is built with draws.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                If Not VB6Form.Live(Me) Then Return
                mRedraw = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' This stub always uses 15 twips per pixel, whereas VB6 uses 1440 divided by the screen's
        ''' dots per inch. The two agree only at 96 DPI.
        ''' </summary>
        Public Shadows Property Width As Integer Implements VB6Control.Width
            Get
                Return MyBase.Width * 15
            End Get
            Set(value As Integer)
                MyBase.Width = value \ 15
            End Set
        End Property

        Public Shadows Property Height As Integer Implements VB6Control.Height
            Get
                Return MyBase.Height * 15
            End Get
            Set(value As Integer)
                MyBase.Height = value \ 15
            End Set
        End Property

        ''' <summary>Empties every cell (text, picture, colour); Rows and Cols stay.</summary>
        Public Sub Clear()
            For Each l In mRows
                For i = 0 To l.Cells.Count - 1
                    l.Cells(i) = New Cell
                Next
            Next
            Repaint()
        End Sub

        ''' <summary>Adds a row whose cells are the tab-separated parts of Item, at the end or at Index.</summary>
        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            Rows += 1
            Dim l = mRows(mRows.Count - 1)
            If Index >= 0 Then
                mRows.RemoveAt(mRows.Count - 1)
                mRows.Insert(Index, l)
            End If
            Dim parts = Split(Item, vbTab)
            For i = 0 To Math.Min(parts.Length, mCols.Count) - 1
                l.Cells(i).Text = parts(i)
            Next
            Changed()
        End Sub

        Public Sub RemoveItem(Index As Integer)
            ' This stub removes any row, fixed or not, including the last non-fixed one, which
            ' MSFlexGrid refuses with an error. It also leaves RowSel unchanged.
            mRows.RemoveAt(Index)
            mRow = Math.Min(mRow, mRows.Count - 1)
            Changed()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private ReadOnly Property Current As Cell
            Get
                Return mRows(mRow).Cells(mCol)
            End Get
        End Property

        Private Function Px(l As Line, d As Integer) As Integer
            Return If(l.Size < 0, d, l.Size)
        End Function

        ''' <summary>Fixed lines first, then the scrollable ones from the first shown; with their pixel starts.</summary>
        Private Function Spans(lines As List(Of Line), fixed As Integer, first As Integer, d As Integer) As List(Of KeyValuePair(Of Integer, Integer))
            Dim r As New List(Of KeyValuePair(Of Integer, Integer)), p = 0
            For i = 0 To lines.Count - 1
                If i >= fixed AndAlso i < first Then Continue For
                r.Add(New KeyValuePair(Of Integer, Integer)(i, p))
                p += Px(lines(i), d)
            Next
            Return r
        End Function

        Private Function Extent(lines As List(Of Line), d As Integer) As Integer
            Return lines.Sum(Function(l) Px(l, d))
        End Function

        Private Sub Repaint()
            If mRedraw Then Invalidate()
        End Sub

        Private Sub Changed()
            ' Scroll bars appear when the lines do not fit and ScrollBars allows them.
            Dim rh = Font.Height + 3
            mV.Visible = (ScrollBars And 2) <> 0 AndAlso Extent(mRows, rh) > ClientSize.Height
            mH.Visible = (ScrollBars And 1) <> 0 AndAlso Extent(mCols, 64) > ClientSize.Width
            mV.Minimum = mFixedRows
            mV.Maximum = Math.Max(mFixedRows, Rows - 1)
            mV.LargeChange = Math.Max(1, ClientSize.Height \ rh - mFixedRows)
            mH.Minimum = mFixedCols
            mH.Maximum = Math.Max(mFixedCols, Cols - 1)
            If Not mV.Visible Then mV.Value = mV.Minimum
            If Not mH.Visible Then mH.Value = mH.Minimum
            Scrolled()
        End Sub

        Private Sub Scrolled()
            mTop = mV.Value
            mLeft = mH.Value
            Repaint()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not mRedraw Then Return
            Dim g = e.Graphics, rh = Font.Height + 3
            g.Clear(If(BackColorBkg.IsEmpty, SystemColors.AppWorkspace, BackColorBkg))
            Dim cs = Spans(mCols, mFixedCols, mLeft, 64)
            For Each r In Spans(mRows, mFixedRows, mTop, rh)
                Dim h = Px(mRows(r.Key), rh)
                If h = 0 Then Continue For
                For Each c In cs
                    Dim w = Px(mCols(c.Key), 64)
                    If w = 0 Then Continue For
                    Dim cell = mRows(r.Key).Cells(c.Key), rc As New Rectangle(c.Value, r.Value, w, h)
                    Dim fixed = r.Key < mFixedRows OrElse c.Key < mFixedCols
                    ' This stub highlights only the current row, whatever RowSel and ColSel span,
                    ' and it uses system colours instead of BackColorSel and ForeColorSel.
                    ' MSFlexGrid highlights the whole selected range in those colours.
                    Dim sel = Not fixed AndAlso HighLight <> 0 AndAlso r.Key = mRow
                    Dim back = If(fixed, If(BackColorFixed.IsEmpty, SystemColors.Control, BackColorFixed), If(sel, SystemColors.Highlight, If(cell.Back.IsEmpty, BackColor, cell.Back)))
                    Using b As New SolidBrush(back)
                        g.FillRectangle(b, rc)
                    End Using
                    ' A merged column shows a run of equal texts once.
                    Dim shown = Not (MergeCells <> 0 AndAlso mCols(c.Key).Merge AndAlso r.Key > mFixedRows AndAlso mRows(r.Key - 1).Cells(c.Key).Text = cell.Text)
                    If cell.Pic IsNot Nothing Then g.DrawImage(cell.Pic, rc.X + 1, rc.Y + (h - cell.Pic.Height) \ 2, cell.Pic.Width, cell.Pic.Height)
                    Dim a = If(cell.Align >= 0, cell.Align, If(r.Key < mFixedRows AndAlso mCols(c.Key).FixAlign >= 0, mCols(c.Key).FixAlign, mCols(c.Key).Align))
                    ' This stub draws any alignment outside 0 to 8 left-centred, including the
                    ' unset -1 and flexAlignGeneral (9). MSFlexGrid's default general alignment
                    ' puts numbers on the right and other text on the left.
                    If a < 0 OrElse a > 8 Then a = 1
                    Dim flags = {TextFormatFlags.Left, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right}(a \ 3) Or {TextFormatFlags.Top, TextFormatFlags.VerticalCenter, TextFormatFlags.Bottom}(a Mod 3)
                    If shown Then TextRenderer.DrawText(g, cell.Text, Font, rc, If(sel, SystemColors.HighlightText, ForeColor), flags Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine)
                    g.DrawRectangle(If(fixed, SystemPens.ControlDark, SystemPens.ControlLight), c.Value, r.Value, w - 1, h - 1)
                Next
            Next
        End Sub

        ''' <summary>A click on a cell that is not fixed makes it the current cell (before Click).</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            Dim r = Hit(Spans(mRows, mFixedRows, mTop, Font.Height + 3), mRows, Font.Height + 3, e.Y)
            Dim c = Hit(Spans(mCols, mFixedCols, mLeft, 64), mCols, 64, e.X)
            If r >= mFixedRows AndAlso c >= 0 Then
                Row = r
                Col = c
                If SelectionMode = SelectionModeSettings.flexSelectionByRow Then mColSel = Cols - 1
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Private Function Hit(l As List(Of KeyValuePair(Of Integer, Integer)), lines As List(Of Line), d As Integer, p As Integer) As Integer
            For Each x In l
                If p >= x.Value AndAlso p < x.Value + Px(lines(x.Key), d) Then Return x.Key
            Next
            Return -1
        End Function

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        ''' <summary>Up and down move the current row and keep it in view.</summary>
        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            ' This stub handles only Up and Down. MSFlexGrid also moves the current cell with
            ' Left, Right, Page Up, Page Down, Home and End.
            Return k = Keys.Up OrElse k = Keys.Down OrElse MyBase.IsInputKey(k)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim r = mRow + If(e.KeyCode = Keys.Down, 1, If(e.KeyCode = Keys.Up, -1, 0))
            If r = mRow OrElse r < mFixedRows OrElse r >= Rows Then Return
            Row = r
            If mV.Visible Then mV.Value = Math.Max(mV.Minimum, Math.Min(If(r < mTop, r, Math.Max(mTop, r - mV.LargeChange + 1)), mV.Maximum))
        End Sub

    End Class

End Namespace

' Stand-in for ComponentOne's C1FlexGrid control, written for AP011 from its callers.
' It is not the real ComponentOne control: only the members AP011 uses exist here.

Namespace C1.Win.C1FlexGrid

    ' Horizontal (Left, Center, Right, General) * 3 + vertical (Top, Center, Bottom): AlignFlags.
    Public Enum TextAlignEnum
        LeftCenter = 1
        CenterCenter = 4
        GeneralCenter = 10
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Row
        ListBox
    End Enum

    Public Class Row
        Friend ReadOnly Grid As C1FlexGrid
        Friend ReadOnly Data As New List(Of Object)
        Private mSelected As Boolean

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Property Selected As Boolean
            Get
                Return mSelected
            End Get
            Set(value As Boolean)
                If mSelected <> value Then
                    mSelected = value
                    Grid.Invalidate()
                End If
            End Set
        End Property
    End Class

    Public Class Column
        Private ReadOnly mGrid As C1FlexGrid
        Private mWidth As Integer = 100
        Private mAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Private mAlignFixed As TextAlignEnum = TextAlignEnum.GeneralCenter

        Friend Sub New(grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = Math.Max(0, value)
                mGrid.Invalidate()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return mAlign
            End Get
            Set(value As TextAlignEnum)
                mAlign = value
                mGrid.Invalidate()
            End Set
        End Property

        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return mAlignFixed
            End Get
            Set(value As TextAlignEnum)
                mAlignFixed = value
                mGrid.Invalidate()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly mGrid As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private mFixed As Integer = 1

        Friend Sub New(grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                While List.Count < value
                    List.Add(New Row(mGrid))
                End While
                If List.Count > value Then List.RemoveRange(value, List.Count - value)
                If mFixed > value Then mFixed = value
                If mGrid.Row >= value Then mGrid.Row = -1
                mGrid.LayoutChanged()
            End Set
        End Property

        ''' <summary>
        ''' Fixed rows cannot be set here and start at one; ComponentOne's grid lets Rows.Fixed be
        ''' set.
        ''' </summary>
        Public ReadOnly Property Fixed As Integer
            Get
                Return mFixed
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly mGrid As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)
        ''' <summary>
        ''' Columns start with no fixed column here; ComponentOne's grid starts with Cols.Fixed at
        ''' one, making column 0 a header column.
        ''' </summary>
        Private mFixed As Integer

        Friend Sub New(grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                While List.Count < value
                    List.Add(New Column(mGrid))
                End While
                If List.Count > value Then
                    List.RemoveRange(value, List.Count - value)
                    For Each r As Row In mGrid.Rows.List
                        If r.Data.Count > value Then r.Data.RemoveRange(value, r.Data.Count - value)
                    Next
                End If
                If mFixed > value Then mFixed = value
                mGrid.LayoutChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Fixed")
                mFixed = value
                If Count < value Then Count = value Else mGrid.LayoutChanged()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class C1FlexGrid
        Inherits Control

        Private ReadOnly mRows As RowCollection
        Private ReadOnly mCols As ColumnCollection
        ''' <summary>
        ''' Only a vertical scroll bar exists, so columns wider than the control are cut off, while
        ''' ComponentOne's grid also scrolls horizontally.
        ''' </summary>
        Private ReadOnly mVScroll As New VScrollBar()
        Private mTop As Integer            ' first scrollable row shown (offset after the fixed rows)
        Private mRow As Integer = -1
        Private mExtendLastCol As Boolean
        Private mSelectionMode As SelectionModeEnum = SelectionModeEnum.Default

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.Selectable Or ControlStyles.StandardClick Or
                     ControlStyles.StandardDoubleClick, True)
            DoubleBuffered = True
            BackColor = SystemColors.Window
            mRows = New RowCollection(Me)
            mCols = New ColumnCollection(Me)
            ' The grid starts with a single row, the header; ComponentOne's grid starts with 50
            ' rows, one of them fixed.
            mRows.Count = 1
            mCols.Count = 10
            mVScroll.Dock = DockStyle.Right
            mVScroll.Visible = False
            AddHandler mVScroll.ValueChanged, AddressOf VScroll_ValueChanged
            Controls.Add(mVScroll)
        End Sub

        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return mCols
            End Get
        End Property

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                CheckCell(row, col)
                Dim d As List(Of Object) = mRows.List(row).Data
                If col < d.Count Then Return d(col)
                Return Nothing
            End Get
            Set(value As Object)
                CheckCell(row, col)
                Dim d As List(Of Object) = mRows.List(row).Data
                While d.Count <= col
                    d.Add(Nothing)
                End While
                d(col) = value
                Invalidate()
            End Set
        End Property

        Private Sub CheckCell(row As Integer, col As Integer)
            If row < 0 OrElse row >= mRows.Count Then Throw New IndexOutOfRangeException("Row index out of range: " & row)
            If col < 0 OrElse col >= mCols.Count Then Throw New IndexOutOfRangeException("Column index out of range: " & col)
        End Sub

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= mRows.Count Then Throw New ArgumentOutOfRangeException("Row")
                mRow = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property ExtendLastCol As Boolean
            Set(value As Boolean)
                mExtendLastCol = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property SelectionMode As SelectionModeEnum
            Set(value As SelectionModeEnum)
                mSelectionMode = value
                Invalidate()
            End Set
        End Property

        Public Sub AddItem(item As String)
            mRows.Count += 1
            Dim parts() As String = If(item, "").Split(ControlChars.Tab)
            For c As Integer = 0 To Math.Min(parts.Length, mCols.Count) - 1
                Me.Item(mRows.Count - 1, c) = parts(c)
            Next
        End Sub

        Public Sub AutoSizeCols(col1 As Integer, col2 As Integer, extraSpace As Integer)
            If col2 < 0 OrElse col2 >= mCols.Count Then col2 = mCols.Count - 1
            For c As Integer = Math.Max(0, col1) To col2
                Dim w As Integer = 0
                For Each r As Row In mRows.List
                    If c < r.Data.Count Then
                        Dim s As String = Convert.ToString(r.Data(c))
                        If s <> "" Then w = Math.Max(w, TextRenderer.MeasureText(s, Font).Width)
                    End If
                Next
                mCols.List(c).Width = w + extraSpace
            Next
        End Sub

        ' ---- layout and painting ----

        Protected Overridable Function GetRowHeight() As Integer
            Return Font.Height + 6
        End Function

        Protected Overridable ReadOnly Property FixedLineColor As Color
            Get
                Return SystemColors.ControlDark
            End Get
        End Property

        Private ReadOnly Property DataWidth As Integer
            Get
                Return ClientSize.Width - If(mVScroll.Visible, mVScroll.Width, 0)
            End Get
        End Property

        Private Function VisibleRows() As Integer
            Dim h As Integer = ClientSize.Height - mRows.Fixed * GetRowHeight()
            Return Math.Max(1, h \ GetRowHeight())
        End Function

        Friend Sub LayoutChanged()
            Dim scrollable As Integer = mRows.Count - mRows.Fixed
            Dim vis As Integer = VisibleRows()
            Dim need As Boolean = scrollable > vis
            mTop = Math.Max(0, Math.Min(mTop, scrollable - vis))
            If need Then
                mVScroll.Minimum = 0
                mVScroll.Maximum = scrollable - 1
                mVScroll.LargeChange = vis
                mVScroll.SmallChange = 1
                mVScroll.Value = mTop
            End If
            mVScroll.Visible = need
            Invalidate()
        End Sub

        Private Sub VScroll_ValueChanged(sender As Object, e As EventArgs)
            If mTop <> mVScroll.Value Then
                mTop = mVScroll.Value
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Private Function ColWidths() As Integer()
            Dim w(mCols.Count - 1) As Integer
            Dim x As Integer = 0
            For c As Integer = 0 To mCols.Count - 1
                w(c) = mCols.List(c).Width
                x += w(c)
            Next
            If mExtendLastCol AndAlso mCols.Count > 0 AndAlso x < DataWidth Then
                w(mCols.Count - 1) += DataWidth - x
            End If
            Return w
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim rh As Integer = GetRowHeight()
            Dim widths() As Integer = ColWidths()
            Dim lastRow As Integer = Math.Min(mRows.Count - 1, mRows.Fixed + mTop + VisibleRows())
            Dim y As Integer = 0
            For r As Integer = 0 To lastRow
                If r >= mRows.Fixed AndAlso r < mRows.Fixed + mTop Then Continue For
                PaintRow(g, r, y, rh, widths)
                y += rh
            Next
            Using p As New Pen(FixedLineColor)
                g.DrawRectangle(p, 0, 0, DataWidth - 1, ClientSize.Height - 1)
            End Using
        End Sub

        Private Sub PaintRow(g As Graphics, r As Integer, y As Integer, rh As Integer, widths() As Integer)
            Dim fixedRow As Boolean = r < mRows.Fixed
            Dim rowObj As Row = mRows.List(r)
            Dim x As Integer = 0
            For c As Integer = 0 To mCols.Count - 1
                If x >= DataWidth Then Exit For
                Dim cell As New Rectangle(x, y, widths(c), rh)
                x += widths(c)
                If cell.Width <= 0 Then Continue For
                Dim fixedCell As Boolean = fixedRow OrElse c < mCols.Fixed
                Dim fore As Color = ForeColor
                If fixedCell Then
                    Using b As New Drawing2D.LinearGradientBrush(cell, Color.FromArgb(250, 251, 253), Color.FromArgb(214, 223, 236), Drawing2D.LinearGradientMode.Vertical)
                        g.FillRectangle(b, cell)
                    End Using
                ElseIf rowObj.Selected Then
                    g.FillRectangle(SystemBrushes.Highlight, cell)
                    fore = SystemColors.HighlightText
                ElseIf r = mRow Then
                    Using b As New SolidBrush(Color.FromArgb(225, 236, 250))
                        g.FillRectangle(b, cell)
                    End Using
                End If
                Using p As New Pen(If(fixedCell, FixedLineColor, Color.FromArgb(220, 220, 220)))
                    g.DrawLine(p, cell.Right - 1, cell.Top, cell.Right - 1, cell.Bottom - 1)
                    g.DrawLine(p, cell.Left, cell.Bottom - 1, cell.Right - 1, cell.Bottom - 1)
                End Using
                Dim v As Object = If(c < rowObj.Data.Count, rowObj.Data(c), Nothing)
                Dim s As String = Convert.ToString(v)
                If s <> "" Then
                    Dim align As TextAlignEnum = If(fixedRow, mCols.List(c).TextAlignFixed, mCols.List(c).TextAlign)
                    Dim tr As Rectangle = Rectangle.Inflate(cell, -2, 0)
                    TextRenderer.DrawText(g, s, Font, tr, fore, AlignFlags(align, v))
                End If
            Next
            If r = mRow AndAlso Not fixedRow AndAlso Focused Then
                ControlPaint.DrawFocusRectangle(g, New Rectangle(0, y, Math.Min(x, DataWidth), rh - 1))
            End If
        End Sub

        Private Shared Function AlignFlags(align As TextAlignEnum, v As Object) As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Dim n As Integer = CInt(align)
            Dim h As Integer = n \ 3
            If h = 3 Then h = If(v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v), 2, 0)
            Select Case h
                Case 1 : f = f Or TextFormatFlags.HorizontalCenter
                Case 2 : f = f Or TextFormatFlags.Right
                Case Else : f = f Or TextFormatFlags.Left
            End Select
            Select Case n Mod 3
                Case 0 : f = f Or TextFormatFlags.Top
                Case 1 : f = f Or TextFormatFlags.VerticalCenter
                Case Else : f = f Or TextFormatFlags.Bottom
            End Select
            Return f
        End Function

        ' ---- mouse ----

        Private Function RowAt(y As Integer) As Integer
            Dim rh As Integer = GetRowHeight()
            Dim i As Integer = y \ rh
            If y < 0 Then Return -1
            If i >= mRows.Fixed Then i += mTop
            Return If(i < mRows.Count, i, -1)
        End Function

        ''' <summary>
        ''' A click only moves the current row and the selection, and no key handling exists;
        ''' ComponentOne's grid opens a cell editor by default and moves with the arrow keys.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus AndAlso Not Focused Then Focus()
            If e.Button = MouseButtons.Left AndAlso e.X < DataWidth Then
                Dim r As Integer = RowAt(e.Y)
                If r >= mRows.Fixed Then
                    mRow = r
                    ' ListBox mode: Ctrl+click adds or removes the row; a plain click selects it alone.
                    If mSelectionMode = SelectionModeEnum.ListBox AndAlso (ModifierKeys And Keys.Control) = Keys.Control Then
                        If e.Clicks = 1 Then mRows.List(r).Selected = Not mRows.List(r).Selected
                    Else
                        For Each o As Row In mRows.List
                            o.Selected = False
                        Next
                        mRows.List(r).Selected = True
                    End If
                    Invalidate()
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If mVScroll.Visible Then
                Dim maxTop As Integer = mVScroll.Maximum - mVScroll.LargeChange + 1
                mVScroll.Value = Math.Max(0, Math.Min(maxTop, mTop - Math.Sign(e.Delta) * 3))
            End If
        End Sub
    End Class

End Namespace

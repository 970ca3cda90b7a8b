Imports C1.Win.C1FlexGrid

''' <summary>
''' C1FlexGrid 的操作 (列, 欄, 標題, 對齊, 欄寬, 選取)
''' </summary>
Public Class FitsGrid
    ''' <summary>
    ''' Every member reads or writes this grid directly, so nothing is cached here.
    ''' </summary>
    Private mGrid As C1FlexGrid

    Public Sub New(ByVal pGrid As C1FlexGrid)
        mGrid = pGrid
    End Sub

    ''' <summary>
    ''' A smaller count drops the columns past it.
    ''' </summary>
    Public WriteOnly Property Cols() As Integer
        Set(ByVal value As Integer)
            mGrid.Cols.Count = value
        End Set
    End Property

    ''' <summary>
    ''' Count includes the fixed header rows, so setting it to FixedRows leaves only the headers.
    ''' </summary>
    Public Property Rows() As Integer
        Get
            Return mGrid.Rows.Count
        End Get
        Set(ByVal value As Integer)
            mGrid.Rows.Count = value
        End Set
    End Property

    Public ReadOnly Property FixedRows() As Integer
        Get
            Return mGrid.Rows.Fixed
        End Get
    End Property

    ''' <summary>
    ''' Index of the last column, -1 when there are none.
    ''' </summary>
    Public ReadOnly Property LastCol() As Integer
        Get
            Return mGrid.Cols.Count - 1
        End Get
    End Property

    Public ReadOnly Property LastRow() As Integer
        Get
            Return mGrid.Rows.Count - 1
        End Get
    End Property

    ''' <summary>
    ''' 標題列 (第 0 列) 各欄名稱, 以 | 分隔
    ''' </summary>
    Public WriteOnly Property FormatString() As String
        Set(ByVal value As String)
            GridFunc.FGSetHeader(mGrid, value)
        End Set
    End Property

    Public WriteOnly Property ColAlign(ByVal piCol As Integer) As TextAlignEnum
        Set(ByVal value As TextAlignEnum)
            mGrid.Cols(piCol).TextAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Aligns the same column's header cells; ColAlign covers its data cells.
    ''' </summary>
    Public WriteOnly Property FixedColAlign(ByVal piCol As Integer) As TextAlignEnum
        Set(ByVal value As TextAlignEnum)
            mGrid.Cols(piCol).TextAlignFixed = value
        End Set
    End Property

    Public WriteOnly Property ColWidth(ByVal piCol As Integer) As Integer
        Set(ByVal value As Integer)
            mGrid.Cols(piCol).Width = value
        End Set
    End Property

    Public WriteOnly Property SelectionMode() As C1.Win.C1FlexGrid.Classic.SelModeSettings
        Set(ByVal value As C1.Win.C1FlexGrid.Classic.SelModeSettings)
            ' The cast needs a C1FlexGridClassic; a plain C1FlexGrid makes it throw
            ' InvalidCastException.
            DirectCast(mGrid, C1.Win.C1FlexGrid.Classic.C1FlexGridClassic).SelectionMode = value
        End Set
    End Property

    Public WriteOnly Property ExtendLastCol() As Boolean
        Set(ByVal value As Boolean)
            mGrid.ExtendLastCol = value
        End Set
    End Property

    ''' <summary>
    ''' 欄寬依內容調整 (piCol2 = -1 表示到最後一欄)
    ''' </summary>
    Public Sub AutoSize(ByVal piCol1 As Integer, ByVal piCol2 As Integer)
        ' A negative end means through the last column: AutoSize(1, -1) on 5 columns sizes columns
        ' 1 to 4.
        If piCol2 < 0 Then piCol2 = LastCol
        ' 8 is padding added to each measured width.
        mGrid.AutoSizeCols(piCol1, piCol2, 8)
    End Sub

    ''' <summary>
    ''' 新增一列, 各欄以 Tab 分隔
    ''' </summary>
    Public Sub AddRow(ByVal psText As String)
        ' The new row is appended below the current last row.
        mGrid.AddItem(psText)
    End Sub

    Public Property Item(ByVal piRow As Integer, ByVal piCol As Integer) As Object
        Get
            Return mGrid(piRow, piCol)
        End Get
        Set(ByVal value As Object)
            mGrid(piRow, piCol) = value
        End Set
    End Property

    Public Function IsSelected(ByVal piRow As Integer) As Boolean
        ' True when the row is marked selected in the grid, for example by the user's clicks.
        Return mGrid.Rows(piRow).Selected
    End Function
End Class

Public Class GridFunc
    ''' <summary>
    ''' 設定標題列 (第 0 列) 各欄名稱, 以 | 分隔
    ''' </summary>
    Public Shared Sub FGSetHeader(ByVal pGrid As C1FlexGrid, ByVal psHeader As String)
        Dim sCaptions() As String = Split(psHeader, "|")
        ' Adds columns for extra captions but never removes any, so columns past the captions keep
        ' their old text.
        If pGrid.Cols.Count < sCaptions.Length Then pGrid.Cols.Count = sCaptions.Length
        For I As Integer = 0 To UBound(sCaptions)
            ' Always row 0, whatever the number of fixed rows.
            pGrid(0, I) = sCaptions(I)
        Next
    End Sub
End Class

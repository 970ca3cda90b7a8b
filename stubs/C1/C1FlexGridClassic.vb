' Stand-in for ComponentOne's C1FlexGridClassic control, written for AP011 from its callers.
' It is not the real ComponentOne control: only the members AP011 uses exist here.

Namespace C1.Win.C1FlexGrid.Classic

    Public Enum SelModeSettings
        flexSelectionByRow
        flexSelectionListBox
    End Enum

    ' The same numbers as TextAlignEnum's.
    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
        flexAlignCenterCenter = 4
    End Enum

    Public Class C1FlexGridClassic
        Inherits Global.C1.Win.C1FlexGrid.C1FlexGrid
        Implements ISupportInitialize

        Private mRowHeightMin As Integer
        Private mGridColorFixed As Color = SystemColors.ControlDark

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutChanged()
        End Sub

        Public Shadows Property Rows As Integer
            Get
                Return MyBase.Rows.Count
            End Get
            Set(value As Integer)
                MyBase.Rows.Count = value
            End Set
        End Property

        Public Shadows Property Cols As Integer
            Get
                Return MyBase.Cols.Count
            End Get
            Set(value As Integer)
                MyBase.Cols.Count = value
            End Set
        End Property

        ''' <summary>
        ''' FixedRows can only be read in this stub, while the ComponentOne classic grid also lets
        ''' it be set.
        ''' </summary>
        Public ReadOnly Property FixedRows As Integer
            Get
                Return MyBase.Rows.Fixed
            End Get
        End Property

        Public WriteOnly Property FixedCols As Integer
            Set(value As Integer)
                MyBase.Cols.Fixed = value
            End Set
        End Property

        Public Function get_TextMatrix(row As Integer, col As Integer) As String
            Return Convert.ToString(Item(row, col))
        End Function

        Public Sub set_TextMatrix(row As Integer, col As Integer, value As String)
            Item(row, col) = value
        End Sub

        Public WriteOnly Property ColAlignment(col As Integer) As AlignmentSettings
            Set(value As AlignmentSettings)
                MyBase.Cols(col).TextAlign = CType(value, TextAlignEnum)
            End Set
        End Property

        Public Shadows WriteOnly Property SelectionMode As SelModeSettings
            Set(value As SelModeSettings)
                Select Case value
                    Case SelModeSettings.flexSelectionByRow : MyBase.SelectionMode = SelectionModeEnum.Row
                    Case SelModeSettings.flexSelectionListBox : MyBase.SelectionMode = SelectionModeEnum.ListBox
                End Select
            End Set
        End Property

        Public Function IsSelected(row As Integer) As Boolean
            Return MyBase.Rows(row).Selected
        End Function

        Public Shadows Sub AutoSize(col1 As Integer, col2 As Integer)
            AutoSizeCols(col1, col2, 8)
        End Sub

        ' ---- designer settings (kept; only RowHeightMin and GridColorFixed affect drawing) ----

        Public Property ColumnInfo As String
        ''' <summary>
        ''' These designer settings, ColumnInfo included, are only stored in this stub and change
        ''' nothing on screen, whereas the ComponentOne control applies them to its columns, styles
        ''' and outline tree.
        ''' </summary>
        Public Property NodeClosedPicture As Image
        Public Property NodeOpenPicture As Image
        Public Property OutlineCol As Integer = -1
        Public Property StyleInfo As String
        Public Property TreeColor As Color = Color.DarkGray
        Public Property VisualStyle As Global.C1.Win.C1FlexGrid.VisualStyle

        Public WriteOnly Property GridColorFixed As Color
            Set(value As Color)
                mGridColorFixed = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property RowHeightMin As Integer
            Set(value As Integer)
                mRowHeightMin = value
                LayoutChanged()
            End Set
        End Property

        Protected Overrides Function GetRowHeight() As Integer
            Return Math.Max(MyBase.GetRowHeight(), mRowHeightMin)
        End Function

        Protected Overrides ReadOnly Property FixedLineColor As Color
            Get
                Return mGridColorFixed
            End Get
        End Property
    End Class

End Namespace

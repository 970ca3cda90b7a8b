' Stand-in for ComponentOne's C1DockingTab and C1DockingTabPage controls, written for AP011 from its callers.
' It is not the real ComponentOne control: a plain TabControl with the few members AP011 uses.

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Office2007
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        ' Every page added, in order, including those whose tab is hidden (TabVisible = False).
        Private ReadOnly mPages As New List(Of C1DockingTabPage)
        Private ReadOnly mPageCollection As C1DockingTabPageCollection

        Public Sub New()
            mPageCollection = New C1DockingTabPageCollection(mPages)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Shadows ReadOnly Property TabPages As C1DockingTabPageCollection
            Get
                Return mPageCollection
            End Get
        End Property

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyleBase As VisualStyle

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p As C1DockingTabPage = TryCast(e.Control, C1DockingTabPage)
            If p IsNot Nothing AndAlso Not mPages.Contains(p) Then mPages.Add(p)
        End Sub
    End Class

    Public Class C1DockingTabPageCollection
        Private ReadOnly mList As List(Of C1DockingTabPage)

        Friend Sub New(list As List(Of C1DockingTabPage))
            mList = list
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As C1DockingTabPage
            Get
                Return mList(index)
            End Get
        End Property
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Public Property CaptionText As String

        ' False takes the tab off the strip; the page stays in C1DockingTab.TabPages.
        Public WriteOnly Property TabVisible As Boolean
            Set(value As Boolean)
                If Not value AndAlso TypeOf Parent Is TabControl Then DirectCast(Parent, TabControl).TabPages.Remove(Me)
            End Set
        End Property
    End Class

End Namespace

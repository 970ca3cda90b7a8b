' Stand-in for ComponentOne's C1DockingTab and C1DockingTabPage controls, written for AP011 from its callers.
' It is not the real ComponentOne control: a plain TabControl with the few members AP011 uses.

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        [Default]
        Classic
        Office2007
        Office2010
    End Enum

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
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

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim p As C1DockingTabPage = TryCast(e.Control, C1DockingTabPage)
            If p IsNot Nothing AndAlso p.TabVisible Then mPages.Remove(p)
        End Sub

        Friend Sub ShowPage(page As C1DockingTabPage, show As Boolean)
            If Not show Then
                MyBase.TabPages.Remove(page)
            ElseIf Not MyBase.TabPages.Contains(page) Then
                Dim at As Integer = 0
                For Each p As C1DockingTabPage In mPages
                    If p Is page Then Exit For
                    If p.TabVisible Then at += 1
                Next
                MyBase.TabPages.Insert(at, page)
            End If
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

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Private mTabVisible As Boolean = True
        Private mOwner As C1DockingTab

        Public Property CaptionText As String

        Public Property TabVisible As Boolean
            Get
                Return mTabVisible
            End Get
            Set(value As Boolean)
                If value = mTabVisible Then Return
                If TypeOf Parent Is C1DockingTab Then mOwner = DirectCast(Parent, C1DockingTab)
                mTabVisible = value
                If mOwner IsNot Nothing Then mOwner.ShowPage(Me, value)
            End Set
        End Property
    End Class

End Namespace

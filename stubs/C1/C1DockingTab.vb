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

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyleBase As VisualStyle
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Public Property CaptionText As String

        ' False takes the tab off the strip.
        Public WriteOnly Property TabVisible As Boolean
            Set(value As Boolean)
                If Not value AndAlso TypeOf Parent Is TabControl Then DirectCast(Parent, TabControl).TabPages.Remove(Me)
            End Set
        End Property
    End Class

End Namespace

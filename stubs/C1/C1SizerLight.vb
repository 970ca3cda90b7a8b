' Stand-in for ComponentOne's C1SizerLight component, written for AP011 from its callers.
' It is not the real ComponentOne component: it keeps its settings and never resizes anything.

Namespace C1.Win.C1Sizer

    Public Class C1SizerLight
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Enabled As Boolean = True
        Public Property ResizeFonts As Boolean = True

        Public Sub SetAutoResize(form As Form, value As Boolean)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

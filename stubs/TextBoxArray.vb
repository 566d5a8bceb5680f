' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray, the VB6 compatibility control
' array, which can't be had here. It holds only what the program calls: the designer's constructor
' and ISupportInitialize, and the default indexer. Nothing adds a text box to it.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class TextBoxArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly boxes As New System.Collections.Generic.List(Of TextBox)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As TextBox
            Get
                Return boxes(index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

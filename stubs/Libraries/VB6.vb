' Stand-in for Microsoft.VisualBasic.Compatibility.VB6, which is not on this machine: only the two
' members SlopeAnaly calls.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        ''' <summary>A real copy of the array, so the caller may reuse its own.</summary>
        Public Function CopyArray(ByVal Src As Object) As Object
            Return CType(Src, Array).Clone()
        End Function
    End Module

    ''' <summary>The designer's control array for menu items; it only takes part in initialisation.</summary>
    Public Class ToolStripMenuItemArray
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

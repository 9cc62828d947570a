' Stand-in for the members of Microsoft.VisualBasic.Compatibility (the VB6 compatibility
' library) that the program calls; that library is not to be had here.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        ''' <summary>The application's folder, without a trailing separator, as VB6's App.Path.</summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>Formats a value with a VB format string, as VB6's Format.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module

    ''' <summary>A VB6 control array of labels, indexed by the number each label was given.</summary>
    Public Class LabelArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Labels As New Dictionary(Of Short, Label)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            m_Labels(Index) = o
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

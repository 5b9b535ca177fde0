' Stand-in for the VB6 compatibility library's control arrays: controls reached by index, with one
' Click event for all of them.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public MustInherit Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly indices As New Dictionary(Of T, Short)

        ''' <summary>
        ''' Only Click is relayed in this stub, while the library's ButtonArray and LabelArray also
        ''' relay other control events, such as MouseDown.
        ''' </summary>
        Public Event Click As EventHandler

        Protected Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            indices(o) = Index
            AddHandler o.Click, AddressOf ControlClick
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            Return indices(o)
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return indices.First(Function(entry) entry.Value = Index).Key
            End Get
        End Property

        Private Sub ControlClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArray(Of Button)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class
End Namespace

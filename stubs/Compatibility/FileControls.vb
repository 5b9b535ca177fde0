' Stand-in for the VB6 compatibility library's folder and drive lists: only the members Lola calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    ''' <summary>
    ''' Lists the subfolders of Path; double-clicking one opens it.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private currentPath As String

        Public Sub New()
            Path = Directory.GetCurrentDirectory()
        End Sub

        ''' <summary>
        ''' Takes "\" as a separator as VB6 does, so "\" alone is the root of the current drive.
        ''' </summary>
        Public Property Path() As String
            Get
                Return currentPath
            End Get
            Set(ByVal value As String)
                currentPath = System.IO.Path.GetFullPath(value.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                Items.Clear()
                For Each folder As String In Directory.GetDirectories(currentPath).OrderBy(Function(name) name)
                    Items.Add(System.IO.Path.GetFileName(folder))
                Next
            End Set
        End Property

        ''' <summary>
        ''' The full path of item Index; -1 gives Path itself.
        ''' </summary>
        Public ReadOnly Property DirList(ByVal Index As Integer) As String
            Get
                If Index = -1 Then Return currentPath
                Return System.IO.Path.Combine(currentPath, CStr(Items(Index)))
            End Get
        End Property

        Public Property DirListIndex() As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 Then Path = DirList(SelectedIndex)
            MyBase.OnDoubleClick(e)
        End Sub
    End Class

    ''' <summary>
    ''' Lists the machine's drives with the current one picked.
    ''' </summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            Items.AddRange(Directory.GetLogicalDrives())
            SelectedItem = System.IO.Path.GetPathRoot(Directory.GetCurrentDirectory())
        End Sub

        Public ReadOnly Property Drive() As String
            Get
                Return Text
            End Get
        End Property
    End Class
End Namespace

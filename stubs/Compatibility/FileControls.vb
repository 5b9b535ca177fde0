' Stand-in for the VB6 compatibility library's folder and drive lists: only the members Lola calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    ''' <summary>
    ''' Lists Path's ancestors down to Path itself, as VB6 does, then its subfolders; double-clicking
    ''' an entry opens it. DirListIndex counts as VB6 does: 0 is the first subfolder, -1 Path itself.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private ReadOnly folders As New List(Of String)
        Private opened As Integer

        Public Sub New()
            Path = Directory.GetCurrentDirectory()
        End Sub

        ''' <summary>
        ''' Takes "\" as a separator as VB6 does, so "\" alone is the root of the current drive.
        ''' </summary>
        Public Property Path() As String
            Get
                Return folders(opened - 1)
            End Get
            Set(ByVal value As String)
                Dim folder As String = System.IO.Path.GetFullPath(value.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                If folder.Length > System.IO.Path.GetPathRoot(folder).Length Then folder = folder.TrimEnd(System.IO.Path.DirectorySeparatorChar)
                folders.Clear()
                While folder IsNot Nothing
                    folders.Insert(0, folder)
                    folder = System.IO.Path.GetDirectoryName(folder)
                End While
                opened = folders.Count
                folders.AddRange(Directory.GetDirectories(Path).OrderBy(Function(name) name))
                Items.Clear()
                For i As Integer = 0 To folders.Count - 1
                    Items.Add(New String(" "c, 2 * Math.Min(i, opened)) & If(i = 0, folders(i), System.IO.Path.GetFileName(folders(i))))
                Next
            End Set
        End Property

        ''' <summary>
        ''' The full path of entry Index: -1 gives Path itself, -2 its parent.
        ''' </summary>
        Public ReadOnly Property DirList(ByVal Index As Integer) As String
            Get
                Return folders(opened + Index)
            End Get
        End Property

        ''' <summary>
        ''' -1 while no entry is picked.
        ''' </summary>
        Public Property DirListIndex() As Integer
            Get
                Return If(SelectedIndex < 0, -1, SelectedIndex - opened)
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = If(value = -1, -1, value + opened)
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 Then Path = DirList(DirListIndex)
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

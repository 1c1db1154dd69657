' OzDirTV: tree view of folders, filled as nodes open, reporting the selected folder.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.OzDirTV

    ''' <summary>
    ''' Arguments of OzDirTreeView.OzDirectoryChanged.
    ''' </summary>
    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs

        ''' <summary>Path of the selected folder.</summary>
        Public ReadOnly Property SelectedDirectory As String
        ''' <summary>True when the selected folder is a link.</summary>
        Public ReadOnly Property DirectoryLink As Boolean
        ''' <summary>Target of the link, or the selected path when it is not a link.</summary>
        Public ReadOnly Property LinkDirectory As String

        ''' <summary>Sets the three values.</summary>
        Public Sub New(ByVal _SelectedDirectory As String, ByVal _DirectoryLink As Boolean, ByVal _LinkDirectory As String)
            SelectedDirectory = _SelectedDirectory
            DirectoryLink = _DirectoryLink
            LinkDirectory = _LinkDirectory
        End Sub
    End Class

    ''' <summary>
    ''' Folder tree with one drive as root. Each node keeps its full path in Tag.
    ''' </summary>
    Public Class OzDirTreeView
        Inherits TreeView

        ''' <summary>Raised when a folder node is selected.</summary>
        Public Event OzDirectoryChanged(ByVal sender As Object, ByVal e As OzDirectoryChangedEventArgs)

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function readlink(ByVal path As String, ByVal buf As Byte(), ByVal bufsiz As IntPtr) As IntPtr
        End Function

        Private _Drive As String

        ''' <summary>Hover support (stored only).</summary>
        Public Property OzEnableHover As Boolean
        ''' <summary>Thumbnail support (stored only).</summary>
        Public Property OzEnableThumb As Boolean
        ''' <summary>Zip support (stored only).</summary>
        Public Property OzEnableZip As Boolean

        ''' <summary>
        ''' Root drive: the first logical drive starting with the given text (ignoring case), else
        ''' the first drive. Setting it rebuilds the tree with that root.
        ''' </summary>
        Public Property OzSelectedDrive As String
            Get
                Return _Drive
            End Get
            Set(ByVal value As String)
                Dim _Drives() As String = Directory.GetLogicalDrives()
                _Drive = _Drives(0)
                For Each _D As String In _Drives
                    If Not String.IsNullOrEmpty(value) AndAlso _D.StartsWith(value, StringComparison.OrdinalIgnoreCase) Then
                        _Drive = _D
                        Exit For
                    End If
                Next
                Nodes.Clear()
                Dim _Root As TreeNode = _NewNode(_Drive, _Drive)
                Nodes.Add(_Root)
                _Fill(_Root)
                _Root.Expand()
            End Set
        End Property

        ''' <summary>
        ''' Path of the selected node. Setting it opens the tree down to that folder and selects it
        ''' (or the deepest folder found on the way).
        ''' </summary>
        Public Property OzSelectedDirectory As String
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return CStr(SelectedNode.Tag)
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) OrElse Nodes.Count = 0 Then Exit Property
                Dim _Node As TreeNode = Nodes(0)
                Dim _RootPath As String = CStr(_Node.Tag)
                If Not value.StartsWith(_RootPath, StringComparison.OrdinalIgnoreCase) Then Exit Property
                Dim _Parts() As String = value.Substring(_RootPath.Length).Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
                For Each _Part As String In _Parts
                    _Fill(_Node)
                    _Node.Expand()
                    Dim _Next As TreeNode = Nothing
                    For Each _Child As TreeNode In _Node.Nodes
                        If String.Equals(_Child.Text, _Part, StringComparison.OrdinalIgnoreCase) Then
                            _Next = _Child
                            Exit For
                        End If
                    Next
                    If _Next Is Nothing Then Exit For
                    _Node = _Next
                Next
                SelectedNode = _Node
                _Node.EnsureVisible()
            End Set
        End Property

        ''' <summary>New node for a folder, with a dummy child so it shows a plus.</summary>
        Private Shared Function _NewNode(ByVal _Text As String, ByVal _Path As String) As TreeNode
            Dim _Node As New TreeNode(_Text)
            _Node.Tag = _Path
            _Node.Nodes.Add(New TreeNode)
            Return _Node
        End Function

        ''' <summary>
        ''' Replaces a node's dummy child with its subfolders (sorted by name); an unreadable folder
        ''' gets no children. A node already filled is left as it is.
        ''' </summary>
        Private Sub _Fill(ByVal _Node As TreeNode)
            If Not (_Node.Nodes.Count = 1 AndAlso _Node.Nodes(0).Tag Is Nothing) Then Exit Sub
            _Node.Nodes.Clear()
            Dim _Dirs() As String
            Try
                _Dirs = Directory.GetDirectories(CStr(_Node.Tag))
            Catch ex As Exception
                Exit Sub
            End Try
            Array.Sort(_Dirs, StringComparer.OrdinalIgnoreCase)
            For Each _Dir As String In _Dirs
                _Node.Nodes.Add(_NewNode(Path.GetFileName(_Dir), _Dir))
            Next
        End Sub

        ''' <summary>Fills a node before it opens.</summary>
        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            _Fill(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        ''' <summary>Raises OzDirectoryChanged for the selected folder, resolving links.</summary>
        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If e.Node Is Nothing OrElse e.Node.Tag Is Nothing Then Exit Sub
            Dim _Path As String = CStr(e.Node.Tag)
            Dim _Target As String = _Path
            Dim _Link As Boolean = False
            If (New DirectoryInfo(_Path).Attributes And FileAttributes.ReparsePoint) <> 0 Then
                Dim _Buf(4095) As Byte
                Dim _Len As Integer = readlink(_Path, _Buf, New IntPtr(_Buf.Length)).ToInt32
                If _Len > 0 Then
                    _Link = True
                    _Target = System.Text.Encoding.UTF8.GetString(_Buf, 0, _Len)
                    If Not Path.IsPathRooted(_Target) Then
                        _Target = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(_Path), _Target))
                    End If
                End If
            End If
            RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs(_Path, _Link, _Target))
        End Sub

    End Class

End Namespace

' Stand-in for the maker's folder tree library OzDirTV, which can't be had here.
' A TreeView of this machine's folders, read as each node is expanded.
Namespace OzDirTV

    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class OzDirTreeView
        Inherits TreeView

        Public Event OzDirectoryChanged(ByVal sender As Object, ByVal e As OzDirectoryChangedEventArgs)

        Public Property OzEnableHover As Boolean
        Public Property OzEnableThumb As Boolean
        Public Property OzEnableZip As Boolean

        Private _Drive As String

        ''' <summary>
        ''' The root of the tree: that drive, or the file system's root where there is no such drive.
        ''' </summary>
        Public Property OzSelectedDrive As String
            Get
                Return _Drive
            End Get
            Set(ByVal value As String)
                _Drive = value
                Dim Root As String = value & ":" & IO.Path.DirectorySeparatorChar
                If Not IO.Directory.Exists(Root) Then Root = IO.Path.GetPathRoot(Environment.CurrentDirectory)
                Nodes.Clear()
                Nodes.Add(_NewNode(Root, Root))
            End Set
        End Property

        Public Property OzSelectedDirectory As String
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return CStr(SelectedNode.Tag)
            End Get
            Set(ByVal value As String)
                Dim Found As TreeNode = Nothing
                If value <> "" AndAlso Nodes.Count > 0 Then
                    Found = Nodes(0)
                    Dim Rest As String = IO.Path.GetFullPath(value).Substring(CStr(Found.Tag).Length)
                    For Each Part As String In Rest.Split(New Char() {IO.Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                        Found.Expand()
                        Found = Found.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(Child) Child.Text = Part)
                        If Found Is Nothing Then Exit For
                    Next
                End If
                SelectedNode = Found
            End Set
        End Property

        Private Function _NewNode(ByVal Name As String, ByVal FullPath As String) As TreeNode
            Dim Node As New TreeNode(Name)
            Node.Tag = FullPath
            ' A placeholder child gives the node its plus sign until its folders are read.
            Node.Nodes.Add("")
            Return Node
        End Function

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then
                e.Node.Nodes.Clear()
                Try
                    Dim SubDirs() As String = IO.Directory.GetDirectories(CStr(e.Node.Tag))
                    Array.Sort(SubDirs, StringComparer.OrdinalIgnoreCase)
                    For Each SubDir As String In SubDirs
                        e.Node.Nodes.Add(_NewNode(IO.Path.GetFileName(SubDir), SubDir))
                    Next
                Catch ex As UnauthorizedAccessException
                Catch ex As IO.IOException
                End Try
            End If
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs)
        End Sub
    End Class

End Namespace

' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library): DriveListBox,
' DirListBox, FileListBox, Support.FromPixelsX/FromPixelsY and ScaleMode, with the members the studio
' uses. It is a stand-in written for this project, not the library. The lists are real: drives are
' DriveInfo.GetDrives() names (e.g. "/"), folders and files are read from Path.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Friend Module ListHelp
        ' Backslash paths the studio builds become the host's form; relative parts are resolved.
        Friend Function Full(p As String) As String
            If System.IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
            p = System.IO.Path.GetFullPath(p)
            If p.Length > 1 Then p = p.TrimEnd(System.IO.Path.DirectorySeparatorChar)
            Return p
        End Function

        ' Refills a list, keeping the selected name selected when it is still there.
        Friend Sub Fill(lb As ListBox, names As List(Of String), Optional first As String = Nothing)
            Dim sel = lb.SelectedItem
            names.Sort(StringComparer.OrdinalIgnoreCase)
            If first IsNot Nothing Then names.Insert(0, first)
            lb.BeginUpdate()
            lb.Items.Clear()
            lb.Items.AddRange(names.ToArray())
            If sel IsNot Nothing Then lb.SelectedIndex = lb.Items.IndexOf(sel)
            lb.EndUpdate()
        End Sub

        ' The names of the entries that are not hidden.
        Friend Function Names(items As FileSystemInfo()) As List(Of String)
            Dim l As New List(Of String)
            For Each i In items
                If (i.Attributes And FileAttributes.Hidden) = 0 Then l.Add(i.Name)
            Next
            Return l
        End Function
    End Module

    ''' <summary>The drives, as a drop-down list; Drive is the selected one.</summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            ListDrives(Environment.CurrentDirectory)
        End Sub

        Private listing As Boolean

        Private Sub ListDrives(keep As String)
            listing = True
            Items.Clear()
            For Each d In DriveInfo.GetDrives()
                Items.Add(d.Name)
            Next
            SelectedIndex = IndexOfDrive(keep)
            listing = False
        End Sub

        ' The drive holding path p: the longest drive name that p starts with.
        Private Function IndexOfDrive(p As String) As Integer
            Dim sep = System.IO.Path.DirectorySeparatorChar, best = -1, bestLen = -1
            If String.IsNullOrEmpty(p) Then Return -1
            p = Full(p)
            For i = 0 To Items.Count - 1
                Dim n = CStr(Items(i)).TrimEnd(sep)
                If (String.Equals(p, n, StringComparison.OrdinalIgnoreCase) OrElse p.StartsWith(n & sep, StringComparison.OrdinalIgnoreCase)) AndAlso n.Length > bestLen Then
                    best = i : bestLen = n.Length
                End If
            Next
            Return best
        End Function

        ''' <summary>The selected drive's name; set with a drive or any path on it. SelectedIndexChanged
        ''' is raised only when the drive changes.</summary>
        Public Property Drive As String
            Get
                Return If(SelectedIndex < 0, "", CStr(SelectedItem))
            End Get
            Set(value As String)
                Dim i = IndexOfDrive(value)
                If i < 0 Then Throw New IOException("Device unavailable: " & value)
                If i <> SelectedIndex Then SelectedIndex = i
            End Set
        End Property

        ''' <summary>Lists the drives again.</summary>
        Public Overrides Sub Refresh()
            If Not listing Then ListDrives(Drive)
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not listing Then MyBase.OnSelectedIndexChanged(e)
        End Sub
    End Class

    ''' <summary>The folders in Path (with ".." above them); double-click opens one. Change is raised
    ''' when Path changes.</summary>
    Public Class DirListBox
        Inherits ListBox

        Private _path As String = Full(Environment.CurrentDirectory)
        Private listing As Boolean
        Public Event Change As EventHandler

        Public Sub New()
            ListFolders()
        End Sub

        Public Property Path As String
            Get
                Return _path
            End Get
            Set(value As String)
                Dim p = Full(value)
                If Not Directory.Exists(p) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                If p = _path Then Return
                _path = p
                listing = True : Items.Clear() : listing = False
                ListFolders()
                RaiseEvent Change(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ListFolders()
            listing = True
            Fill(Me, Names(New DirectoryInfo(_path).GetDirectories()), If(System.IO.Path.GetDirectoryName(_path) Is Nothing, Nothing, ".."))
            listing = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not listing Then MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            If SelectedIndex >= 0 Then Path = System.IO.Path.Combine(_path, CStr(SelectedItem))
            MyBase.OnDoubleClick(e)
        End Sub

        ''' <summary>Reads the folders again.</summary>
        Public Overrides Sub Refresh()
            If Not listing Then ListFolders()
            MyBase.Refresh()
        End Sub
    End Class

    ''' <summary>The files in Path matching Pattern (e.g. "*.jpg;*.png", case ignored); FileName is the
    ''' selected one.</summary>
    Public Class FileListBox
        Inherits ListBox

        Private _path As String = Full(Environment.CurrentDirectory)
        Private _pattern As String = "*.*"
        Private listing As Boolean

        Public Sub New()
            ListFiles()
        End Sub

        Public Property Path As String
            Get
                Return _path
            End Get
            Set(value As String)
                Dim p = Full(value)
                If Not Directory.Exists(p) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                If p = _path Then Return
                _path = p
                listing = True : Items.Clear() : listing = False
                ListFiles()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return _pattern
            End Get
            Set(value As String)
                _pattern = value
                ListFiles()
            End Set
        End Property

        ''' <summary>The selected file's name ("" when none). Set to a folder it sets Path; to a path and
        ''' name it sets Path and selects the name; a name with * or ? sets Pattern.</summary>
        Public Property FileName As String
            Get
                Return If(SelectedIndex < 0, "", CStr(SelectedItem))
            End Get
            Set(value As String)
                Dim p = value
                If System.IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
                If Directory.Exists(p) Then Path = p : Return
                Dim dir = System.IO.Path.GetDirectoryName(p)
                If Not String.IsNullOrEmpty(dir) Then Path = dir
                p = System.IO.Path.GetFileName(p)
                If p.IndexOfAny({"*"c, "?"c}) >= 0 Then Pattern = p Else SelectedIndex = Items.IndexOf(p)
            End Set
        End Property

        Private Sub ListFiles()
            Dim l As New List(Of String)
            For Each n In Names(New DirectoryInfo(_path).GetFiles())
                For Each s In _pattern.Split(";"c)
                    s = s.Trim()
                    If s = "*.*" OrElse CompilerServices.LikeOperator.LikeString(n, s, CompareMethod.Text) Then l.Add(n) : Exit For
                Next
            Next
            listing = True
            Fill(Me, l)
            listing = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not listing Then MyBase.OnSelectedIndexChanged(e)
        End Sub

        ''' <summary>Reads the files again.</summary>
        Public Overrides Sub Refresh()
            If Not listing Then ListFiles()
            MyBase.Refresh()
        End Sub
    End Class

    Public Enum ScaleMode
        Points
    End Enum

    ''' <summary>Unit conversion from screen pixels.</summary>
    <HideModuleName>
    Public Module Support
        Public Function FromPixelsX(x As Double, toScale As ScaleMode) As Double
            Using g = Graphics.FromHwnd(IntPtr.Zero)
                Return x * 72 / g.DpiX
            End Using
        End Function

        Public Function FromPixelsY(y As Double, toScale As ScaleMode) As Double
            Using g = Graphics.FromHwnd(IntPtr.Zero)
                Return y * 72 / g.DpiY
            End Using
        End Function
    End Module

End Namespace

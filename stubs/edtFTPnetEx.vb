' Stand-in for the edtFTPnetEx FTP library (EnterpriseDT.Net.Ftp); it is not that library.
' It does the real transfers through the framework's FtpWebRequest (System.Net). Each connection
' runs its queued Begin* steps in order, one after another; a failing step calls its callback, then
' raises Error, and the queue goes on. Events are raised on the thread that created the connection (its
' SynchronizationContext, or ParentControl), so a UI thread must pump messages to receive them.
Namespace EnterpriseDT.Net.Ftp

    Public Enum FTPConnectMode
        ACTIVE
        PASV
    End Enum

    Public Class FTPConnectionEventArgs
        Inherits EventArgs
    End Class

    Public Class FTPErrorEventArgs
        Inherits FTPConnectionEventArgs
    End Class

    Public Class FTPFileTransferEventArgs
        Inherits FTPConnectionEventArgs
    End Class

    Public Class BytesTransferredEventArgs
        Inherits FTPConnectionEventArgs
        Public ReadOnly RemoteFile As String
        Public ReadOnly ByteCount As Long
        Public Sub New(remoteFile As String, byteCount As Long)
            Me.RemoteFile = remoteFile
            Me.ByteCount = byteCount
        End Sub
    End Class

    Public Class FTPConnection
        Inherits System.ComponentModel.Component

        Public LicenseOwner, LicenseKey, ServerAddress, UserName, Password, ServerDirectory As String
        Public ServerPort As Integer = 21
        Public ConnectMode As FTPConnectMode = FTPConnectMode.PASV
        ''' <summary>
        ''' KeepAliveTransfer, StrictReturnCodes, UseGuiThreadIfAvailable and
        ''' CloseStreamsAfterTransfer are only kept here and change nothing. Events go to
        ''' ParentControl or the creating thread whatever UseGuiThreadIfAvailable holds, whereas in
        ''' the library that flag decides whether events are raised on the GUI thread.
        ''' </summary>
        Public KeepAliveTransfer, StrictReturnCodes, UseGuiThreadIfAvailable, CloseStreamsAfterTransfer, MultiTransferSleepEnabled As Boolean
        Public EventsEnabled As Boolean = True
        Public TransferNotifyInterval As Integer = 4096
        Public TransferBufferSize As Integer = 4096
        Public MultiTransferSleepTime As Integer
        Public MultiTransferCountBeforeSleep As Integer = 10
        Public Timeout As Integer
        Public ParentControl As Control

        Public Event [Error] As EventHandler(Of FTPErrorEventArgs)
        Public Event Closed As EventHandler(Of FTPConnectionEventArgs)
        Public Event BytesTransferred As EventHandler(Of BytesTransferredEventArgs)

        Private ReadOnly ctx As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Private tail As Threading.Tasks.Task = Threading.Tasks.Task.FromResult(0)
        Private connected As Boolean
        Private cwd As String = ""

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Private Class AsyncResult
            Implements IAsyncResult
            Public Result As Object, Failure As Exception, Done As New Threading.ManualResetEvent(False)
            Private ReadOnly state As Object
            Public Sub New(state As Object)
                Me.state = state
            End Sub
            Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState
                Get
                    Return state
                End Get
            End Property
            Public ReadOnly Property AsyncWaitHandle As Threading.WaitHandle Implements IAsyncResult.AsyncWaitHandle
                Get
                    Return Done
                End Get
            End Property
            Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
                Get
                    Return False
                End Get
            End Property
            Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
                Get
                    Return Done.WaitOne(0)
                End Get
            End Property
        End Class

        ' Raises an event on the creating thread (or ParentControl's), or here when there is none.
        Private Sub Raise(a As Action)
            If Not EventsEnabled Then Return
            If ParentControl IsNot Nothing AndAlso ParentControl.IsHandleCreated Then
                ParentControl.BeginInvoke(a)
            ElseIf ctx IsNot Nothing Then
                ctx.Post(Sub(o) a(), Nothing)
            Else
                a()
            End If
        End Sub

        Private Function Enqueue(work As Func(Of Object), callback As AsyncCallback, state As Object) As IAsyncResult
            Dim ar As New AsyncResult(state)
            SyncLock Me
                tail = tail.ContinueWith(Sub(t)
                                             Try
                                                 ar.Result = work()
                                             Catch ex As Exception
                                                 ar.Failure = ex
                                             End Try
                                             ar.Done.Set()
                                             Try
                                                 If callback IsNot Nothing Then callback(ar)
                                             Catch
                                             End Try
                                             If ar.Failure IsNot Nothing Then Raise(Sub() RaiseEvent Error(Me, New FTPErrorEventArgs()))
                                         End Sub, Threading.Tasks.TaskScheduler.Default)
            End SyncLock
            Return ar
        End Function

        Private Function Finish(ar As IAsyncResult) As Object
            Dim r = CType(ar, AsyncResult)
            r.Done.WaitOne()
            If r.Failure IsNot Nothing Then Throw r.Failure
            Return r.Result
        End Function

        ' The remote path of name, resolved against the current directory ("/x" from the login folder).
        Private Function Resolve(name As String) As String
            Dim parts As New List(Of String)
            If Not name.StartsWith("/") Then parts.AddRange(cwd.Split("/"c))
            For Each p In name.Replace("\", "/").Split("/"c)
                If p = ".." Then
                    If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
                ElseIf p <> "" And p <> "." Then
                    parts.Add(p)
                End If
            Next
            parts.RemoveAll(Function(s) s = "")
            Return String.Join("/", parts)
        End Function

        Private Function Request(path As String, method As String) As System.Net.FtpWebRequest
            If Not connected Then Throw New InvalidOperationException("Not connected")
            Return NewRequest(path, method)
        End Function

        Private Function NewRequest(path As String, method As String) As System.Net.FtpWebRequest
            ' Each step builds its own FtpWebRequest with KeepAlive off, so every command logs in
            ' again on a new control connection. The library instead keeps one logged-in control
            ' connection open from connect to close.
            Dim r = CType(System.Net.WebRequest.Create("ftp://" & ServerAddress & ":" & ServerPort & "/" & path), System.Net.FtpWebRequest)
            r.Method = method
            r.Credentials = New System.Net.NetworkCredential(UserName, Password)
            r.UsePassive = ConnectMode = FTPConnectMode.PASV
            r.KeepAlive = False
            r.UseBinary = True
            If Timeout > 0 Then r.Timeout = Timeout
            Return r
        End Function

        Private Function Run(r As System.Net.FtpWebRequest) As String
            Using resp = r.GetResponse(), rd As New StreamReader(resp.GetResponseStream())
                Return rd.ReadToEnd()
            End Using
        End Function

        Private Function List(path As String) As List(Of String)
            Dim names As New List(Of String)
            For Each l In Run(Request(If(path = "", "", path & "/"), System.Net.WebRequestMethods.Ftp.ListDirectory)).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                names.Add(l.Substring(l.LastIndexOf("/"c) + 1))
            Next
            Return names
        End Function

        ' Lists the folder first, so a wrong login or a missing folder fails here.
        Private Function ChangeTo(path As String) As String
            List(path)
            cwd = path
            Return "/" & cwd
        End Function

        Public Function BeginConnect(callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               cwd = ""
                               ' Connecting here only sets a flag after a listing shows that the
                               ' login and start folder work. No session stays open between steps,
                               ' unlike the library's connect, which opens the session later steps
                               ' use.
                               connected = True
                               Try
                                   If String.IsNullOrEmpty(ServerDirectory) Then List("") Else ChangeTo(Resolve(ServerDirectory))
                               Catch
                                   connected = False
                                   Throw
                               End Try
                               Return True
                           End Function, callback, state)
        End Function

        Public Sub EndConnect(ar As IAsyncResult)
            Finish(ar)
        End Sub

        ''' <summary>
        ''' Close only clears the flag and raises Closed. Because no control connection is held,
        ''' nothing is sent to the server, unlike the library, which ends its open session.
        ''' </summary>
        Public Sub Close()
            connected = False
            Raise(Sub() RaiseEvent Closed(Me, New FTPConnectionEventArgs()))
        End Sub

        Public Function BeginClose(callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               Close()
                               Return True
                           End Function, callback, state)
        End Function

        Public Sub EndClose(ar As IAsyncResult)
            Finish(ar)
        End Sub

        Public Function BeginChangeWorkingDirectory(dir As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function() ChangeTo(Resolve(dir)), callback, state)
        End Function

        Public Function EndChangeWorkingDirectory(ar As IAsyncResult) As String
            Return Finish(ar)
        End Function

        Public Function BeginChangeWorkingDirectoryUp(callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function() ChangeTo(Resolve("..")), callback, state)
        End Function

        Public Function EndChangeWorkingDirectoryUp(ar As IAsyncResult) As String
            Return Finish(ar)
        End Function

        Public Function BeginCreateDirectory(dir As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function() Run(Request(Resolve(dir), System.Net.WebRequestMethods.Ftp.MakeDirectory)), callback, state)
        End Function

        Public Sub EndCreateDirectory(ar As IAsyncResult)
            Finish(ar)
        End Sub

        Public Function BeginDeleteDirectory(dir As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function() Run(Request(Resolve(dir), System.Net.WebRequestMethods.Ftp.RemoveDirectory)), callback, state)
        End Function

        Public Sub EndDeleteDirectory(ar As IAsyncResult)
            Finish(ar)
        End Sub

        Private Sub DeleteTree(path As String)
            For Each n In List(path)
                Try
                    Run(Request(path & "/" & n, System.Net.WebRequestMethods.Ftp.DeleteFile))
                Catch ex As System.Net.WebException
                    DeleteTree(path & "/" & n)
                End Try
            Next
            Run(Request(path, System.Net.WebRequestMethods.Ftp.RemoveDirectory))
        End Sub

        Public Function BeginDeleteDirectoryTree(dir As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               DeleteTree(Resolve(dir))
                               Return True
                           End Function, callback, state)
        End Function

        Public Sub EndDeleteDirectoryTree(ar As IAsyncResult)
            Finish(ar)
        End Sub

        Public Function BeginDeleteFile(remoteFile As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               Run(Request(Resolve(remoteFile), System.Net.WebRequestMethods.Ftp.DeleteFile))
                               Return True
                           End Function, callback, state)
        End Function

        Public Function EndDeleteFile(ar As IAsyncResult) As Boolean
            Return Finish(ar)
        End Function

        Public Function EndExists(ar As IAsyncResult) As Boolean
            Return Finish(ar)
        End Function

        ' Pauses MultiTransferSleepTime seconds after every MultiTransferCountBeforeSleep files.
        Private Sub PauseAfter(count As Integer)
            If MultiTransferSleepEnabled And MultiTransferCountBeforeSleep > 0 AndAlso count Mod MultiTransferCountBeforeSleep = 0 Then Threading.Thread.Sleep(MultiTransferSleepTime * 1000)
        End Sub

        ' Deletes the files of the current folder whose names match the wildcard; folders are left.
        Public Function BeginDeleteMultipleFiles(wildcard As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               Dim count = 0
                               For Each n In List(cwd)
                                   If LCase(n) Like LCase(wildcard) Then
                                       Try
                                           Run(Request(Resolve(n), System.Net.WebRequestMethods.Ftp.DeleteFile))
                                           count += 1
                                           PauseAfter(count)
                                       Catch ex As System.Net.WebException
                                       End Try
                                   End If
                               Next
                               Return count
                           End Function, callback, state)
        End Function

        Public Function EndDeleteMultipleFiles(ar As IAsyncResult) As Integer
            Return Finish(ar)
        End Function

        Private Function Upload(localPath As String, remoteFile As String) As Long
            Dim r = Request(Resolve(remoteFile), System.Net.WebRequestMethods.Ftp.UploadFile)
            Dim total As Long = 0, notified As Long = 0
            Using src = File.OpenRead(localPath), dst = r.GetRequestStream()
                Dim buf(Math.Max(TransferBufferSize, 512) - 1) As Byte
                Dim n = src.Read(buf, 0, buf.Length)
                While n > 0
                    dst.Write(buf, 0, n)
                    total += n
                    If total - notified >= TransferNotifyInterval Then
                        notified = total
                        Dim c = total
                        Raise(Sub() RaiseEvent BytesTransferred(Me, New BytesTransferredEventArgs(remoteFile, c)))
                    End If
                    n = src.Read(buf, 0, buf.Length)
                End While
            End Using
            r.GetResponse().Close()
            If notified <> total Then Raise(Sub() RaiseEvent BytesTransferred(Me, New BytesTransferredEventArgs(remoteFile, total)))
            Return total
        End Function

        Public Function BeginUploadFile(localPath As String, remoteFile As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function() Upload(localPath, remoteFile), callback, state)
        End Function

        Public Function EndUploadFile(ar As IAsyncResult) As Long
            Return Finish(ar)
        End Function

        ' Uploads the files of a local folder that match the wildcard into the current folder.
        Public Function BeginUploadMultiple(localDirectory As String, wildcard As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               Dim count = 0
                               For Each f In Directory.GetFiles(localDirectory, wildcard)
                                   Upload(f, Path.GetFileName(f))
                                   count += 1
                                   PauseAfter(count)
                               Next
                               Return count
                           End Function, callback, state)
        End Function

        Public Function EndUploadMultiple(ar As IAsyncResult) As Integer
            Return Finish(ar)
        End Function

        Public Function BeginDownloadFile(localPath As String, remoteFile As String, callback As AsyncCallback, state As Object) As IAsyncResult
            Return Enqueue(Function()
                               Using resp = Request(Resolve(remoteFile), System.Net.WebRequestMethods.Ftp.DownloadFile).GetResponse(), src = resp.GetResponseStream(), dst = File.Create(localPath)
                                   src.CopyTo(dst)
                                   Return dst.Length
                               End Using
                           End Function, callback, state)
        End Function

        Public Function EndDownloadFile(ar As IAsyncResult) As Long
            Return Finish(ar)
        End Function
    End Class

    Public Class ExFTPConnection
        Inherits FTPConnection
    End Class

End Namespace

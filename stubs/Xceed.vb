' Stand-in for the Xceed FTP, Zip and FileSystem libraries, which no registry serves: an FTP client
' over a socket and ZIP writing over System.IO.Compression, with only the members the program calls.
' Licenser.LicenseKey only holds the key the program sets; nothing checks it.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Xceed.Ftp

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Class FtpAbortException
        Inherits Exception

        Public Sub New()
            MyBase.New("The transfer was aborted.")
        End Sub
    End Class

    Public Enum MultipleFileTransferErrorAction
        Abort
        Skip
    End Enum

    Public Class CommandSentEventArgs
        Inherits EventArgs

        Public Sub New(ByVal command As String)
            Me.Command = command
        End Sub

        ''' <summary>The command line as sent, e.g. "RETR index.html".</summary>
        Public ReadOnly Property Command As String
    End Class

    Public Class ReplyReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class TransferringFileEventArgs
        Inherits EventArgs

        Public Sub New(ByVal remoteFilename As String, ByVal localFilename As String)
            Me.RemoteFilename = remoteFilename
            Me.LocalFilename = localFilename
        End Sub

        Public ReadOnly Property RemoteFilename As String
        Public ReadOnly Property LocalFilename As String
    End Class

    Public Class MultipleFileTransferErrorEventArgs
        Inherits EventArgs

        Public Sub New(ByVal remoteItemName As String, ByVal exception As Exception)
            Me.RemoteItemName = remoteItemName
            Me.Exception = exception
        End Sub

        Public ReadOnly Property RemoteItemName As String
        Public ReadOnly Property Exception As Exception
        ''' <summary>Abort (the default) ends the transfer with the exception; Skip goes on with the next file.</summary>
        Public Property Action As MultipleFileTransferErrorAction
    End Class

    Public Class FileTransferStatusEventArgs
        Inherits EventArgs

        Public Sub New(ByVal remoteFilename As String, ByVal bytesTransferred As Long, ByVal bytesTotal As Long, ByVal allBytesTransferred As Long, ByVal allBytesTotal As Long, ByVal filesTransferred As Integer, ByVal filesTotal As Integer, ByVal bytesPerSecond As Long)
            Me.RemoteFilename = remoteFilename
            Me.BytesTransferred = bytesTransferred
            Me.BytesTotal = bytesTotal
            Me.AllBytesTransferred = allBytesTransferred
            Me.AllBytesTotal = allBytesTotal
            Me.FilesTransferred = filesTransferred
            Me.FilesTotal = filesTotal
            Me.BytesPerSecond = bytesPerSecond
        End Sub

        Public ReadOnly Property RemoteFilename As String
        Public ReadOnly Property BytesTransferred As Long
        Public ReadOnly Property BytesTotal As Long
        Public ReadOnly Property AllBytesTransferred As Long
        Public ReadOnly Property AllBytesTotal As Long
        ''' <summary>The files received so far, counting the one being received.</summary>
        Public ReadOnly Property FilesTransferred As Integer
        Public ReadOnly Property FilesTotal As Integer
        Public ReadOnly Property BytesPerSecond As Long

        Public ReadOnly Property BytesPercent As Integer
            Get
                Return Percent(BytesTransferred, BytesTotal)
            End Get
        End Property

        Public ReadOnly Property AllBytesPercent As Integer
            Get
                Return Percent(AllBytesTransferred, AllBytesTotal)
            End Get
        End Property

        Private Shared Function Percent(ByVal part As Long, ByVal whole As Long) As Integer
            Return If(whole = 0, 100, CInt(part * 100 \ whole))
        End Function
    End Class

    ''' <summary>
    ''' An FTP client on port 21. Each Begin... runs on a worker thread and its End... rethrows the
    ''' failure; events and callbacks reach the form through SynchronizingObject.
    ''' </summary>
    Public Class AsyncFtpClient

        ''' <summary>
        ''' Only Unix-style LIST lines match this pattern: type letter, four fields, size, three
        ''' date fields, then the name. ListFiles skips any other line, so files listed in another
        ''' format, such as the MS-DOS style, are never received, whereas the Xceed client parses
        ''' more than one listing format.
        ''' </summary>
        Private Shared ReadOnly ListingLine As New Regex("^(\S)\S*\s+\S+\s+\S+\s+\S+\s+(\d+)\s+\S+\s+\S+\s+\S+\s(.+)$")
        Private Shared ReadOnly PassiveAddress As New Regex("(\d+),(\d+),(\d+),(\d+),(\d+),(\d+)")

        Private control As TcpClient
        Private reader As StreamReader
        Private writer As StreamWriter
        Private dataStream As Stream
        Private aborting As Boolean
        Private ReadOnly transferDone As New ManualResetEvent(True)

        Public Event CommandSent(ByVal sender As Object, ByVal e As CommandSentEventArgs)
        Public Event ReplyReceived(ByVal sender As Object, ByVal e As ReplyReceivedEventArgs)
        Public Event ReceivingFile(ByVal sender As Object, ByVal e As TransferringFileEventArgs)
        Public Event FileTransferStatus(ByVal sender As Object, ByVal e As FileTransferStatusEventArgs)
        Public Event MultipleFileTransferError(ByVal sender As Object, ByVal e As MultipleFileTransferErrorEventArgs)

        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property TraceWriter As TextWriter

        Public ReadOnly Property Connected As Boolean
            Get
                Return control IsNot Nothing AndAlso control.Connected
            End Get
        End Property

#Region "Begin and End"
        Private Class AsyncResult
            Implements IAsyncResult

            Friend Failure As Exception
            Private ReadOnly done As New ManualResetEvent(False)

            Public Sub New(ByVal state As Object)
                AsyncState = state
            End Sub

            Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState

            Public ReadOnly Property AsyncWaitHandle As WaitHandle Implements IAsyncResult.AsyncWaitHandle
                Get
                    Return done
                End Get
            End Property

            Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
                Get
                    Return False
                End Get
            End Property

            Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
                Get
                    Return done.WaitOne(0)
                End Get
            End Property
        End Class

        Private Function Begin(ByVal work As Action, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            Dim result As New AsyncResult(state)
            ThreadPool.QueueUserWorkItem(
                Sub()
                    Try
                        work()
                    Catch ex As Exception
                        result.Failure = ex
                    End Try
                    CType(result.AsyncWaitHandle, ManualResetEvent).Set()
                    If callback Is Nothing Then Return
                    If SynchronizingObject IsNot Nothing Then
                        SynchronizingObject.BeginInvoke(callback, New Object() {result})
                    Else
                        callback(result)
                    End If
                End Sub)
            Return result
        End Function

        Private Shared Sub [End](ByVal asyncResult As IAsyncResult)
            asyncResult.AsyncWaitHandle.WaitOne()
            Dim failure As Exception = CType(asyncResult, AsyncResult).Failure
            If failure IsNot Nothing Then Throw failure
        End Sub

        ''' <summary>Runs an event handler on the SynchronizingObject's thread and waits for it.</summary>
        Private Sub Raise(ByVal handler As Action)
            If SynchronizingObject IsNot Nothing AndAlso SynchronizingObject.InvokeRequired Then
                SynchronizingObject.Invoke(handler, Nothing)
            Else
                handler()
            End If
        End Sub

        Public Function BeginConnect(ByVal hostName As String, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            Return Begin(Sub() Connect(hostName), callback, state)
        End Function

        Public Sub EndConnect(ByVal asyncResult As IAsyncResult)
            [End](asyncResult)
        End Sub

        Public Function BeginLogin(ByVal userName As String, ByVal password As String, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            Return Begin(Sub() Login(userName, password), callback, state)
        End Function

        Public Sub EndLogin(ByVal asyncResult As IAsyncResult)
            [End](asyncResult)
        End Sub

        Public Function BeginReceiveMultipleFiles(ByVal remoteFileMask As String, ByVal localFolder As String, ByVal overwrite As Boolean, ByVal recursive As Boolean, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            aborting = False
            transferDone.Reset()
            Return Begin(Sub() ReceiveMultipleFiles(remoteFileMask, localFolder, overwrite, recursive), callback, state)
        End Function

        Public Sub EndReceiveMultipleFiles(ByVal asyncResult As IAsyncResult)
            [End](asyncResult)
        End Sub

        Public Function BeginDisconnect(ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            Return Begin(AddressOf Disconnect, callback, state)
        End Function

        Public Sub EndDisconnect(ByVal asyncResult As IAsyncResult)
            [End](asyncResult)
        End Sub

        ''' <summary>Stops the running transfer, which then ends in FtpAbortException; completes once it has stopped.</summary>
        Public Function BeginAbort(ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            aborting = True
            Dim data As Stream = dataStream
            If data IsNot Nothing Then data.Close()
            Return Begin(Sub() transferDone.WaitOne(), callback, state)
        End Function

        Public Sub EndAbort(ByVal asyncResult As IAsyncResult)
            [End](asyncResult)
        End Sub
#End Region

#Region "Protocol"
        Private Sub Trace(ByVal line As String)
            If TraceWriter IsNot Nothing Then TraceWriter.WriteLine(line)
        End Sub

        Private Sub Send(ByVal command As String)
            writer.Write(command & vbCrLf)
            writer.Flush()
            Trace("> " & command)
            Raise(Sub() RaiseEvent CommandSent(Me, New CommandSentEventArgs(command)))
        End Sub

        ''' <summary>Reads one reply, all lines of a multi-line one, and returns its last line.</summary>
        Private Function ReadReply() As String
            Dim line As String = ReadReplyLine()
            If line.Length > 3 AndAlso line(3) = "-"c Then
                Dim last As String = line.Substring(0, 3) & " "
                Do
                    line = ReadReplyLine()
                Loop Until line.StartsWith(last)
            End If
            Raise(Sub() RaiseEvent ReplyReceived(Me, New ReplyReceivedEventArgs))
            Return line
        End Function

        Private Function ReadReplyLine() As String
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Throw New IOException("The server closed the connection.")
            Trace("< " & line)
            Return line
        End Function

        ''' <summary>Sends a command and returns its reply, throwing on a 4xx or 5xx reply.</summary>
        Private Function Command(ByVal line As String) As String
            Send(line)
            Return Check(ReadReply())
        End Function

        Private Shared Function Check(ByVal reply As String) As String
            If reply.StartsWith("4") OrElse reply.StartsWith("5") Then Throw New IOException(reply)
            Return reply
        End Function

        Private Sub Connect(ByVal hostName As String)
            control = New TcpClient(hostName, 21)
            reader = New StreamReader(control.GetStream(), Encoding.UTF8)
            writer = New StreamWriter(control.GetStream(), New UTF8Encoding(False))
            Check(ReadReply())
        End Sub

        Private Sub Login(ByVal userName As String, ByVal password As String)
            If Command("USER " & userName).StartsWith("331") Then Command("PASS " & password)
            Command("TYPE I")
        End Sub

        Public Sub ChangeCurrentFolder(ByVal folderName As String)
            Command("CWD " & folderName)
        End Sub

        Private Sub Disconnect()
            Try
                Send("QUIT")
                ReadReply()
            Finally
                control.Close()
                control = Nothing
            End Try
        End Sub

        ''' <summary>Opens a passive data connection and sends the command that uses it.</summary>
        Private Function OpenData(ByVal line As String) As Stream
            Dim address As Match = PassiveAddress.Match(Command("PASV"))
            Dim g As GroupCollection = address.Groups
            Dim data As New TcpClient(String.Join(".", g(1).Value, g(2).Value, g(3).Value, g(4).Value), CInt(g(5).Value) * 256 + CInt(g(6).Value))
            dataStream = data.GetStream()
            Command(line)
            If aborting Then dataStream.Close()
            Return dataStream
        End Function

        ''' <summary>Lists a folder (relative to the current one) and adds its files, and with recursive those of its sub-folders, to files.</summary>
        Private Sub ListFiles(ByVal folder As String, ByVal fileMask As String, ByVal recursive As Boolean, ByVal files As List(Of KeyValuePair(Of String, Long)))
            Dim lines As New List(Of String)
            Using listing As New StreamReader(OpenData(If(folder = "", "LIST", "LIST " & folder)), Encoding.UTF8)
                Dim line As String = listing.ReadLine()
                While line IsNot Nothing
                    lines.Add(line)
                    line = listing.ReadLine()
                End While
            End Using
            Check(ReadReply())
            For Each line As String In lines
                Dim entry As Match = ListingLine.Match(line)
                If Not entry.Success Then Continue For
                Dim kind As String = entry.Groups(1).Value
                Dim name As String = entry.Groups(3).Value
                If kind = "l" Then name = name.Split(New String() {" -> "}, StringSplitOptions.None)(0)
                If name = "." OrElse name = ".." Then Continue For
                Dim path As String = If(folder = "", name, folder & "/" & name)
                If kind = "d" Then
                    If recursive Then ListFiles(path, fileMask, recursive, files)
                ElseIf fileMask = "" OrElse name Like fileMask Then
                    files.Add(New KeyValuePair(Of String, Long)(path, CLng(entry.Groups(2).Value)))
                End If
            Next
        End Sub

        Private Sub ReceiveMultipleFiles(ByVal remoteFileMask As String, ByVal localFolder As String, ByVal overwrite As Boolean, ByVal recursive As Boolean)
            Try
                Dim files As New List(Of KeyValuePair(Of String, Long))
                ListFiles("", remoteFileMask, recursive, files)
                Dim allBytesTotal As Long = 0
                For Each file As KeyValuePair(Of String, Long) In files
                    allBytesTotal += file.Value
                Next
                Dim allBytes As Long = 0
                Dim clock As Stopwatch = Stopwatch.StartNew()
                Dim lastStatus As Long = -100
                Dim filesDone As Integer = 0
                For Each file As KeyValuePair(Of String, Long) In files
                    Dim remote As String = file.Key
                    Dim total As Long = file.Value
                    Dim local As String = localFolder.TrimEnd("\"c, "/"c) & "\" & remote.Replace("/"c, "\"c)
                    Dim received As Long = 0
                    Dim status As Action =
                        Sub()
                            lastStatus = clock.ElapsedMilliseconds
                            Dim speed As Long = CLng(allBytes / Math.Max(clock.Elapsed.TotalSeconds, 0.001))
                            Dim e As New FileTransferStatusEventArgs(remote, received, total, allBytes, allBytesTotal, filesDone + 1, files.Count, speed)
                            Raise(Sub() RaiseEvent FileTransferStatus(Me, e))
                        End Sub
                    Try
                        If aborting Then Throw New FtpAbortException
                        Raise(Sub() RaiseEvent ReceivingFile(Me, New TransferringFileEventArgs(remote, local)))
                        Directory.CreateDirectory(local.Substring(0, local.LastIndexOf("\"c)))
                        Using data As Stream = OpenData("RETR " & remote), target As New FileStream(local, If(overwrite, FileMode.Create, FileMode.CreateNew))
                            Dim buffer(8191) As Byte
                            Dim count As Integer = data.Read(buffer, 0, buffer.Length)
                            While count > 0
                                target.Write(buffer, 0, count)
                                received += count
                                allBytes += count
                                If clock.ElapsedMilliseconds - lastStatus >= 100 Then status()
                                count = data.Read(buffer, 0, buffer.Length)
                            End While
                        End Using
                        Check(ReadReply())
                        status()
                        filesDone += 1
                    Catch ex As Exception When Not aborting
                        Dim e As New MultipleFileTransferErrorEventArgs(remote, ex)
                        Raise(Sub() RaiseEvent MultipleFileTransferError(Me, e))
                        If e.Action <> MultipleFileTransferErrorAction.Skip Then Throw
                    End Try
                Next
            Catch When aborting
                ' The data connection is closed; ABOR ends what the server still sends.
                Send("ABOR")
                Do
                Loop Until ReadReply().StartsWith("2")
                Throw New FtpAbortException
            Finally
                dataStream = Nothing
                transferDone.Set()
            End Try
        End Sub
#End Region

    End Class

End Namespace

Namespace Xceed.FileSystem

    Public Class DiskFile
        Friend ReadOnly FullName As String

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
        End Sub
    End Class

    Public Class DiskFolder
        Private ReadOnly fullName As String

        Public Sub New(ByVal fullName As String)
            Me.fullName = fullName
        End Sub

        ''' <summary>Copies the folder's files, with their paths relative to it, into the archive, leaving out the archive itself.</summary>
        Public Sub CopyFilesTo(ByVal destinationFolder As Xceed.Zip.ZipArchive, ByVal recursive As Boolean, ByVal replaceExistingFiles As Boolean)
            Dim zipPath As String = New FileInfo(destinationFolder.File.FullName).FullName
            Using zip As IO.Compression.ZipArchive = IO.Compression.ZipFile.Open(zipPath, IO.Compression.ZipArchiveMode.Update)
                CopyFiles(New DirectoryInfo(fullName), "", zip, zipPath, recursive, replaceExistingFiles)
            End Using
        End Sub

        Private Shared Sub CopyFiles(ByVal folder As DirectoryInfo, ByVal prefix As String, ByVal zip As IO.Compression.ZipArchive, ByVal zipPath As String, ByVal recursive As Boolean, ByVal replace As Boolean)
            For Each file As FileInfo In folder.GetFiles()
                If file.FullName = zipPath Then Continue For
                Dim existing As IO.Compression.ZipArchiveEntry = zip.GetEntry(prefix & file.Name)
                If existing IsNot Nothing Then
                    If Not replace Then Continue For
                    existing.Delete()
                End If
                IO.Compression.ZipFileExtensions.CreateEntryFromFile(zip, file.FullName, prefix & file.Name)
            Next
            If Not recursive Then Return
            For Each subFolder As DirectoryInfo In folder.GetDirectories()
                CopyFiles(subFolder, prefix & subFolder.Name & "/", zip, zipPath, recursive, replace)
            Next
        End Sub
    End Class

End Namespace

Namespace Xceed.Zip

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    ''' <summary>A ZIP file, written when files are copied into it.</summary>
    Public Class ZipArchive
        Friend ReadOnly File As Xceed.FileSystem.DiskFile

        Public Sub New(ByVal zipFile As Xceed.FileSystem.DiskFile)
            File = zipFile
        End Sub
    End Class

End Namespace

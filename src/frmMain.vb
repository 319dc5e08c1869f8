Imports nsoftware
Imports System.IO
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports Xceed.Ftp

Partial Public Class frmMain

    ''' <summary>
    ''' Runs the designer setup first, then assigns the FTP and ZIP component license keys before
    ''' any AsyncFtpClient or ZipArchive is created in UiButtonStart_Click, and titles the window
    ''' with Application_Name.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Xceed.Ftp.Licenser.LicenseKey = "YOUR-XCEED-FTP-LICENSE-KEY"
        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"
        Me.Text = Application_Name
    End Sub

    ''' <summary>
    ''' The STAThread attribute puts the UI thread in a single-threaded apartment, which Windows
    ''' Forms and the FolderBrowserDialog need; Main then runs the form's message loop until the
    ''' form closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain)

    End Sub

#Region "Declarations"
#Region "Class Wide Declarations"
    ''' <summary>
    ''' This file sits beside the executable and holds three lines in a fixed order: the remember
    ''' flag, the user name and the password. Each line is passed through Encrypt_String and then
    ''' Base64-encoded.
    ''' </summary>
    Private FILE_NAME As String = Application.StartupPath & "\user.nfo"
    ''' <summary>
    ''' These are filled from fields 1 to 4 of a successful login reply and cleared again by
    ''' UiButtonStart Again.
    ''' </summary>
    Private db_server, db_name, db_user, db_password As String
    ''' <summary>
    ''' These are filled from fields 5 to 7 of the login reply; ftp_host also forms the start of
    ''' DateFolder.
    ''' </summary>
    Private ftp_host, ftp_user, ftp_password As String
    ''' <summary>
    ''' BackupLog builds up the text that SaveLog writes. mySQLUserDetails and mySQLDB collect HTTP
    ''' response bodies chunk by chunk through the two OnTransfer handlers.
    ''' </summary>
    Private BackupLog, mySQLUserDetails, mySQLDB As String
    ''' <summary>
    ''' frmMain_Closing reads this flag together with Backup_Completed to decide whether closing the
    ''' form must first cancel a running transfer.
    ''' </summary>
    Private Backup_Aborted As Boolean = False
    Private Backup_Completed As Boolean = False
    ''' <summary>
    ''' command_sent updates this field, and OnAbortClick polls it to hold back an abort until a
    ''' suitable command has gone out.
    ''' </summary>
    Private LastCommandSent As String = ""
    ''' <summary>
    ''' This is the host name, a space and today's date as year-month-day. It names the dated backup
    ''' folder, the zip file and the log file.
    ''' </summary>
    Private DateFolder As String
#End Region
#End Region

#Region "Onload"
#Region "Component Initialization"
    ''' <summary>
    ''' A new client is created for each backup run and set back to Nothing when the run ends;
    ''' OnAbortClick and OnAbortCompleted use whichever instance is current.
    ''' </summary>
    Dim client As AsyncFtpClient = Nothing

#End Region

#Region "FTP Event Handlers"
    ''' <summary>
    ''' Because the client's SynchronizingObject is the form, this runs on the UI thread and can set
    ''' controls directly. The label formats written here are parsed again when the log totals are
    ''' produced.
    ''' </summary>
    Private Sub OnFileTransferStatus(ByVal sender As Object, ByVal e As FileTransferStatusEventArgs)
        UiProgressBarCurrentFile.Value = e.BytesPercent
        UiProgressBarAllFiles.Value = e.AllBytesPercent
        lblCurrentFile_FullName.Text = e.RemoteFilename
        ' The text before the first "/" in the all-files bytes label (set below) is what the log
        ' later reports as total bytes transferred.
        lblCurrentFile_ProgressDisplay.Text = Numeric2Bytes(e.BytesTransferred) & "/" & Numeric2Bytes(e.BytesTotal) & " copied (" & e.BytesPercent.ToString & "%)"
        ' This produces text like "Copying file 3/10". The end-of-backup code strips the
        ' 13-character "Copying file " prefix and splits on "/", which gives "3".
        lblAllFiles_ProgressDisplay.Text = "Copying file " & e.FilesTransferred & "/" & e.FilesTotal
        lblAllFiles_AllBytesTransferred.Text = Numeric2Bytes(e.AllBytesTransferred) & "/" & Numeric2Bytes(e.AllBytesTotal) & " copied (" & e.AllBytesPercent.ToString & "%)"
        lblTransferSpeed.Text = Numeric2Bytes(e.BytesPerSecond) & " per second"
    End Sub 'OnFileTransferStatus

    ''' <summary>
    ''' Adds each received file to the log as a path relative to the local Website folder.
    ''' </summary>
    Private Sub OnReceivingFile(ByVal sender As Object, ByVal e As TransferringFileEventArgs)
        Console.WriteLine("Receiving file {0}", e.RemoteFilename)
        ' The skipped prefix is the destination box text, then DateFolder, then "\Website\". For
        ' example, a 5-character destination and a 16-character DateFolder skip 5 + 16 + 9 = 30
        ' characters. This only works while the box text matches the destination used for the
        ' transfer.
        BackupLog += System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & "Receiving file: " & e.LocalFilename.Substring(EditBoxDestinationFolder.Text.Length + DateFolder.Length + "\Website\".Length, e.LocalFilename.Length - (EditBoxDestinationFolder.Text.Length + DateFolder.Length + "\Website\".Length)) & vbNewLine
    End Sub 'OnReceivingFile

    ''' <summary>
    ''' A failure on one file is written to the console and marked Skip, so the multi-file receive
    ''' continues with the remaining files.
    ''' </summary>
    Private Sub OnFileTransferError(ByVal sender As Object, ByVal e As MultipleFileTransferErrorEventArgs)
        Console.WriteLine("An error occured while receiving {0}.", e.RemoteItemName)
        Console.WriteLine(e.Exception.Message)
        Console.WriteLine("The file will be skipped.")
        e.Action = MultipleFileTransferErrorAction.Skip
    End Sub 'OnFileTransferError

    Private Sub OnReplyReceived(ByVal sender As Object, ByVal e As ReplyReceivedEventArgs)
    End Sub 'OnReplyReceived

    ''' <summary>
    ''' Records each outgoing FTP command so that OnAbortClick can tell what the connection is
    ''' doing.
    ''' </summary>
    Private Sub command_sent(ByVal sender As Object, ByVal e As CommandSentEventArgs)
        LastCommandSent = e.Command
        Console.WriteLine("---> " & e.Command)
    End Sub 'command_sent

    ''' <summary>
    ''' This handler is attached to the Cancel button only between login and the end of the
    ''' transfer. Disabling the button keeps a second abort from being requested.
    ''' </summary>
    Private Sub OnAbortClick(ByVal sender As Object, ByVal e As EventArgs)
        UiButtonHelp3.TabStop = False
        UiButtonCancel.Enabled = False ' set to false since we can get only one Abort request at a time
        ' The loop busy-waits while the last command was PASV, LIST or RETR. DoEvents keeps
        ' messages flowing so that command_sent can change LastCommandSent and release the loop.
        While LastCommandSent = "PASV" Or LastCommandSent = "LIST" Or LastCommandSent = "RETR"
            Application.DoEvents() ' make sure the ui is responsive since we are in a tight loop
            Console.WriteLine("Waiting to skip passive mode")
        End While
        ' The abort is started asynchronously and finishes in OnAbortCompleted; any exception is
        ' discarded. The waiting receive loop in UiButtonStart_Click then ends through its
        ' FtpAbortException handler, which sets Backup_Aborted.
        Try
            client.BeginAbort(AddressOf OnAbortCompleted, Nothing)
        Catch
        End Try
    End Sub 'OnAbortClick

    ''' <summary>
    ''' This is the completion callback for BeginAbort. Errors from EndAbort are ignored, and the
    ''' help button's tab stop is restored either way.
    ''' </summary>
    Private Sub OnAbortCompleted(ByVal result As IAsyncResult)


        Try
            client.EndAbort(result)
        Catch
        End Try

        UiButtonHelp3.TabStop = True
    End Sub 'OnAbortCompleted

#End Region
#End Region

    ''' <summary>
    ''' Appends chunks whose Direction is 1 to mySQLUserDetails. The login click clears that buffer
    ''' before Get and parses it after Get returns.
    ''' </summary>
    Private Sub Http1_OnTransfer(ByVal sender As Object, ByVal e As nsoftware.IPWorks.HttpTransferEventArgs) Handles Http1.OnTransfer
        If e.Direction = 1 Then
            mySQLUserDetails = mySQLUserDetails + e.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends chunks whose Direction is 1 to mySQLDB, which the backup writes to db.sql after
    ''' HttpMYSQL.Get returns. Only UiButtonStartAgain_Click clears this buffer.
    ''' </summary>
    Private Sub HttpMYSQL_OnTransfer(ByVal sender As Object, ByVal e As nsoftware.IPWorks.HttpTransferEventArgs) Handles HttpMYSQL.OnTransfer
        If e.Direction = 1 Then
            mySQLDB = mySQLDB + e.Text
        End If
    End Sub

    ''' <summary>
    ''' Hides the tab headers so that pages change only from code, then restores remembered login
    ''' details if the file exists.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Hide UiTab1
        UiTab1.ShowTabs = False

        If IO.File.Exists(FILE_NAME) Then
            Dim sr As StreamReader = Nothing
            Try
                Dim line As String
                sr = New StreamReader(FILE_NAME)

                Dim x As Integer = 0
                Do
                    line = sr.ReadLine()
                    If x = 0 Then
                        ' A file with fewer than three lines reaches a Nothing line, which
                        ' FromBase64String rejects. That lands in the Catch with the earlier
                        ' fields already filled in; bad Base64 or a failed decrypt also lands
                        ' there.
                        UiCheckBoxRememberLoginDetails.Checked = CType(Decrypt_String(Convert.FromBase64String(line)), Boolean)
                    ElseIf x = 1 Then
                        EditBoxUserName.Text = Decrypt_String(Convert.FromBase64String(line))
                    ElseIf x = 2 Then
                        EditBoxPassword.Text = Decrypt_String(Convert.FromBase64String(line))
                    End If
                    x = x + 1
                Loop Until line Is Nothing Or x = 3
                sr.Close()
                sr = Nothing
            Catch ex As Exception
                If sr IsNot Nothing Then sr.Close()
                Console.WriteLine("The file could not be read:")
                Console.WriteLine(ex.Message)
            End Try
            ' Focuses Start when saved details were found; otherwise the caret goes to the user
            ' name box.
            UiButtonWelcomeStart.Select()
        Else
            EditBoxUserName.Select()
        End If
    End Sub

    ''' <summary>
    ''' Checks the user's credentials against the server, then either stores the returned database
    ''' and FTP settings and moves to the destination page, or shows a message for the returned
    ''' status.
    ''' </summary>
    Private Sub UiButtonWelcomeStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButtonWelcomeStart.Click
        lblStatus.Text = "Checking TalviRa Live login details..."

        If EditBoxUserName.Text.Length = 0 Or EditBoxPassword.Text.Length = 0 Then
            MsgBox("Please provide your TalviRa Live user name and password.", MsgBoxStyle.Information, Application_Name)
        Else

            ' Http1_OnTransfer appends to this buffer, so it must be empty before each request.
            mySQLUserDetails = ""

            Try
                ' Inputs are disabled during the blocking Get. The Finally block re-enables them
                ' on success, on failure and on Exit Sub.
                UiButtonHelp.TabStop = False
                UiButtonWelcomeStart.Enabled = False
                EditBoxUserName.Enabled = False
                EditBoxPassword.Enabled = False
                UiCheckBoxRememberLoginDetails.Enabled = False
                LinkLabelPasswordRecovery.Enabled = False

                Cursor.Current = System.Windows.Forms.Cursors.AppStarting
                Http1.FollowRedirects = nsoftware.IPWorks.HttpFollowRedirects.frAlways
                Http1.Config("MaxTransferredData=0")
                ' Both values are escaped so that characters such as "&" or "," cannot break the
                ' query. Get blocks until the response arrives, and the body reaches
                ' mySQLUserDetails through Http1_OnTransfer.
                Http1.Get("http://talviralive.brightline.example/talviralive_vb_backup_get_login_details.php?user_name=" & Uri.EscapeDataString(EditBoxUserName.Text) & "&user_password=" & Uri.EscapeDataString(EditBoxPassword.Text))
                Cursor.Current = Cursors.Arrow
            Catch ex As nsoftware.IPWorks.IPWorksException
                ' Code 11004 gets the connection message, and any other IPWorks error shows its
                ' own message. Both leave before the reply is parsed.
                If ex.Code = 11004 Then
                    MsgBox("Please check your internet connection and try again.", MsgBoxStyle.Exclamation, Application_Name)
                Else
                    MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation, Application_Name)
                End If
                Exit Sub
            Finally
                UiButtonHelp.TabStop = True
                UiButtonWelcomeStart.Enabled = True
                EditBoxUserName.Enabled = True
                EditBoxPassword.Enabled = True
                UiCheckBoxRememberLoginDetails.Enabled = True
                LinkLabelPasswordRecovery.Enabled = True
            End Try

            ' The reply is comma-separated. On "OK" it carries the database server, name, user and
            ' password, then the FTP host, user and password in fields 1 to 7. A first field other
            ' than the three handled below shows no message.
            Dim qLoginFields As String() = mySQLUserDetails.Split(New Char() {","c})
            If qLoginFields(0) = "OK" Then
                lblStatus.Text = "Login details verified OK..."
                '===================================================================================================================
                'Save data file
                '===================================================================================================================
                If UiCheckBoxRememberLoginDetails.Checked Then
                    Dim sw As StreamWriter
                    ' Both branches leave a new, empty file ready to be written.
                    If IO.File.Exists(FILE_NAME) Then
                        sw = New StreamWriter(FILE_NAME)
                    Else
                        sw = IO.File.CreateText(FILE_NAME)
                    End If

                    sw.WriteLine(Convert.ToBase64String(Encrypt_String(UiCheckBoxRememberLoginDetails.Checked.ToString)))
                    sw.WriteLine(Convert.ToBase64String(Encrypt_String(EditBoxUserName.Text)))
                    sw.WriteLine(Convert.ToBase64String(Encrypt_String(EditBoxPassword.Text)))

                    sw.Close()
                    sw = Nothing
                Else
                    '===================================================================================================================
                    'Delete data file
                    '===================================================================================================================
                    Dim file As New IO.FileInfo(FILE_NAME)
                    ' Unchecking the option removes the saved details. FileInfo.Delete does not
                    ' throw when the file is absent.
                    file.Delete()
                    file = Nothing
                End If

                db_server = qLoginFields(1)
                db_name = qLoginFields(2)
                db_user = qLoginFields(3)
                db_password = qLoginFields(4)
                ftp_host = qLoginFields(5)
                ftp_user = qLoginFields(6)
                ftp_password = qLoginFields(7)
                ' DateFolder is fixed here at login time, so every path built later in the backup
                ' shares the same dated folder.
                DateFolder = (ftp_host & " " & Date.Today.ToString("yyyy-MM-dd"))

                ' Makes sure exactly one backslash separates the documents folder from "My Website
                ' Backups\".
                If MyDocumentsFolder.Substring(MyDocumentsFolder.Length - 1, 1) <> "\" Then
                    EditBoxDestinationFolder.Text = MyDocumentsFolder & "\My Website Backups\"
                Else
                    EditBoxDestinationFolder.Text = MyDocumentsFolder & "My Website Backups\"
                End If

                EditBoxDestinationFolder.SelectionStart = EditBoxDestinationFolder.Text.Length
                ' These labels show where the database and website copies will go, relative to the
                ' chosen destination.
                lbllocationdatabase.Text = "\" & DateFolder & "\Database\"
                lbllocationwebsite.Text = "\" & DateFolder & "\Website\"
                UiTab1.SelectedTab = UiTab1.TabPages("destination")
                UiButtonStart.Select()
            ElseIf qLoginFields(0) = "Not_Active" Then
                MsgBox("Please activate your portfolio before attempting to login.", MsgBoxStyle.Exclamation, Application_Name)
            ElseIf qLoginFields(0) = "No_Record" Then
                MsgBox("Please make sure that you have the correct email address and/or password.", MsgBoxStyle.Exclamation, Application_Name)
            End If

        End If
    End Sub

    Private Sub UiButtonBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UiButtonBack.Click
        UiTab1.SelectedTab = UiTab1.TabPages("welcome")
    End Sub

    ''' <summary>
    ''' Runs the whole backup in order: check the destination, start the log, then connect, log in
    ''' and receive over FTP, then disconnect. It then either reports an abort or downloads the
    ''' database, optionally zips everything, and saves the log.
    ''' </summary>
    Private Sub UiButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButtonStart.Click
        If EditBoxDestinationFolder.Text.Length = 0 Then
            MsgBox("Please provide a back-up destination.", MsgBoxStyle.Information, Application_Name)
            Exit Sub
        End If

        ' A trailing backslash is required because every later path, and the prefix length in
        ' OnReceivingFile, concatenates directly onto this text.
        If EditBoxDestinationFolder.Text.Substring(EditBoxDestinationFolder.Text.Length - 1, 1) <> "\" Then
            EditBoxDestinationFolder.Text = EditBoxDestinationFolder.Text & "\"
        End If

        BackupLog = "==========================================================================" & vbNewLine
        BackupLog = BackupLog & "TalviRa Live Website Back-up Log" & vbNewLine
        BackupLog = BackupLog & "==========================================================================" & vbNewLine
        BackupLog = BackupLog & "Domain: " & ftp_host & vbNewLine
        BackupLog = BackupLog & "Folder: " & EditBoxDestinationFolder.Text & DateFolder & "\" & vbNewLine
        BackupLog = BackupLog & "--------------------------------------------------------------------------" & vbNewLine

        ' These controls are disabled while the folder is checked or created, and each branch
        ' below re-enables them.
        UiButtonHelp2.TabStop = False
        UiButtonBack.TabStop = False
        EditBoxDestinationFolder.Enabled = False
        UiCheckBoxZip.Enabled = False

        Dim di As New DirectoryInfo(EditBoxDestinationFolder.Text)

        If di.Exists Then
            UiButtonHelp2.TabStop = True
            UiButtonBack.TabStop = True
            EditBoxDestinationFolder.Enabled = True
            UiCheckBoxZip.Enabled = True
        Else
            Try
                di.Create()
                UiButtonHelp2.TabStop = True
                UiButtonBack.TabStop = True
                EditBoxDestinationFolder.Enabled = True
                UiCheckBoxZip.Enabled = True
            Catch ex As Exception
                MsgBox("The specified back-up folder could not be created. Please make sure that the media and location exist and that it has write permissions.", MsgBoxStyle.Critical, Application_Name)
                UiButtonHelp2.TabStop = True
                UiButtonBack.TabStop = True
                EditBoxDestinationFolder.Enabled = True
                UiCheckBoxZip.Enabled = True
                Exit Sub
            End Try
        End If

        Me.Focus()
        UiTab1.TabPages("backup_website").Selected = True
        UiButtonCancel.Visible = True
        UiButtonCancel.TabStop = True
        UiButtonStartAgain.Visible = False
        UiButtonStartAgain.TabStop = False
        UiButtonCancel.Select()

        ' A fresh client is created for each run. SynchronizingObject makes the client raise its
        ' events on the UI thread, which the handlers need because they update controls.
        client = New AsyncFtpClient()
        client.SynchronizingObject = Me

        client.TraceWriter = Console.Out

        Dim destination As String

        ' Register the event handlers.
        AddHandler client.FileTransferStatus, AddressOf Me.OnFileTransferStatus
        AddHandler client.ReceivingFile, AddressOf Me.OnReceivingFile
        AddHandler client.MultipleFileTransferError, AddressOf Me.OnFileTransferError
        AddHandler client.ReplyReceived, AddressOf Me.OnReplyReceived
        AddHandler client.CommandSent, AddressOf Me.command_sent

        Dim ar As IAsyncResult
        Dim ftp_file, ftp_locationftp As String
        Dim overwrite, recursive As Boolean


        ftp_file = ""
        ftp_locationftp = "public_html"
        ' Files land in DateFolder\Website\ under the destination. OnReceivingFile relies on this
        ' exact layout.
        destination = EditBoxDestinationFolder.Text & DateFolder & "\Website\"
        overwrite = True
        recursive = True

        lblStatus.Text = "Connecting to remote server..."

        BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
        Try
            ' Each Begin call is followed by a loop that polls IsCompleted and pumps messages, so
            ' the UI stays live. The matching End call then rethrows any failure, which keeps
            ' connect, login and receive strictly in sequence.
            ar = client.BeginConnect(ftp_host, Nothing, Nothing)

            While ar.IsCompleted = False
                Application.DoEvents()
            End While
            client.EndConnect(ar)
            lblStatus.Text = "Connected!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
            lblStatus.Text = "Logging into remote server..."

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
            ar = client.BeginLogin(ftp_user, ftp_password, Nothing, Nothing)

            While ar.IsCompleted = False
                Application.DoEvents()
            End While

            client.EndLogin(ar)
            lblStatus.Text = "Logged-in!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' All remote files are taken from the public_html folder of the FTP account.
            client.ChangeCurrentFolder(ftp_locationftp)

            ' Cancel is wired only from this point until the transfer ends, so OnAbortClick can
            ' act only while a receive is possible.
            AddHandler UiButtonCancel.Click, AddressOf OnAbortClick

            lblStatus.Text = "Please wait while receiving files..."

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' Receives into destination, replacing existing local files and descending into
            ' subfolders. Per-file errors are skipped by OnFileTransferError.
            ar = client.BeginReceiveMultipleFiles(ftp_file, destination, overwrite, recursive, Nothing, Nothing)

            While ar.IsCompleted = False
                Application.DoEvents()
            End While

            client.EndReceiveMultipleFiles(ar)
            Backup_Completed = True

            lblStatus.Text = "All files received!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
        Catch ex As FtpAbortException
            Console.WriteLine("The file transfer was aborted by the user.")
            Backup_Aborted = True
        Catch ex As Exception
            lblStatus.Text = "Error: " & ex.Message

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
            MsgBox(lblStatus.Text, MsgBoxStyle.Exclamation, Application_Name)
            Backup_Aborted = True
        End Try

        Console.WriteLine("Part or all the file was saved as {0}")

        ' Disconnect
        Try
            'Try to disconnect cleanly, but this is not mandatory
            If client.Connected Then
                lblStatus.Text = "Disconnecting from remote server..."

                BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
                ar = client.BeginDisconnect(Nothing, Nothing)

                While ar.IsCompleted = False
                    Application.DoEvents()
                End While

                client.EndDisconnect(ar)
                lblStatus.Text = "Disconnected!"

                BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine
            End If
        Catch
        End Try

        ' Unregister the event handlers.
        RemoveHandler client.FileTransferStatus, AddressOf Me.OnFileTransferStatus
        RemoveHandler client.ReceivingFile, AddressOf Me.OnReceivingFile
        RemoveHandler client.MultipleFileTransferError, AddressOf Me.OnFileTransferError

        RemoveHandler UiButtonCancel.Click, AddressOf OnAbortClick
        client = Nothing

        ' The abort path finishes the log and offers to open the folder; the database download and
        ' compression are skipped.
        If Backup_Aborted = True Then
            lblStatus.Text = "Backup aborted!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' Totals are parsed only if a transfer status event replaced "Calculating..." in the
            ' label. For example, "Copying file 3/10" becomes "3/10" and then "3".
            If lblAllFiles_ProgressDisplay.Text <> "Calculating..." Then
                Dim qFilesTransferred As String = lblAllFiles_ProgressDisplay.Text.Substring(("Copying file ").Length, lblAllFiles_ProgressDisplay.Text.Length - ("Copying file ").Length)
                Dim qSplittedFilesTransferred As String() = qFilesTransferred.Split(New Char() {"/"c})

                ' The bytes label has the form "transferred/total copied (p%)", so the part before
                ' the first "/" is the amount received.
                Dim qTransferred As String = lblAllFiles_AllBytesTransferred.Text
                Dim qSplittedTransferred As String() = qTransferred.Split(New Char() {"/"c})

                BackupLog = BackupLog & "--------------------------------------------------------------------------" & vbNewLine
                BackupLog = BackupLog & "Total Files Transferred: " & qSplittedFilesTransferred(0) & vbNewLine
                BackupLog = BackupLog & "Total Bytes Transferred: " & qSplittedTransferred(0) & vbNewLine
            End If

            BackupLog = BackupLog & "==========================================================================" & vbNewLine
            BackupLog = BackupLog & "End of log" & vbNewLine
            BackupLog = BackupLog & "=========================================================================="
            SaveLog()

            Dim q1 As MsgBoxResult
            q1 = MsgBox("Backup aborted. A detailed log file was saved in the destination folder. Would you like to open the destination folder now?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application_Name)
            If q1 = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(EditBoxDestinationFolder.Text & DateFolder & "\")
            End If
        Else

            ' From here on there is no FTP operation to abort, so Cancel and help are disabled for
            ' the database and zip steps.
            UiButtonCancel.Enabled = False
            UiButtonHelp3.Enabled = False

            'Download mySQL backup file
            lblStatus.Text = "Downloading mySQL database..."

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' Get blocks until the dump has arrived, with the body collected in mySQLDB by
            ' HttpMYSQL_OnTransfer.
            HttpMYSQL.FollowRedirects = nsoftware.IPWorks.HttpFollowRedirects.frAlways
            HttpMYSQL.Config("MaxTransferredData=0")
            HttpMYSQL.Get("http://www.brightline.example/mysql_dump/mysql_dump.php?dbhost=" & Uri.EscapeDataString(db_server) & "&dbuser=" & Uri.EscapeDataString(db_user) & "&dbpwd=" & Uri.EscapeDataString(db_password))

            ' The Database subfolder is created here because the FTP receive only creates the
            ' Website folder.
            If Not IO.Directory.Exists(EditBoxDestinationFolder.Text & DateFolder & "\Database\") Then
                IO.Directory.CreateDirectory(EditBoxDestinationFolder.Text & DateFolder & "\Database\")
            End If

            Dim sw As StreamWriter
            ' CreateText replaces any db.sql already in the dated folder.
            sw = IO.File.CreateText(EditBoxDestinationFolder.Text & DateFolder & "\Database\db.sql")
            sw.WriteLine(mySQLDB)
            sw.Close()

            lblStatus.Text = "Download complete!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' This status is logged whether or not zipping is selected.
            lblStatus.Text = "Compressing files..."

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            If UiCheckBoxZip.Checked = True Then

                'Commpress back-up into ZIP file
                Dim zipFileName As String
                ' The archive is named after DateFolder and placed inside the dated folder itself.
                zipFileName = DateFolder & ".zip"
                Dim zipFileFullPath As String
                zipFileFullPath = EditBoxDestinationFolder.Text & DateFolder & "\" & zipFileName

                ' In order to copy files into a zip archive, create the 
                ' source and destination Folder objects.
                Dim myDiskFolder As New Xceed.FileSystem.DiskFolder(EditBoxDestinationFolder.Text & DateFolder & "\")
                ' Copies the contents of the dated folder into the new zip archive.
                myDiskFolder.CopyFilesTo(New ZipArchive(New DiskFile(zipFileFullPath)), True, True)

                ' After archiving, the Website and Database folders are removed, so the dated
                ' folder keeps the zip and, once SaveLog runs, the log.
                Dim directory As New System.IO.DirectoryInfo(EditBoxDestinationFolder.Text & DateFolder & "\Website\")
                If directory.Exists Then
                    'Delete the website folder
                    directory.Delete(True)
                End If

                directory = New System.IO.DirectoryInfo(EditBoxDestinationFolder.Text & DateFolder & "\Database\")
                If directory.Exists Then
                    'Delete the database folder
                    directory.Delete(True)
                End If
            End If

            lblStatus.Text = "Compression complete!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            lblStatus.Text = "Backup complete!"

            BackupLog = BackupLog & System.DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss tt") & " > " & lblStatus.Text & vbNewLine

            ' Same totals parsing as in the abort path, based on the two progress labels.
            If lblAllFiles_ProgressDisplay.Text <> "Calculating..." Then
                Dim qFilesTransferred As String = lblAllFiles_ProgressDisplay.Text.Substring(("Copying file ").Length, lblAllFiles_ProgressDisplay.Text.Length - ("Copying file ").Length)
                Dim qSplittedFilesTransferred As String() = qFilesTransferred.Split(New Char() {"/"c})

                Dim qTransferred As String = lblAllFiles_AllBytesTransferred.Text
                Dim qSplittedTransferred As String() = qTransferred.Split(New Char() {"/"c})

                BackupLog = BackupLog & "--------------------------------------------------------------------------" & vbNewLine
                BackupLog = BackupLog & "Total Files Transferred: " & qSplittedFilesTransferred(0) & vbNewLine
                BackupLog = BackupLog & "Total Bytes Transferred: " & qSplittedTransferred(0) & vbNewLine
            End If

            BackupLog = BackupLog & "==========================================================================" & vbNewLine
            BackupLog = BackupLog & "End of log" & vbNewLine
            BackupLog = BackupLog & "=========================================================================="
            ' The log is written after compression, so it is never included in the zip.
            SaveLog()

            Dim q1 As MsgBoxResult
            q1 = MsgBox("Backup completed successfully. A detailed log file was saved in the destination folder. Would you like to open the destination folder now?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application_Name)
            If q1 = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(EditBoxDestinationFolder.Text & DateFolder & "\")
            End If
        End If

        ' Swaps Cancel for Start Again so the user can begin a new login.
        UiButtonHelp3.Enabled = True
        UiButtonCancel.Visible = False
        UiButtonCancel.TabStop = False
        UiButtonStartAgain.Visible = True
        UiButtonStartAgain.TabStop = True
        UiButtonStartAgain.Select()
    End Sub

    ''' <summary>
    ''' Opens the password recovery page in IExplore.exe.
    ''' </summary>
    Private Sub LinkLabelPasswordRecovery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPasswordRecovery.LinkClicked
        Dim info As New ProcessStartInfo
        info.FileName = "IExplore.exe"
        info.WindowStyle = ProcessWindowStyle.Normal
        info.Arguments = "http://talviralive.brightline.example/talviralive_user_password_recovery.php"
        Process.Start(info)
    End Sub

    ''' <summary>
    ''' Creates the dated folder if nothing was received before an abort, then writes BackupLog to a
    ''' text file named after DateFolder, replacing any earlier log.
    ''' </summary>
    Private Sub SaveLog()
        Dim di As New DirectoryInfo(EditBoxDestinationFolder.Text & DateFolder & "\")

        If Not di.Exists Then
            di.Create()
        End If

        Dim sw As StreamWriter
        sw = IO.File.CreateText(EditBoxDestinationFolder.Text & DateFolder & "\" & DateFolder & ".txt")
        sw.WriteLine(BackupLog)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Help, contact, feedback and website commands each open a fixed page in IExplore.exe.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdHelp.Click
        Dim info As New ProcessStartInfo
        info.FileName = "IExplore.exe"
        info.WindowStyle = ProcessWindowStyle.Normal
        info.Arguments = "http://talviralive.brightline.example/talviralive_backup_help.php"
        Process.Start(info)
    End Sub

    Private Sub cmdContact_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdContact.Click
        Dim info As New ProcessStartInfo
        info.FileName = "IExplore.exe"
        info.WindowStyle = ProcessWindowStyle.Normal
        info.Arguments = "http://www.brightline.example/brightline_contact.php"
        Process.Start(info)
    End Sub

    Private Sub cmdFeedback_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdFeedback.Click
        Dim info As New ProcessStartInfo
        info.FileName = "IExplore.exe"
        info.WindowStyle = ProcessWindowStyle.Normal
        info.Arguments = "http://talviralive.brightline.example/talviralive_feedback.php"
        Process.Start(info)
    End Sub

    Private Sub cmdVisitWebsite_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdVisitWebsite.Click
        Dim info As New ProcessStartInfo
        info.FileName = "IExplore.exe"
        info.WindowStyle = ProcessWindowStyle.Normal
        info.Arguments = "http://talviralive.brightline.example"
        Process.Start(info)
    End Sub

    ''' <summary>
    ''' Shows the about box modally and disposes it once it closes.
    ''' </summary>
    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdAbout.Click
        Dim about As New frmAbout
        about.ShowDialog()
        about.Dispose()
    End Sub

    ''' <summary>
    ''' The selected path has no trailing backslash; UiButtonStart_Click adds one before building
    ''' any path.
    ''' </summary>
    Private Sub EditBoxDestinationFolder_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles EditBoxDestinationFolder.ButtonClick

        Dim folderBrowser As New FolderBrowserDialog
        folderBrowser.Description = "Choose a location for your back-up."
        folderBrowser.RootFolder = Environment.SpecialFolder.Desktop
        folderBrowser.ShowNewFolderButton = True

        If folderBrowser.ShowDialog() = DialogResult.OK Then
            EditBoxDestinationFolder.Text = folderBrowser.SelectedPath
            EditBoxDestinationFolder.SelectionStart = EditBoxDestinationFolder.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in either credential box runs the same login as clicking Start.
    ''' </summary>
    Private Sub EditBoxUserName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBoxUserName.KeyUp
        If e.KeyCode = Keys.Enter Then
            UiButtonWelcomeStart.PerformClick()
        End If
    End Sub

    Private Sub EditBoxPassword_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBoxPassword.KeyUp
        If e.KeyCode = Keys.Enter Then
            UiButtonWelcomeStart.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Closing while on the backup page, before the run has aborted or completed, clicks Cancel and
    ''' keeps the form open. The user closes again once the abort has finished. A cancel already set
    ''' by another handler is left alone.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If UiTab1.TabPages("backup_website").Selected And Backup_Aborted = False And Backup_Completed = False And e.Cancel = False Then
            UiButtonCancel.PerformClick()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Returns to the welcome page and clears all per-run state. The progress labels go back to
    ''' "Calculating...", the value that the totals code tests for.
    ''' </summary>
    Private Sub UiButtonStartAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButtonStartAgain.Click
        UiTab1.TabPages("welcome").Selected = True
        db_server = ""
        db_name = ""
        db_user = ""
        db_password = ""
        ftp_host = ""
        ftp_user = ""
        ftp_password = ""
        mySQLUserDetails = ""
        BackupLog = ""
        mySQLDB = ""
        Backup_Aborted = False
        Backup_Completed = False
        LastCommandSent = ""
        DateFolder = ""

        lblStatus.Text = "Calculating..."
        lblAllFiles_AllBytesTransferred.Text = "Calculating..."
        lblAllFiles_ProgressDisplay.Text = "Calculating..."
        lblCurrentFile_FullName.Text = "Calculating..."
        lblCurrentFile_ProgressDisplay.Text = "Calculating..."
        lblTransferSpeed.Text = "Calculating..."
        UiProgressBarAllFiles.Value = 0
        UiProgressBarCurrentFile.Value = 0
        UiButtonCancel.Enabled = True
    End Sub

End Class

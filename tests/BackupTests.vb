Imports System.IO.Compression

Public Class BackupTests

    <Fact>
    Public Sub CompressedBackupZipsWebsiteAndDatabaseAndWritesLog()
        ' Every test starts from the Destination page reached with a good login. BackUp arms a No
        ' answer for the closing question and returns destination\DateFolder.
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            Dim folder As String = BackUp(form, compress:=True)
            Assert.Equal("Backup complete!", form.lblStatus.Text)
            ' The label ends at 3/4 while the log counts 3 transferred files. The zip holds three
            ' website entries.
            Assert.Equal("Copying file 3/4", form.lblAllFiles_ProgressDisplay.Text)
            ' With compression on, the Website and Database folders are expected to be gone once
            ' their contents are in the zip.
            Assert.False(Directory.Exists(Path.Combine(folder, "Website")))
            Assert.False(Directory.Exists(Path.Combine(folder, "Database")))
            Using zip As ZipArchive = ZipFile.OpenRead(Path.Combine(folder, DateFolder & ".zip"))
                ' Entries are sorted with the ordinal comparer so the check ignores archive order
                ' and culture. Zip entry names use forward slashes.
                Assert.Equal({"Database/db.sql", "Website/about.html", "Website/images/logo.svg", "Website/index.html"}, zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n, StringComparer.Ordinal))
                Using reader As New StreamReader(zip.GetEntry("Database/db.sql").Open())
                    Assert.Contains("INSERT INTO `pages` VALUES", reader.ReadToEnd())
                End Using
            End Using
            Dim log As String = File.ReadAllText(Path.Combine(folder, DateFolder & ".txt"))
            ' The log writes remote paths with backslashes, unlike the zip entries.
            Assert.Contains("Receiving file: images\logo.svg", log)
            Assert.Contains("Total Files Transferred: 3", log)
            Assert.Contains("Backup complete!", log)
        End Using
    End Sub

    <Fact>
    Public Sub UncompressedBackupKeepsFoldersAndSkipsTheFileTheServerCannotSend()
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            Dim folder As String = BackUp(form, compress:=False)
            Dim website As String = Path.Combine(folder, "Website")
            ' The relative path climbs out of the test output folder to the stub site's files.
            ' Equal text shows the file arrived intact.
            Assert.Equal(File.ReadAllText("../../../../stubs/site/public_html/images/logo.svg"), File.ReadAllText(Path.Combine(website, "images", "logo.svg")))
            Assert.True(File.Exists(Path.Combine(website, "index.html")))
            ' The uncompressed run writes index.html but not old-news.html, the file the test name
            ' says the server cannot send.
            Assert.False(File.Exists(Path.Combine(website, "old-news.html")))
            Assert.True(File.Exists(Path.Combine(folder, "Database", "db.sql")))
        End Using
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub CancelOrCloseAbortsTheTransferAndStartAgainResetsTheWindow(ByVal closeWindow As Boolean)
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            ' The handler is declared as Nothing first so that the lambda can refer to itself and
            ' remove itself. It then acts once, on the first change of the current-file label,
            ' which happens mid-transfer.
            Dim abort As EventHandler = Nothing
            abort = Sub()
                        RemoveHandler form.lblCurrentFile_FullName.TextChanged, abort
                        If closeWindow Then form.Close() Else form.UiButtonCancel.PerformClick()
                    End Sub
            AddHandler form.lblCurrentFile_FullName.TextChanged, abort
            Dim folder As String = BackUp(form, compress:=True)
            ' Even when the window is closed, it is expected to stay open and end as an aborted
            ' backup.
            Assert.True(form.Visible)
            Assert.Equal("Backup aborted!", form.lblStatus.Text)
            Assert.Contains("Backup aborted!", File.ReadAllText(Path.Combine(folder, DateFolder & ".txt")))
            ' An aborted compressed run leaves the log, recording the abort, but no zip.
            Assert.False(File.Exists(Path.Combine(folder, DateFolder & ".zip")))
            ' Start Again must reset the welcome tab, progress label, progress bar and Cancel
            ' button for a new run.
            form.UiButtonStartAgain.PerformClick()
            Assert.True(form.UiTab1.TabPages("welcome").Selected)
            Assert.Equal("Calculating...", form.lblAllFiles_ProgressDisplay.Text)
            Assert.Equal(0, form.UiProgressBarAllFiles.Value)
            Assert.True(form.UiButtonCancel.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyDestinationAsksForOneAndStaysOnTheDestinationPage()
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            form.EditBoxDestinationFolder.Text = ""
            ' Armed before the click, because the validation box is modal and PerformClick returns
            ' only after it closes. The answerer's timer ticks inside the dialog's message loop.
            Dim shown As List(Of String) = AnswerNextDialog(DialogResult.OK)
            form.UiButtonStart.PerformClick()
            Assert.Contains("Please provide a back-up destination.", shown)
            Assert.True(form.UiTab1.TabPages("destination").Selected)
        End Using
    End Sub

    <Fact>
    Public Sub RejectedFtpLoginShowsTheReplyAndEndsAsAnAbortedBackup()
        Using form As frmMain = LogIn("ftpchanged@example.com", "ftpchanged123")
            Dim destination As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
            form.EditBoxDestinationFolder.Text = destination
            Dim aborted As List(Of String) = Nothing
            ' Only one dialog is caught per answerer, since its timer stops on the first. So the
            ' handler for the 530 rejection arms the next answerer, which answers No to the abort
            ' question.
            Dim rejected As List(Of String) = OnNextDialog(
                Sub(dialog)
                    dialog.DialogResult = DialogResult.OK
                    aborted = AnswerNextDialog(DialogResult.No)
                End Sub)
            form.UiButtonStart.PerformClick()
            Assert.Contains(rejected, Function(text) text.StartsWith("Error: 530"))
            Assert.Contains(aborted, Function(text) text.StartsWith("Backup aborted."))
            ' The failed run still writes its log at destination\DateFolder\DateFolder.txt.
            Assert.Contains("Error: 530", File.ReadAllText(Path.Combine(destination, DateFolder, DateFolder & ".txt")))
            Assert.True(form.UiButtonStartAgain.Visible)
        End Using
    End Sub

    <Theory>
    <InlineData(0, "0.00 Bytes")>
    <InlineData(1023, "1023 Bytes")>
    <InlineData(1024, "1.00 KB")>
    <InlineData(12.34 * 1024, "12.3 KB")>
    <InlineData(5.5 * 1024 * 1024 * 1024, "5.50 GB")>
    Public Sub Numeric2BytesPicksTheLargestSuffixAndAboutThreeDigits(ByVal bytes As Double, ByVal expected As String)
        ' Values below 1024 stay in bytes. 1024 gives 1.00 KB. 12.34 × 1024 = 12636.16 gives 12.3
        ' KB. 5.5 × 1024³ gives 5.50 GB.
        Assert.Equal(expected, Numeric2Bytes(bytes))
    End Sub

End Class

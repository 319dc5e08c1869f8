Imports System.IO.Compression

Public Class BackupTests

    <Fact>
    Public Sub CompressedBackupZipsWebsiteAndDatabaseAndWritesLog()
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            Dim folder As String = BackUp(form, compress:=True)
            Assert.Equal("Backup complete!", form.lblStatus.Text)
            Assert.Equal("Copying file 3/4", form.lblAllFiles_ProgressDisplay.Text)
            Assert.False(Directory.Exists(Path.Combine(folder, "Website")))
            Assert.False(Directory.Exists(Path.Combine(folder, "Database")))
            Using zip As ZipArchive = ZipFile.OpenRead(Path.Combine(folder, DateFolder & ".zip"))
                Assert.Equal({"Database/db.sql", "Website/about.html", "Website/images/logo.svg", "Website/index.html"}, zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n, StringComparer.Ordinal))
                Using reader As New StreamReader(zip.GetEntry("Database/db.sql").Open())
                    Assert.Contains("INSERT INTO `pages` VALUES", reader.ReadToEnd())
                End Using
            End Using
            Dim log As String = File.ReadAllText(Path.Combine(folder, DateFolder & ".txt"))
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
            Assert.Equal(File.ReadAllText("../../../../stubs/site/public_html/images/logo.svg"), File.ReadAllText(Path.Combine(website, "images", "logo.svg")))
            Assert.True(File.Exists(Path.Combine(website, "index.html")))
            Assert.False(File.Exists(Path.Combine(website, "old-news.html")))
            Assert.True(File.Exists(Path.Combine(folder, "Database", "db.sql")))
        End Using
    End Sub

    <Fact>
    Public Sub CancelAbortsTheTransferAndStartAgainResetsTheWindow()
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            AddHandler form.lblCurrentFile_FullName.TextChanged, Sub() form.UiButtonCancel.PerformClick()
            Dim folder As String = BackUp(form, compress:=True)
            Assert.Equal("Backup aborted!", form.lblStatus.Text)
            Assert.Contains("Backup aborted!", File.ReadAllText(Path.Combine(folder, DateFolder & ".txt")))
            Assert.False(File.Exists(Path.Combine(folder, DateFolder & ".zip")))
            form.UiButtonStartAgain.PerformClick()
            Assert.True(form.UiTab1.TabPages("welcome").Selected)
            Assert.Equal("Calculating...", form.lblAllFiles_ProgressDisplay.Text)
            Assert.Equal(0, form.UiProgressBarAllFiles.Value)
            Assert.True(form.UiButtonCancel.Enabled)
        End Using
    End Sub

End Class

''' <summary>
''' Tests the login page through FormDriver.LogIn, which clicks Continue on a freshly shown window.
''' Each test then checks which tab is selected, the texts of any message box, and the user.nfo
''' file. Message boxes are caught by an answerer armed before the click, because the click does not
''' return while a modal box is open. user.nfo is shared by every test, and test parallelization is
''' disabled for the assembly, so tests that write it delete it before ending.
''' </summary>
Public Class LoginTests

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub GoodLoginShowsDestinationAndRemembersOrForgetsIt(ByVal remember As Boolean)
        ' Seeds a different remembered login first: with remember on it must be overwritten, and
        ' with remember off it must be deleted.
        WriteUserFile("True", "someone@example.com", "other")
        Using form As frmMain = LogIn("demo@example.com", "demo123", remember)
            Assert.True(form.UiTab1.TabPages("destination").Selected)
            Assert.Equal(MyDocumentsFolder & "\My Website Backups\", form.EditBoxDestinationFolder.Text)
            ' The label shows the website path relative to the destination, built from DateFolder.
            Assert.Equal("\" & DateFolder & "\Website\", form.lbllocationwebsite.Text)
            Assert.Equal(remember, File.Exists(UserFile))
            If remember Then
                ' Reverses WriteUserFile: each line is Base64-decoded and then decrypted, giving
                ' one value per line.
                Dim lines As String() = File.ReadAllLines(UserFile).Select(Function(l) Decrypt_String(Convert.FromBase64String(l))).ToArray()
                Assert.Equal({"True", "demo@example.com", "demo123"}, lines)
            End If
        End Using
        ' Deleted after the form is disposed so that later tests do not start with a remembered
        ' login.
        File.Delete(UserFile)
    End Sub

    <Theory>
    <InlineData("demo@example.com", "wrong", "Please make sure that you have the correct email address and/or password.")>
    <InlineData("inactive@example.com", "inactive123", "Please activate your portfolio before attempting to login.")>
    <InlineData("", "", "Please provide your TalviRa Live user name and password.")>
    Public Sub RefusedLoginShowsItsMessageAndStaysOnWelcome(ByVal userName As String, ByVal password As String, ByVal message As String)
        ' Armed before LogIn, because its Continue click blocks while the refusal box is open. The
        ' last case checks that empty fields are refused.
        Dim shown As List(Of String) = AnswerNextDialog(DialogResult.OK)
        Using form As frmMain = LogIn(userName, password)
            Assert.Contains(message, shown)
            Assert.True(form.UiTab1.TabPages("welcome").Selected)
        End Using
    End Sub

    <Fact>
    Public Sub UnresolvableServiceAsksToCheckConnectionAndEnablesTheBoxesAgain()
        ' The test relies on clearing the default proxy to make the login service unreachable.
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = Nothing
        Try
            Dim shown As List(Of String) = AnswerNextDialog(DialogResult.OK)
            Using form As frmMain = LogIn("demo@example.com", "demo123")
                Assert.Contains("Please check your internet connection and try again.", shown)
                Assert.True(form.EditBoxUserName.Enabled AndAlso form.UiButtonWelcomeStart.Enabled)
            End Using
        Finally
            ' Restored in Finally so that a failed assertion still leaves later tests with the
            ' usual proxy.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub EllipsisPutsTheChosenFolderInTheBoxAndBackReturnsToWelcome()
        Using form As frmMain = LogIn("demo@example.com", "demo123")
            Dim shown As List(Of String) = OnNextDialog(
                Sub(dialog)
                    ' The folder browser is expected to hold exactly one TreeView. Personal is
                    ' picked from the children of its first root node.
                    Dim tree As TreeView = FindControls(dialog).OfType(Of TreeView)().Single()
                    tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Personal")
                    dialog.AcceptButton.PerformClick()
                End Sub)
            ' The ellipsis is the only Button nested inside the destination edit box.
            form.EditBoxDestinationFolder.Controls.OfType(Of Button)().Single().PerformClick()
            Assert.Contains("Choose a location for your back-up.", shown)
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), form.EditBoxDestinationFolder.Text)
            form.UiButtonBack.PerformClick()
            Assert.True(form.UiTab1.TabPages("welcome").Selected)
        End Using
    End Sub

End Class

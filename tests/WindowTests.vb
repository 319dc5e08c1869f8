''' <summary>
''' Tests the main window outside the backup itself: its first appearance with a remembered login,
''' and the Help menu. The Help test replaces the browser with a shell script placed first on PATH.
''' The script appends each set of arguments it receives to opened.txt, so the test can check which
''' pages were opened.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub StartShowsWelcomePageWithRememberedLogin()
        ' The non-ASCII password checks that remembered values survive encryption and decryption
        ' unchanged.
        WriteUserFile("True", "someone@example.com", "pässword")
        Using form As New frmMain
            form.Show()
            Assert.Equal(Application_Name, form.Text)
            ' The tab strip is hidden, so pages change only through the window's buttons.
            Assert.False(form.UiTab1.ShowTabs)
            Assert.True(form.UiTab1.TabPages("welcome").Selected)
            Assert.True(form.UiTabPage3.Visible)
            Assert.True(form.UiCheckBoxRememberLoginDetails.Checked)
            Assert.Equal("someone@example.com", form.EditBoxUserName.Text)
            Assert.Equal("pässword", form.EditBoxPassword.Text)
        End Using
        File.Delete(UserFile)
    End Sub

    <Fact>
    Public Sub HelpMenuOpensPagesAndAbout()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim opened As String = Path.Combine(folder, "opened.txt")
        ' The script takes the browser's executable name, so a launch of IExplore.exe runs it
        ' instead.
        File.WriteAllText(Path.Combine(folder, "IExplore.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(folder, "IExplore.exe") & """").WaitForExit()
        ' The folder is prepended with the Unix separator, so the script wins over any other match
        ' on PATH.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using form As New frmMain
            form.Show()
            form.UiButtonHelp.PerformClick()
            Dim items As List(Of ToolStripItem) = form.UiContextMenu1.Items.Cast(Of ToolStripItem)().ToList()
            Assert.Equal(7, items.Count)
            ' The second menu item is expected to be a separator.
            Assert.IsType(Of ToolStripSeparator)(items(1))
            items.First(Function(i) i.Text = "&Contact us").PerformClick()
            ' OnKeyDown is protected, so it is invoked through reflection. F1 is expected to open
            ' the help page.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {New KeyEventArgs(Keys.F1)})
            form.UiButtonHelp.PerformClick()
            Dim about As List(Of String) = AnswerNextDialog(DialogResult.OK)
            form.UiContextMenu1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text.StartsWith("&About")).PerformClick()
            Assert.Contains("For more information please visit our website...", about)
        End Using
        ' The launches run as separate processes, so this polls up to 50 times at 100 ms, about 5
        ' seconds, until both lines appear.
        For i As Integer = 1 To 50
            If File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The lines are sorted because the two processes may finish in either order.
        Assert.Equal({"http://talviralive.brightline.example/talviralive_backup_help.php", "http://www.brightline.example/brightline_contact.php"}, File.ReadAllLines(opened).OrderBy(Function(l) l))
    End Sub

End Class

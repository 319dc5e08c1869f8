' Drives frmMain as a user would, against the hosts .ci/run starts (stubs/start-hosts).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module FormDriver

    Public ReadOnly UserFile As String = Path.Combine(Application.StartupPath, "user.nfo")
    Public ReadOnly DateFolder As String = "localhost " & Date.Today.ToString("yyyy-MM-dd")

    ''' <summary>Answers the next modal dialog with answer; the returned list then holds the texts it showed.</summary>
    Function AnswerNextDialog(ByVal answer As DialogResult) As List(Of String)
        Return OnNextDialog(Sub(dialog) dialog.DialogResult = answer)
    End Function

    ''' <summary>Hands the next modal dialog to handle; the returned list then holds the texts it showed.</summary>
    Function OnNextDialog(ByVal handle As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.DialogResult = DialogResult.None)
                If dialog Is Nothing Then Return
                timer.Stop()
                texts.AddRange(FindControls(dialog).Select(Function(c) c.Text))
                ' Mono's message box draws its text itself and keeps it in msgbox_text.
                Dim message As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If message IsNot Nothing Then texts.Add(CStr(message.GetValue(dialog)))
                handle(dialog)
            End Sub
        timer.Start()
        Return texts
    End Function

    ''' <summary>The control and all the controls inside it.</summary>
    Function FindControls(ByVal control As Control) As IEnumerable(Of Control)
        Return {control}.Concat(control.Controls.Cast(Of Control)().SelectMany(AddressOf FindControls))
    End Function

    ''' <summary>Writes user.nfo as the program does, one encrypted line for each value.</summary>
    Sub WriteUserFile(ByVal ParamArray values As String())
        File.WriteAllLines(UserFile, values.Select(Function(v) Convert.ToBase64String(Encrypt_String(v))))
    End Sub

    ''' <summary>Opens the main window and presses Continue with this login.</summary>
    Function LogIn(ByVal userName As String, ByVal password As String, Optional ByVal remember As Boolean = False) As frmMain
        Dim form As New frmMain
        form.Show()
        form.EditBoxUserName.Text = userName
        form.EditBoxPassword.Text = password
        form.UiCheckBoxRememberLoginDetails.Checked = remember
        form.UiButtonWelcomeStart.PerformClick()
        Return form
    End Function

    ''' <summary>From the Destination page, backs up into a new folder, answering No at the end; returns that folder.</summary>
    Function BackUp(ByVal form As frmMain, ByVal compress As Boolean) As String
        Dim destination As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        form.EditBoxDestinationFolder.Text = destination
        form.UiCheckBoxZip.Checked = compress
        AnswerNextDialog(DialogResult.No)
        form.UiButtonStart.PerformClick()
        Return Path.Combine(destination, DateFolder)
    End Function

End Module

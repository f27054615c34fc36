' The API client and the checks, against the running stand-in (stubs/AlsaliaApi, info.txt and
' users.txt).
Public Class ApiTests
    Inherits FormTestBase

    ''' <summary>
    ''' Reads the saved accounts from the program folder. ResetFiles deletes that file before each
    ''' test, so it exists here only if this test or the form wrote it.
    ''' </summary>
    Private Function AccountLines() As String()
        Return File.ReadAllLines(Path.Combine(AppDir, "accounts.txt"))
    End Function

    <Test>
    Public Sub StartUpChecksLoggedOutThenLoggedIn()
        StartForm()
        ' With no accounts file, connection and version pass (green) but authentication is yellow,
        ' and uploading is not allowed.
        Assert.That({Field("LastCheckConnectValue"), Field("LastCheckVersionValue"), Field("LastCheckAuthenticationValue")}, [Is].EqualTo({"green", "green", "yellow"}))
        Assert.That(Form.LabelMainOkToUpload.Text, [Is].EqualTo("Not Ready to Upload"))

        ' Gets a fresh token through /v1/auth/, which the stub appends to tokens.txt, so the
        ' form's /v1/status/ call later finds it and answers "1:demo".
        SaveActiveAccount("demo", "demo123")
        ' A second StartForm disposes the first form and builds a new one, so Load reruns every
        ' check, this time with the active account.
        StartForm()
        Assert.That(Field("LastCheckAuthenticationValue"), [Is].EqualTo("green"))
        Assert.That(Form.LabelMainOkToUpload.Text, [Is].EqualTo("Ready to Upload"))
        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageMain))
    End Sub

    <Test>
    Public Sub LoginSavesGoodAccount()
        StartForm()
        ' The name is typed in mixed case, but the account file, the history and the logged-in
        ' link all expect it lower-cased.
        Form.TextBoxLoginUsername.Text = "Demo"
        Form.TextBoxLoginPassword.Text = "demo123"
        Form.ButtonLogin.PerformClick()
        ' Single requires exactly one account line, which must be active ("True") and carry the
        ' name and status "Ok", separated by tabs.
        Assert.That(AccountLines().Single(), Does.StartWith("True" & vbTab & "demo" & vbTab & "Ok"))
        Assert.That(File.ReadAllText(Path.Combine(AppDir, "history.txt")), Does.Contain("demo" & vbTab & "Login" & vbTab & vbTab & "Success"))
        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageMain))
        Assert.That(Form.LinkLabelMainLoggedIn.Text, [Is].EqualTo("demo"))
    End Sub

    <Test>
    Public Sub LoginRefusesWrongPasswordAndHintText()
        StartForm()
        ' Each pair of username and password maps to how its message box text must start. The
        ' entry "Username" is refused as an invalid name.
        Dim attempts As New Dictionary(Of String(), String) From {
            {{"demo", "wrong"}, "Invalid Login Information"},
            {{"Username", "demo123"}, "Please enter a valid username"},
            {{"demo", ""}, "Please enter a valid password"}}
        For Each attempt In attempts
            Form.TextBoxLoginUsername.Text = attempt.Key(0)
            Form.TextBoxLoginPassword.Text = attempt.Key(1)
            ' Answering clicks OK on each box that opens during the click and returns their texts,
            ' so a missing message makes StartsWith fail.
            Assert.That(Answering(DialogResult.OK, Sub() Form.ButtonLogin.PerformClick()), Does.StartWith(attempt.Value))
        Next
        ' None of the refused attempts may write the account or history file.
        Assert.That(File.Exists(Path.Combine(AppDir, "accounts.txt")), [Is].False)
        Assert.That(File.Exists(Path.Combine(AppDir, "history.txt")), [Is].False)
    End Sub

    <Test>
    Public Sub AccountsAreCheckedSwitchedAndRemoved()
        ' Only the first token is real. The random GUID is absent from the stub's tokens.txt, so
        ' /v1/status/ answers "3:Login Expired", and "short" is expected to show as Invalid.
        File.WriteAllLines(Path.Combine(AppDir, "accounts.txt"), {
            String.Join(vbTab, "True", "demo", "", "", "Remove", StubToken("demo", "demo123")),
            String.Join(vbTab, "False", "expired", "", "", "Remove", Guid.NewGuid().ToString()),
            String.Join(vbTab, "False", "invalid", "", "", "Remove", "short")})
        StartForm()
        Dim grid As DataGridView = Form.DataGridViewAccounts
        Assert.That(grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("account_status").Value), [Is].EqualTo({"Ok", "Expired", "Invalid"}))

        Form.AccountsToolStripMenuItem.PerformClick()
        grid.CurrentCell = grid.Rows(1).Cells(0)
        ' OnCellClick is protected on DataGridView, so it is invoked by reflection. Clicking
        ' column 0 of a row makes that row's account the active one.
        CallPrivate(grid, "OnCellClick", New DataGridViewCellEventArgs(0, 1))
        Assert.That(AccountLines().Select(Function(l) l.Split(vbTab)(0)), [Is].EqualTo({"False", "True", "False"}))
        ' Authentication turns red because the account now active holds the token the stub reports
        ' as expired.
        Assert.That(Field("LastCheckAuthenticationValue"), [Is].EqualTo("red"))

        grid.CurrentCell = grid.Rows(2).Cells(4)
        ' Column 4 is the Remove cell. Answering Yes confirms the removal, so only the third
        ' account drops out of the file.
        Answering(DialogResult.Yes, Sub() CallPrivate(grid, "OnCellClick", New DataGridViewCellEventArgs(4, 2)))
        Assert.That(AccountLines().Select(Function(l) l.Split(vbTab)(1)), [Is].EqualTo({"demo", "expired"}))
    End Sub

    <Test>
    Public Sub NewerSettingsVersionRewritesSettingsButNotAppVersion()
        WriteSettings("App_Version|1", "App_AppSettingsVersion|1", "App_SupportPhone|555-555-0100")
        StartForm()
        ' EquivalentTo ignores line order. The settings file must end with the settings version
        ' and phone given by the API's info, while App_Version keeps the local 1.
        Assert.That(File.ReadAllLines(Path.Combine(AppDir, "settings.txt")), [Is].EquivalentTo(
            {"API_Protocol|http://", "App_Version|1", "App_AppSettingsVersion|2", "App_SupportPhone|555-555-0123"}))
    End Sub

    <Test>
    Public Sub NoticeShowsAndOlderVersionIsYellowOrRed()
        StartForm()
        Assert.That(Form.RichTextBoxMainNotice.Text, Does.StartWith("Welcome to AlnoRex."))
        ' An App_Version of 0.9 counts as old. Allowing uploads with old versions makes the
        ' version light yellow, refusing them makes it red.
        For Each allowed In {"True", "False"}
            WriteSettings("App_Version|0.9", "App_AllowUploadWithOldVersions|" & allowed)
            StartForm()
            Assert.That(Field("LastCheckVersionValue"), [Is].EqualTo(If(allowed = "True", "yellow", "red")))
        Next
    End Sub

    <Test>
    Public Sub FailedCallTurnsConnectionRed()
        ' The stub has no case for this path, so Answer returns Nothing and it replies 404. That
        ' failed call must turn the connection light red.
        WriteSettings("API_IP|/v1/missing/")
        StartForm()
        Assert.That(Field("LastCheckConnectValue"), [Is].EqualTo("red"))
        Assert.That(Form.LabelMainOkToUpload.Text, [Is].EqualTo("Not Ready to Upload"))
    End Sub

    <Test>
    Public Sub ApiHostMustEndWithTheAlsaliaDomain()
        ' Only the subdomain is kept. The bare domain and the foreign host both fall back to
        ' api.alsalia.example, and the third Assert argument names the host that failed.
        For Each host In {"test.alsalia.example", "alsalia.example", "api.elsewhere.example"}
            WriteSettings("API_Host|" & host)
            StartForm()
            Assert.That(Field("GlobalAPIHost"), [Is].EqualTo(If(host = "test.alsalia.example", host, "api.alsalia.example")), host)
        Next
    End Sub

    <Test>
    Public Sub TimerTickRerunsTheChecks()
        StartForm()
        ' Forcing both lights red first means green can only come from the tick handler, which is
        ' invoked directly rather than waiting for Timer1.
        SetField("LastCheckConnectValue", "red")
        SetField("LastCheckVersionValue", "red")
        CallPrivate(Form, "Timer1_Tick", Form.Timer1, EventArgs.Empty)
        Assert.That({Field("LastCheckConnectValue"), Field("LastCheckVersionValue")}, [Is].EqualTo({"green", "green"}))
    End Sub

End Class

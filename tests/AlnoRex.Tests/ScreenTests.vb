''' <summary>
''' Checks the screens behind the main window: the status line opens the logs, the history grid
''' lists what was added, support shows machine and account details, and closing hides the form to
''' the tray instead of ending it. Protected and private members are reached by reflection, because
''' no real clicks happen under Xvfb.
''' </summary>
Public Class ScreenTests
    Inherits FormTestBase

    <Test>
    Public Sub StatusLineOpensLogsShowingTheLastLine()
        StartForm()
        ' OnClick is protected on Label. The log text must end with a tab and the status line's
        ' text, so the label shows the message of the last log line.
        CallPrivate(Form.LabelLog, "OnClick", EventArgs.Empty)
        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageLogs))
        Assert.That(Form.TextBoxLogFile.Text.TrimEnd(), Does.EndWith(vbTab & Form.LabelLog.Text))
    End Sub

    <Test>
    Public Sub HistoryListsWhatWasAdded()
        StartForm()
        CallPrivate(Form, "AddToHistory", "demo", "Upload", "a.zip", "Failed")
        Form.HistoryToolStripMenuItem.PerformClick()
        Dim row As DataGridViewRow = Form.DataGridViewHistory.Rows.Cast(Of DataGridViewRow).Single()
        ' The first cell is skipped, and the remaining cells must hold the four values given to
        ' AddToHistory, in order.
        Assert.That(row.Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) c.Value), [Is].EqualTo({"demo", "Upload", "a.zip", "Failed"}))
    End Sub

    <Test>
    Public Sub SupportShowsMachineAndActiveUser()
        SaveActiveAccount("second", "second123")
        StartForm()
        Form.SupportToolStripMenuItem.PerformClick()
        ' The stub's /v1/ip/ answers with the remote address of the connection it receives, which
        ' is the local one here.
        Assert.That(Form.TextBoxSupportComputerInfo.Text, Does.Contain(Environment.MachineName).And.Contain("Active User: second").And.Contain("Public IP: 127.0.0.1"))
    End Sub

    ''' <summary>
    ''' Xvfb has no window manager to minimize the window, so the state is read from the tray
    ''' menu and the taskbar flag that HideMainWindow sets.
    ''' </summary>
    <Test>
    Public Sub ClosingHidesToTheTray()
        StartForm()
        Form.Close()
        ' Close is cancelled: the form stays undisposed, leaves the taskbar and offers Show in the
        ' tray menu.
        Assert.That(Form.IsDisposed, [Is].False)
        Assert.That(Form.ShowInTaskbar, [Is].False)
        Assert.That(Form.ShowContextMenuItem.Text, [Is].EqualTo("Show"))
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        CallPrivate(Form, "Form1_FormClosing", Form, shutdown)
        Assert.That(shutdown.Cancel, [Is].False, "a Windows shutdown or logoff is not held up")
    End Sub

End Class

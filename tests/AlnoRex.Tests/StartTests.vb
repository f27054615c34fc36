''' <summary>
''' Checks where the form opens on start-up and that each menu item selects its own tab.
''' </summary>
Public Class StartTests
    Inherits FormTestBase

    <Test>
    Public Sub OpensOnLoginScreenWithoutAccounts()
        ' ResetFiles removed accounts.txt, so no account is active and the form opens on the login
        ' tab.
        StartForm()
        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageLogin))
    End Sub

    <Test>
    Public Sub MenuItemsOpenTheirScreens()
        StartForm()
        Dim screens As New Dictionary(Of ToolStripMenuItem, TabPage) From {
            {Form.AccountsToolStripMenuItem, Form.TabPageAccounts}, {Form.UploadToolStripMenuItem, Form.TabPageMain},
            {Form.HistoryToolStripMenuItem, Form.TabPageHistory}, {Form.LogsToolStripMenuItem, Form.TabPageLogs},
            {Form.AboutToolStripMenuItem, Form.TabPageAbout}, {Form.SupportToolStripMenuItem, Form.TabPageSupport},
            {Form.LoginToolStripMenuItem, Form.TabPageLogin}}
        For Each item In screens
            item.Key.PerformClick()
            ' The third Assert argument puts the item's text into the failure message.
            Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(item.Value), item.Key.Text)
        Next
    End Sub

End Class

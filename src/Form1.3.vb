' Drives the main form's status and actions: it checks the stored login tokens with the server,
' updates coloured status icons, handles login, account, scan and upload clicks, and switches
' screens. The checks share state through the LastCheck*Value strings ("green", "yellow" or
' "red"), and CheckOkToUpload combines them into AllOkToUpload, so it has to run after the checks
' whose values it reads. ActiveAuthenticationUser and ActiveAuthenticationToken hold the current
' login; login, account selection and account removal change them before the authentication check
' is run again. Uploads start from a folder the user picks or from a drive found with submit.edi
' at its root, both limited by GlobalAppUploadSizeMB.
Imports System.IO
Imports System.IO.Compression

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'Required by the Windows Form Designer

    Private Sub CheckAuthentication()
        ' Only the first character of the reply is used as the status code. ResponseInt starts at
        ' 0, so a reply that doesn't start with a digit is handled as case 0 (red).
        Dim ResponseResult = ""
        Dim ResponseInt = 0

        ' The icon is grey until a case below matches. A reply starting with 4 to 9 matches no
        ' case, so the icon stays grey and LastCheckAuthenticationValue keeps its value from the
        ' previous check.
        iconAuthentication.Image = My.Resources.grey
        LogWriter("Starting CheckAuthentication")
        ResponseResult = APIGetStatus()
        LogWriter("APIGetStatus Response: " & ResponseResult)
        ' For example, a reply of "2 ..." gives 2, which is "Not Logged In", while "x..." leaves
        ' ResponseInt at 0.
        If IsNumeric(ResponseResult.Substring(0, 1)) Then
            ResponseInt = CInt(ResponseResult.Substring(0, 1))
        End If

        ' CheckOkToUpload reads LastCheckAuthenticationValue, and only case 1 sets it to "green".
        ' Cases 0 and 3 both give "red" and differ only in tooltip and log text.
        Select Case ResponseInt
            Case 0
                iconAuthentication.Image = My.Resources.red
                LastCheckAuthenticationValue = "red"
                ToolTip1.SetToolTip(iconAuthentication, "Authentication Response Error")
                LogWriter("Authentication Error")
            Case 1
                iconAuthentication.Image = My.Resources.green
                LastCheckAuthenticationValue = "green"
                ToolTip1.SetToolTip(iconAuthentication, "Ok")
                LogWriter("Authentication Ok")
            Case 2
                iconAuthentication.Image = My.Resources.yellow
                LastCheckAuthenticationValue = "yellow"
                ToolTip1.SetToolTip(iconAuthentication, "Please Log In by going to File > Login")
                LogWriter("Not Logged In")
            Case 3
                iconAuthentication.Image = My.Resources.red
                LastCheckAuthenticationValue = "red"
                ToolTip1.SetToolTip(iconAuthentication, "Your logins failed or expired.  Please login again.")
                LogWriter("Login Expired or Failed")
        End Select
    End Sub

    ''' <summary>
    ''' Checks every stored account row with the server and writes a text status into the grid. It
    ''' doesn't touch the active-login icon or the LastCheck values.
    ''' </summary>
    Private Sub CheckAllAccounts()
        Dim ResponseResult = ""
        Dim ResponseInt = 0

        For Each LoopRow As DataGridViewRow In DataGridViewAccounts.Rows
            ' The only check made on a token before it is sent is that its text is exactly 36
            ' characters long. Any other length marks the row Invalid with no server call.
            If LoopRow.Cells("account_token").Value.ToString.Length = 36 Then
                ResponseResult = APIGetAuthenticationStatus(LoopRow.Cells("account_token").Value.ToString)
                LogWriter("APIGetStatus Response for (" & LoopRow.Cells("account_username").Value & "): " & ResponseResult)
                ' ResponseInt is reset for each row, so a non-numeric reply shows Unknown, not the
                ' previous row's status.
                ResponseInt = 0
                If IsNumeric(ResponseResult.Substring(0, 1)) Then
                    ResponseInt = CInt(ResponseResult.Substring(0, 1))
                End If

                ' Codes are mapped to text: 0 Unknown, 1 Ok, 2 Missing, 3 Expired. A first digit
                ' of 4 to 9 leaves the status cell as it was.
                Select Case ResponseInt
                    Case 0
                        LoopRow.Cells("account_status").Value = "Unknown"
                    Case 1
                        LoopRow.Cells("account_status").Value = "Ok"
                    Case 2
                        LoopRow.Cells("account_status").Value = "Missing"
                    Case 3
                        LoopRow.Cells("account_status").Value = "Expired"
                End Select
            Else
                LoopRow.Cells("account_status").Value = "Invalid"
            End If

            ' The verified time is written for every row, including rows marked Invalid, so it
            ' shows when the row was last looked at, not when the server last confirmed it.
            LoopRow.Cells("account_verified").Value = Now.ToString
        Next
    End Sub

    ''' <summary>
    ''' Ready needs connection green, version green or yellow, and authentication green. For
    ''' example, green, yellow, green gives ready, but authentication yellow (not logged in) gives
    ''' not ready. Each value is only what the last check stored.
    ''' </summary>
    Private Sub CheckOkToUpload()
        If LastCheckConnectValue = "green" And (LastCheckVersionValue = "green" Or LastCheckVersionValue = "yellow") And LastCheckAuthenticationValue = "green" Then
            AllOkToUpload = True
            LabelMainOkToUpload.Text = "Ready to Upload"
            LabelMainOkToUpload.ForeColor = Color.ForestGreen
            LogWriter("Ready to Upload")
        Else
            AllOkToUpload = False
            LabelMainOkToUpload.Text = "Not Ready to Upload"
            LabelMainOkToUpload.ForeColor = Color.Maroon
            LogWriter("Not Ready to Upload")
        End If
    End Sub

    ''' <summary>
    ''' The box shows its own name "Password" as a placeholder, so masking is turned off for the
    ''' placeholder and for an empty box and turned on for any other text.
    ''' </summary>
    Private Sub TextBoxLoginPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLoginPassword.TextChanged
        Dim PasswordContents As String

        PasswordContents = TextBoxLoginPassword.Text.Trim
        If PasswordContents = "" Or PasswordContents = "Password" Then
            TextBoxLoginPassword.PasswordChar = ""
        Else
            TextBoxLoginPassword.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' When focus enters, the placeholder is cleared and masking switched on before the user types.
    ''' </summary>
    Private Sub TextBoxLoginPassword_Enter(sender As Object, e As EventArgs) Handles TextBoxLoginPassword.Enter
        If TextBoxLoginPassword.Text.Trim = "Password" Then
            TextBoxLoginPassword.Text = ""
            TextBoxLoginPassword.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' If the box is left empty, the placeholder comes back unmasked. Together with Enter, this
    ''' keeps the placeholder and a real entry from mixing.
    ''' </summary>
    Private Sub TextBoxLoginPassword_Leave(sender As Object, e As EventArgs) Handles TextBoxLoginPassword.Leave
        If TextBoxLoginPassword.Text.Trim = "" Then
            TextBoxLoginPassword.Text = "Password"
            TextBoxLoginPassword.PasswordChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder handling as the password box, without masking.
    ''' </summary>
    Private Sub TextBoxLoginUsername_Enter(sender As Object, e As EventArgs) Handles TextBoxLoginUsername.Enter
        If TextBoxLoginUsername.Text.Trim = "Username" Then TextBoxLoginUsername.Text = ""
    End Sub

    Private Sub TextBoxLoginUsername_Leave(sender As Object, e As EventArgs) Handles TextBoxLoginUsername.Leave
        If TextBoxLoginUsername.Text.Trim = "" Then TextBoxLoginUsername.Text = "Username"
    End Sub

    Private Sub ButtonLogin_Click(sender As Object, e As EventArgs) Handles ButtonLogin.Click
        Dim PassedValidations = True
        ' The username is lowercased, so it is compared with "username". The password keeps its
        ' case and is compared with "Password".
        Dim InputUsername = TextBoxLoginUsername.Text.Trim.ToLower
        Dim InputPassword = TextBoxLoginPassword.Text.Trim
        Dim APIResult As String = ""

        ' Each check first tests PassedValidations, so only the first failing field shows a
        ' message and gets focus.
        If PassedValidations And (InputUsername = "" Or InputUsername = "username") Then
            MsgBox("Please enter a valid username")
            TextBoxLoginUsername.Select()
            PassedValidations = False
        End If

        If PassedValidations And (InputPassword = "" Or InputPassword = "Password") Then
            MsgBox("Please enter a valid password")
            TextBoxLoginPassword.Select()
            PassedValidations = False
        End If

        If PassedValidations Then
            'Go to API Server
            LogWriter("Login Attempt with Username: " & InputUsername)
            APIResult = APIGetAuth(InputUsername, InputPassword)
            LogWriter("Login Response: " & APIResult)
            ' The reply's first character is the status. On success, everything from index 2 on,
            ' trimmed, is the token: for "1,abcd" the token is "abcd".
            Select Case APIResult.Substring(0, 1)
                Case "0"
                    'Error
                    MsgBox("There was a program error.  Please try again later.", MsgBoxStyle.Critical)
                    TextBoxLoginPassword.Text = ""
                    ' After an error reply CheckConnection is run again, before CheckOkToUpload is
                    ' worked out at the end of this handler.
                    CheckConnection()
                Case "1"
                    'Success
                    ActiveAuthenticationUser = InputUsername
                    ' The global user and token are set first because the account calls that
                    ' follow are passed these values. CheckAuthentication runs last, on the new
                    ' token.
                    ActiveAuthenticationToken = APIResult.Substring(2).Trim
                    AddUpdateAccounts(ActiveAuthenticationUser, ActiveAuthenticationToken)
                    SetActiveAccount(ActiveAuthenticationUser, ActiveAuthenticationToken)
                    SaveAccountsToFile()
                    AddToHistory(ActiveAuthenticationUser, "Login", "", "Success")
                    TextBoxLoginUsername.Text = ""
                    TextBoxLoginPassword.Text = ""
                    ShowMain()
                    LogWriter("Login Success")
                    CheckAuthentication()
                Case "2"
                    'Failed Auth
                    MsgBox("Invalid Login Information" & vbCrLf & "Use same login that you would to log into the Alsalia.com website.", MsgBoxStyle.Critical)
                    TextBoxLoginPassword.Text = ""
                Case Else
                    ' The full reply is shown so an unexpected status can be read by the user.
                    MsgBox("Unknown Login Error: " & APIResult, MsgBoxStyle.Critical)
                    TextBoxLoginPassword.Text = ""
            End Select

        End If

        ' Runs after every click, including when validation failed or the login was rejected, so
        ' the ready label always reflects the current LastCheck values.
        CheckOkToUpload()

    End Sub

    Private Sub LinkLabelLogsViewAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelLogsViewAll.LinkClicked
        Try
            ' Opens the logs folder under the application directory. If starting explorer throws,
            ' the same path goes to the clipboard for the user to open by hand.
            Process.Start("explorer.exe", My.Application.Info.DirectoryPath & "\logs\")
        Catch exception1 As Exception
            LogWriter("LinkLabelLogsViewAll_LinkClicked Failure: " & exception1.ToString())
            Clipboard.SetText(My.Application.Info.DirectoryPath & "\logs\")
            MsgBox("There was a problem opening windows explorer.  The file path has been copied to your clipboard.  Please open windows explorer and paste the path into the location bar.")
        End Try
    End Sub

    Private Sub LinkLabelLogsRefresh_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelLogsRefresh.LinkClicked
        ShowLogs()
    End Sub

    Private Sub LinkLabelLogsBack_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelLogsBack.LinkClicked
        ShowGoBack()
    End Sub

    Private Sub LinkLabelAccountsBack_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelAccountsBack.LinkClicked
        ShowGoBack()
    End Sub

    ''' <summary>
    ''' Column indexes pick the action: 0 makes the row active and 4 removes it. Header clicks have
    ''' RowIndex -1 and are ignored. Values are read from CurrentRow, not from e.RowIndex.
    ''' </summary>
    Private Sub DataGridViewAccounts_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAccounts.CellClick
        Dim LocalDatagridview = DataGridViewAccounts
        Dim LocalAnswer As DialogResult

        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 0 'Active
                    ' The active choice is saved and authentication re-checked right away, so the
                    ' icon and tooltip follow the account just picked.
                    SetActiveAccount(LocalDatagridview.Rows(LocalDatagridview.CurrentRow.Index).Cells("account_username").Value.ToString, LocalDatagridview.Rows(LocalDatagridview.CurrentRow.Index).Cells("account_token").Value.ToString)
                    SaveAccountsToFile()
                    CheckAuthentication()

                Case 4 'Remove
                    ' Only Yes removes the account. No and Cancel both leave it in place.
                    LocalAnswer = MessageBox.Show("Are you sure you want to remove " & LocalDatagridview.Rows(LocalDatagridview.CurrentRow.Index).Cells("account_username").Value.ToString & "?" & vbCrLf & "You can add it back later by logging in again.", "Remove Login?", MessageBoxButtons.YesNoCancel)
                    If LocalAnswer = DialogResult.Yes Then
                        ' The logged-in flag is compared as the text "True". When the active row
                        ' is removed, the user falls back to "localuser" with an empty token, the
                        ' status is re-checked, the login screen is shown and the ready flag
                        ' recomputed.
                        If LocalDatagridview.Rows(LocalDatagridview.CurrentRow.Index).Cells("account_loggedin").Value.ToString = "True" Then
                            'Yes We are Active
                            ActiveAuthenticationUser = "localuser"
                            ActiveAuthenticationToken = ""
                            CheckAuthentication()
                            ShowLogin()
                            LogWriter("Removing Active Login - Forced Logout")
                            CheckOkToUpload()
                        End If

                        ' The username is logged before removal because it is read from the row
                        ' that is about to go.
                        LogWriter("Removing Login: " & LocalDatagridview.Rows(LocalDatagridview.CurrentRow.Index).Cells("account_username").Value.ToString)
                        LocalDatagridview.Rows.Remove(LocalDatagridview.CurrentRow)
                        ' Saved after the row is removed, so the file no longer has the account.
                        SaveAccountsToFile()
                    End If
            End Select
        End If

    End Sub

    Private Sub ButtonSupportCopy_Click(sender As Object, e As EventArgs) Handles ButtonSupportCopy.Click
        ' Copies whatever text the support info box currently holds.
        Clipboard.SetText(TextBoxSupportComputerInfo.Text)
    End Sub

    Private Sub LinkLabelRemoteSupport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelRemoteSupport.LinkClicked
        Try
            ' If the link can't be started, it is copied to the clipboard instead and the failure
            ' is logged.
            Process.Start(GlobalAppSupportRemoteLink)
        Catch exception1 As Exception
            LogWriter("LinkLabelRemoteSupport_LinkClicked Failure: " & exception1.ToString())
            Clipboard.SetText(GlobalAppSupportRemoteLink)
            MsgBox("There was a problem opening your web browser.  The link has been copied to your clipboard.  Please open your browser and paste the link into the address bar.")
        End Try
    End Sub

    Private Sub LinkLabelMainLoggedIn_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelMainLoggedIn.LinkClicked
        ' An empty token means no active login, so the login screen is shown. Otherwise the
        ' account list is shown.
        If ActiveAuthenticationToken = "" Then
            ShowLogin()
        Else
            ShowAccounts()
        End If
    End Sub

    Private Sub LinkLabelSupportEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelSupportEmail.LinkClicked
        Try
            ' The support address comes from app settings, with a built-in default. The same
            ' lookup is repeated for the clipboard fallback, which doesn't log the failure.
            Process.Start("mailto:" & GetGlobalAppSettingsWithDefaults("App_SupportEmail", "support@helpdesk.example"))
        Catch exception1 As Exception
            Clipboard.SetText(GetGlobalAppSettingsWithDefaults("App_SupportEmail", "support@helpdesk.example"))
            MsgBox("No default email client found on your computer.  The email address has been copied to your clipboard.")
        End Try
    End Sub

    Private Sub ButtonMainManualUpload_Click(sender As Object, e As EventArgs) Handles ButtonMainManualUpload.Click
        Dim FileBrowser As New OpenFileDialog
        Dim myFiles As String
        Dim myDirInfo As DirectoryInfo
        Dim DirectorySizeMB As Long

        ' The dialog filter lists only files named submit.edi. The name is still checked again
        ' below, ignoring case and spaces.
        FileBrowser.Filter = "Submit Edi|submit.edi"
        FileBrowser.Title = "Select the Submit.Edi File"
        FileBrowser.InitialDirectory = "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        If FileBrowser.ShowDialog = DialogResult.OK Then
            LogWriter("Manual Upload Selected: " & Path.GetDirectoryName(FileBrowser.FileName))
            myFiles = Path.GetFileName(FileBrowser.FileName)
            If myFiles.Trim.ToLower = "submit.edi" Then
                myDirInfo = New DirectoryInfo(Path.GetDirectoryName(FileBrowser.FileName))
                ' The whole folder that holds submit.edi is measured because the whole folder is
                ' what gets uploaded.
                DirectorySizeMB = DirectorySize(myDirInfo, True)
                ' The byte count is turned into MB and rounded up to a whole MB, so any part of a
                ' MB over the limit counts. For example, 105,000,000 bytes is 100.14 MB, which
                ' becomes 101 and fails a 100 MB limit.
                DirectorySizeMB = Math.Ceiling(DirectorySizeMB / 1024 / 1024)
                ' A size equal to the limit passes. For example, 100 MB against a 100 MB limit
                ' uploads.
                If DirectorySizeMB <= GlobalAppUploadSizeMB Then
                    ' The folder path is passed with a trailing backslash added.
                    ProcessUploadHandler(Path.GetDirectoryName(FileBrowser.FileName) & "\")
                Else
                    LogWriter("Manual Upload File Size Too Big: " & CStr(DirectorySizeMB))
                    MsgBox("The Directory is Too Big" & vbCrLf & "The directory was found but the total file size is too great.  Please remove any data that Is Not VNG files.", MsgBoxStyle.Critical)
                End If
            Else
                LogWriter("Manual Upload Selected: File Selected Not Submit.edi")
                MsgBox("You must select the submit.edi file for the VNG data you wish to upload.  This application will upload all files and folders within the directory where the submit.edi is located.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters: connection, version and authentication store the values CheckOkToUpload
    ''' reads, so it comes after them. Notices, settings and the critical-update check run last.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        LogWriter("Timer Start")
        CheckConnection()
        CheckVersion()
        CheckAuthentication()
        CheckOkToUpload()
        CheckNotices()
        UpdateGlobalAppSettingsFromAPIServer()
        CheckForCriticalUpdate()
        LogWriter("Timer End")
    End Sub

    Private Sub LinkLabelMainScan_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelMainScan.LinkClicked
        Dim DriveUsedSizeMB As Long = 0
        Dim EdiFound As Boolean = False

        LogWriter("Starting Scan for USB")

        ' Every ready drive is examined, not only removable ones. Drives that aren't ready, such
        ' as empty card readers, are skipped.
        For Each d As IO.DriveInfo In My.Computer.FileSystem.Drives
            If d.IsReady Then
                ' This measures the space used on the whole drive, not the size of the submit
                ' folder. Any other files on the stick count toward the limit. The result is
                ' rounded up to a whole MB.
                DriveUsedSizeMB = Math.Ceiling((d.TotalSize - d.TotalFreeSpace) / 1024 / 1024)
                LogWriter("Found Drive " & d.Name & " Used " & DriveUsedSizeMB & " MB")
                ' d.Name already ends in a backslash, so "E:\" gives "E:\submit.edi". Only the
                ' root is searched.
                If System.IO.File.Exists(d.Name & "submit.edi") Then
                    ' EdiFound is set even when the drive is too big, so the "not found" message
                    ' below is skipped and only the size message shows.
                    EdiFound = True
                    If DriveUsedSizeMB <= GlobalAppUploadSizeMB Then
                        LogWriter("Found submit.edi on " & d.Name)
                        iconUSB.Image = My.Resources.green
                        LastCheckUSBValue = "green"
                        ToolTip1.SetToolTip(iconUSB, "Ok")
                        ' The loop doesn't stop here. If several drives have submit.edi within the
                        ' limit, USBDetected is called for each one in turn.
                        USBDetected(d.Name)
                    Else
                        LogWriter("Found submit.edi on " & d.Name & " BUT drive size too big (over " & GlobalAppUploadSizeMB & " MB)")
                        iconUSB.Image = My.Resources.yellow
                        LastCheckUSBValue = "yellow"
                        ToolTip1.SetToolTip(iconUSB, "USB Size Too Big")
                        ' A message is shown for each too-big drive that has submit.edi, so
                        ' several drives can give several messages.
                        MsgBox("USB Too Big" & vbCrLf & "The USB drive was found but the total file size is too great.  Please remove any data that is not VNG files.", MsgBoxStyle.Critical)
                    End If

                End If
            End If
        Next
        ' Shown only when no ready drive had submit.edi in its root.
        If EdiFound = False Then
            MsgBox("USB Drive Not Found" & vbCrLf & "Make sure the USB is ready and can be seen by your computer.  It must have a submit.edi file in the root directory.  If you continue to have problems, use the Manual Upload button.")
            LogWriter("USB Drive Not Found")
        End If
    End Sub

    Private Sub LinkLabelUploadCompleteCopyLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelUploadCompleteCopyLink.LinkClicked
        ' Copies the link kept from the last upload.
        Clipboard.SetText(LastUploadedFileServerURL)
        MsgBox("Link Copied")
    End Sub

    Private Sub ButtonUploadComplete_Click(sender As Object, e As EventArgs) Handles ButtonUploadComplete.Click
        LogWriter("Save Upload Clicked: " & LastUploadedFileServerURL)
        Try
            ' The link is opened in the default handler. On failure it goes to the clipboard and
            ' the failure is logged.
            Process.Start(LastUploadedFileServerURL)
        Catch exception1 As Exception
            LogWriter("Save Upload Process Start Failure: " & exception1.ToString())
            Clipboard.SetText(LastUploadedFileServerURL)
            MsgBox("There was a problem opening your web browser.  The link has been copied to your clipboard.  Please open your browser and paste the link into the address bar.")
        End Try

        ' ShowGoBack runs whether or not the link opened.
        ShowGoBack()
    End Sub

    Private Sub LinkLabelWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelWebsite.LinkClicked
        Try
            ' Same fallback as the other links: if the browser can't be started, the URL goes to
            ' the clipboard and the failure is logged.
            Process.Start(GlobalAppAlsaliaWebsiteURL)
        Catch exception1 As Exception
            LogWriter("LinkLabelWebsite_LinkClicked Failure: " & exception1.ToString())
            Clipboard.SetText(GlobalAppAlsaliaWebsiteURL)
            MsgBox("There was a problem opening your web browser.  The link has been copied to your clipboard.  Please open your browser and paste the link into the address bar.")
        End Try
    End Sub

    Private Sub LinkLabelHistoryBack_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelHistoryBack.LinkClicked
        ShowGoBack()
    End Sub

    Private Sub LabelLog_Click(sender As Object, e As EventArgs) Handles LabelLog.Click
        ShowLogs()
    End Sub

    Private Sub LoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoginToolStripMenuItem.Click
        ShowLogin()
    End Sub

    Private Sub UploadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadToolStripMenuItem.Click
        ShowMain()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The exit source is passed on as the text "File Menu".
        ExitApplication("File Menu")
    End Sub

    Private Sub AccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountsToolStripMenuItem.Click
        ShowAccounts()
    End Sub

    Private Sub HistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HistoryToolStripMenuItem.Click
        ShowHistory()
    End Sub

    Private Sub LogsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogsToolStripMenuItem.Click
        ShowLogs()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ShowAbout()
    End Sub

    Private Sub SupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportToolStripMenuItem.Click
        ShowSupport()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only when disposing is True and it exists. The base
        ' Dispose sits in Finally so it still runs if that throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

' Runs the main window of a tray uploader that reads its settings and accounts from text files
' beside the executable and sends zipped USB drive contents to an API server. Form1_Load fixes the
' order: settings are parsed into the GlobalAPI* and GlobalApp* fields first, because every API
' request builds its URL from them. After that come the connection, account, version,
' authentication, notice, server-settings and critical-update checks. Each check talks to the
' server through APIRequest, which returns "digit:value" text, and records its result in a
' LastCheck* field and a coloured icon. A detected USB path flows through USBDetected,
' ProcessUploadHandler, SaveZipToUploads and APIUploadZipFile, and WebClient_UploadFileCompleted
' finishes the upload asynchronously.
Imports System.ComponentModel
Imports System.IO
Imports System.Globalization
Imports System.Net

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Fills GlobalAppSettings either from settings.txt or from built-in defaults, which are then
    ''' written to a new file. It then copies each entry into a typed field, falling back to the
    ''' default whenever an entry is missing, blank or fails its check. It has to run before any API
    ''' call, since the protocol, host, header name and paths are all set here.
    ''' </summary>
    Private Sub LoadGlobalAppSettings()
        LogWriter("Starting LoadGlobalAppSettings")
        'load Key values from Settings file and set defaults if settings file is missing
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\settings.txt") = True Then
            LogWriter("LoadGlobalAppSettings settings.txt found loading values from file")
            LoadGlobalAppSettingsFromFile()
        Else
            'set the defaults for testing
            'normally you'd load from file
            LogWriter("LoadGlobalAppSettings settings.txt NOT found, using defaults and creating file")
            GlobalAppSettings.Add("API_Host", "api.alsalia.example")
            GlobalAppSettings.Add("API_Protocol", "https://")
            GlobalAppSettings.Add("API_Header_Token", "ALSALIA_TOKEN")
            GlobalAppSettings.Add("API_Status", "/v1/status/")
            GlobalAppSettings.Add("API_Auth", "/v1/auth/")
            GlobalAppSettings.Add("API_Info", "/v1/info/")
            GlobalAppSettings.Add("API_Upload", "/v1/upload/")
            GlobalAppSettings.Add("API_Ok", "/v1/ok/")
            GlobalAppSettings.Add("API_IP", "/v1/ip/")
            GlobalAppSettings.Add("App_Version", "1")
            GlobalAppSettings.Add("App_AppSettingsVersion", "1")
            GlobalAppSettings.Add("App_AllowUploadWithOldVersions", "False")
            GlobalAppSettings.Add("App_DeleteFilesAfterUpload", "True")
            GlobalAppSettings.Add("App_MaxUploadSizeMB", "100")
            GlobalAppSettings.Add("App_AlsaliaWebsiteURL", "http://www.alsalia.example/")
            GlobalAppSettings.Add("App_AlsaliaWebsiteDisplay", "www.alsalia.example")
            GlobalAppSettings.Add("App_SupportEmail", "support@helpdesk.example")
            GlobalAppSettings.Add("App_SupportPhone", "555-555-0100")
            GlobalAppSettings.Add("App_SupportRemoteLink", "http://remotesupport.itservice.example/")
            GlobalAppSettings.Add("App_AboutShortDesc", "This application uploads VNG test results to Alsalia.example")
            'save the file with defaults
            SaveGlobalAppSettingsToFile()
        End If
        LogWriter("Parsing LoadGlobalAppSettings Values")
        'Set the Global App settings to variables by parsing including defaults if missing
        Dim tmpStoreString As String = ""
        GlobalAppVersion = GetGlobalAppSettingsWithDefaults("App_Version", "1")
        GlobalAppSettingsVersion = GetGlobalAppSettingsWithDefaults("App_AppSettingsVersion", "1")
        tmpStoreString = GetGlobalAppSettingsWithDefaults("App_MaxUploadSizeMB", "100")
        ' Numeric text is converted with CLng, so "12.7" becomes 13. Anything above 1000 is
        ' clamped, so "2500" gives 1000. Non-numeric text such as "abc" changes nothing.
        If IsNumeric(tmpStoreString) Then
            GlobalAppUploadSizeMB = CLng(tmpStoreString)
            If GlobalAppUploadSizeMB > 1000 Then
                GlobalAppUploadSizeMB = 1000
            End If
        End If
        ' Trimming and lowercasing let " TRUE " count as true. Any other word, such as "yes", is
        ' ignored rather than converted.
        tmpStoreString = GetGlobalAppSettingsWithDefaults("App_AllowUploadWithOldVersions", "False").Trim.ToLower
        If tmpStoreString = "true" Or tmpStoreString = "false" Then
            GlobalAppAllowUploadWithOldVersions = CBool(tmpStoreString)
        End If
        tmpStoreString = GetGlobalAppSettingsWithDefaults("App_DeleteFilesAfterUpload", "True").Trim.ToLower
        If tmpStoreString = "true" Or tmpStoreString = "false" Then
            GlobalAppDeleteFilesAfterUpload = CBool(tmpStoreString)
        End If
        ' The suffix test below means a host edited in the file can only point at a subdomain
        ' ending in that suffix; otherwise the default host is used.
        GlobalAPIHost = GetGlobalAppSettingsWithDefaults("API_Host", "api.alsalia.example")
        'make sure that GlobalAPIHost is at least 17 characters and ends with .alsalia.example
        'in theory this would prevent the API from not being sent to a bad location
        If GlobalAPIHost.Length >= 17 Then
            ' ".alsalia.example" is exactly 16 characters, so this compares the whole suffix.
            ' "api.alsalia.example" passes; ".alsalia.example" (16) is rejected above as too
            ' short.
            If GlobalAPIHost.Substring(GlobalAPIHost.Length - 16) <> ".alsalia.example" Then
                GlobalAPIHost = "api.alsalia.example"
                LogWriter("LoadGlobalAppSettings API_Host Error: Entry does not end with .alsalia.example")
            End If
        Else
            GlobalAPIHost = "api.alsalia.example"
            LogWriter("LoadGlobalAppSettings API_Host Error: Entry is too short")
        End If
        GlobalAPIProtocol = GetGlobalAppSettingsWithDefaults("API_Protocol", "https://")
        Select Case GlobalAPIProtocol
            Case "http://"
                GlobalAPIProtocol = "http://"
            Case "https://"
                GlobalAPIProtocol = "https://"
            Case Else
                GlobalAPIProtocol = "https://"
                LogWriter("LoadGlobalAppSettings API_Protocol Error: Entry is Not Valid")
        End Select
        ' This value is the header name, not the token itself; every request sends the active
        ' token under this name.
        GlobalAPIHeaderToken = GetGlobalAppSettingsWithDefaults("API_Header_Token", "ALSALIA_TOKEN")

        GlobalAPIStatus = GetGlobalAppSettingsWithDefaults("API_Status", "/v1/status/")
        GlobalAPIAuth = GetGlobalAppSettingsWithDefaults("API_Auth", "/v1/auth/")
        GlobalAPIInfo = GetGlobalAppSettingsWithDefaults("API_Info", "/v1/info/")
        GlobalAPIUpload = GetGlobalAppSettingsWithDefaults("API_Upload", "/v1/upload/")
        GlobalAPIOk = GetGlobalAppSettingsWithDefaults("API_Ok", "/v1/ok/")
        GlobalAPIPublicIP = GetGlobalAppSettingsWithDefaults("API_IP", "/v1/ip/")
        GlobalAppAlsaliaWebsiteURL = GetGlobalAppSettingsWithDefaults("App_AlsaliaWebsiteURL", "http://www.alsalia.example/")
        If GlobalAppAlsaliaWebsiteURL.Substring(0, 4) <> "http" Then
            GlobalAppAlsaliaWebsiteURL = "http://www.alsalia.example/"
            LogWriter("LoadGlobalAppSettings App_AlsaliaWebsiteURL Error: Entry is Not Valid")
        End If
        GlobalAppSupportRemoteLink = GetGlobalAppSettingsWithDefaults("App_SupportRemoteLink", "http://remotesupport.itservice.example/")
        If GlobalAppSupportRemoteLink.Substring(0, 4) <> "http" Then
            GlobalAppSupportRemoteLink = "http://remotesupport.itservice.example/"
            LogWriter("LoadGlobalAppSettings App_SupportRemoteLink Error: Entry is Not Valid")
        End If
        'Load some provided values into the UI
        LinkLabelWebsite.Text = GetGlobalAppSettingsWithDefaults("App_AlsaliaWebsiteDisplay", "www.alsalia.example")
        LabelAboutDesc.Text = GetGlobalAppSettingsWithDefaults("App_AboutShortDesc", "This application uploads VNG test results to Alsalia.example")
        ' The phone setting is shown with a fixed text prefix, while the other UI values are shown
        ' exactly as stored.
        LabelSupportPhone.Text = "Phone Support " & GetGlobalAppSettingsWithDefaults("App_SupportPhone", "555-555-0100")
        LinkLabelSupportEmail.Text = GetGlobalAppSettingsWithDefaults("App_SupportEmail", "support@helpdesk.example")
        'always save to update with default values if missing
        SaveGlobalAppSettingsToFile()

        LogWriter("End LoadGlobalAppSettings")
    End Sub

    ''' <summary>
    ''' Rebuilds GlobalAppSettings from settings.txt, which holds one "key|value" pair per line with
    ''' both sides trimmed. Blank lines and lines that do not split into exactly two parts are
    ''' skipped, so "a|b|c" and "a" are ignored. When a key repeats, the first line wins because
    ''' later ones fail the ContainsKey test.
    ''' </summary>
    Private Sub LoadGlobalAppSettingsFromFile()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\settings.txt") = True Then
            ' The dictionary is cleared first, so keys absent from the file are gone until
            ' defaults are supplied by GetGlobalAppSettingsWithDefaults.
            GlobalAppSettings.Clear()
            Dim fileReader As System.IO.StreamReader
            fileReader = My.Computer.FileSystem.OpenTextFileReader(My.Application.Info.DirectoryPath & "\settings.txt")
            Dim stringReader As String
            stringReader = fileReader.ReadLine
            While stringReader IsNot Nothing
                If stringReader.Trim <> "" Then
                    Dim tempArray As String()
                    tempArray = stringReader.Split("|"c)
                    If tempArray.Length = 2 Then
                        If GlobalAppSettings.ContainsKey(tempArray(0).Trim) = False Then
                            GlobalAppSettings.Add(tempArray(0).Trim, tempArray(1).Trim)
                        End If
                    End If
                End If
                stringReader = fileReader.ReadLine
            End While
            fileReader.Close()
            fileReader.Dispose()
            fileReader = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rewrites settings.txt from scratch in the same "key|value" format the loader reads, one line
    ''' per dictionary entry. Deleting first matters because AppendText would otherwise add the
    ''' pairs to the old contents.
    ''' </summary>
    Private Sub SaveGlobalAppSettingsToFile()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\settings.txt") = True Then
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\settings.txt")
        End If
        Dim SW As StreamWriter
        SW = File.AppendText(My.Application.Info.DirectoryPath & "\settings.txt")
        For Each tmpKeyValue As KeyValuePair(Of String, String) In GlobalAppSettings
            SW.WriteLine(tmpKeyValue.Key & "|" & tmpKeyValue.Value)
        Next
        SW.Close()
        SW = Nothing
    End Sub

    ''' <summary>
    ''' When the server reports a settings version different from the local one, this stores the new
    ''' version and asks the server for every other key. Only non-blank replies that differ from the
    ''' stored values are written, and then the file is saved. Only the dictionary and file change
    ''' here; the typed Global* fields keep their parsed values until LoadGlobalAppSettings runs
    ''' again.
    ''' </summary>
    Private Sub UpdateGlobalAppSettingsFromAPIServer()
        Dim tmpStoreString As String = ""

        'update settings version first
        tmpStoreString = APIGetInfoOnlySuccessElseBlank("LatestClientAppSettings")
        ' A failed lookup returns "", which also differs from the stored version, so that case
        ' takes this branch too. The loop below then keeps existing values, because blank replies
        ' are not written.
        If GlobalAppSettingsVersion <> tmpStoreString Then
            LogWriter("UpdateGlobalAppSettingsFromAPIServer Version Updated: " & tmpStoreString)
            GlobalAppSettings("App_AppSettingsVersion") = tmpStoreString
            ' ToList takes a snapshot, because assigning entries while enumerating the dictionary
            ' itself would throw InvalidOperationException.
            For Each tmpKeyValue As KeyValuePair(Of String, String) In GlobalAppSettings.ToList()
                Select Case tmpKeyValue.Key
                    ' This empty case leaves App_Version as read from the local file; the server
                    ' never overwrites it.
                    Case "App_Version"
                    Case Else
                        tmpStoreString = APIGetInfoOnlySuccessElseBlank(tmpKeyValue.Key)
                        If tmpStoreString <> "" Then
                            If tmpStoreString <> tmpKeyValue.Value Then
                                GlobalAppSettings(tmpKeyValue.Key) = tmpStoreString
                            End If
                        End If
                End Select
            Next
            SaveGlobalAppSettingsToFile()
        Else
            LogWriter("UpdateGlobalAppSettingsFromAPIServer Ok")
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for a missing key and returns whitespace values untouched, unlike
    ''' GetGlobalAppSettingsWithDefaults.
    ''' </summary>
    Private Function GetGlobalAppSettings(ByVal inKey As String) As String
        GetGlobalAppSettings = ""
        If GlobalAppSettings.ContainsKey(inKey) = True Then
            GetGlobalAppSettings = GlobalAppSettings(inKey)
        End If
    End Function

    ''' <summary>
    ''' Returns inDefault when the key is missing or its value is only whitespace. Otherwise it
    ''' returns the stored value untrimmed, e.g. "  " gives the default but " 5 " stays " 5 ". The
    ''' default is never stored in the dictionary.
    ''' </summary>
    Private Function GetGlobalAppSettingsWithDefaults(ByVal inKey As String, ByVal inDefault As String) As String
        GetGlobalAppSettingsWithDefaults = ""
        If GlobalAppSettings.ContainsKey(inKey) = True Then
            GetGlobalAppSettingsWithDefaults = GlobalAppSettings(inKey)
        End If
        If GetGlobalAppSettingsWithDefaults.Trim = "" Then
            GetGlobalAppSettingsWithDefaults = inDefault
        End If
    End Function

    ''' <summary>
    ''' Adds up the byte lengths of the files in dInfo. With includeSubDir True it recurses into
    ''' every nested folder, passing True down each level. Any exception from enumeration, such as
    ''' denied access, propagates to the caller.
    ''' </summary>
    Private Function DirectorySize(ByVal dInfo As System.IO.DirectoryInfo, ByVal includeSubDir As Boolean) As Long
        Dim totalSize As Long = dInfo.EnumerateFiles().
                        Sum(Function(file) file.Length)
        If includeSubDir = True Then
            totalSize += dInfo.EnumerateDirectories().
                        Sum(Function(dir) DirectorySize(dir, True))
        End If
        Return totalSize
    End Function

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LogWriter("Starting Application >>>>>>>>>>>>>>>")
        ShowContextMenuItem.Text = "Hide"

        Dim ExecAssembly As System.Reflection.Assembly
        ExecAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim sN As System.Reflection.AssemblyName
        sN = ExecAssembly.GetName
        Dim v As System.Version
        v = sN.Version
        ' Shows all four assembly version parts, e.g. 1.0.0.0. The same text goes to both labels
        ' and the log.
        LabelAboutVersion.Text = "Version: " & v.Major & "." & v.Minor & "." & v.Build & "." & v.Revision
        LabelSupportVersion.Text = "Version: " & v.Major & "." & v.Minor & "." & v.Build & "." & v.Revision
        LogWriter("GetExecutingAssembly.GetName.Version: " & v.Major & "." & v.Minor & "." & v.Build & "." & v.Revision)

        ' Settings load before any network step, because CheckConnection and the later checks
        ' build their URLs from the parsed globals.
        LoadGlobalAppSettings()

        ' CheckConnection runs before LoadAccounts because LoadAccounts reads
        ' LastCheckConnectValue to decide whether to verify every account.
        CheckConnection() 'get public ip
        LoadAccounts()
        CheckVersion()
        CheckAuthentication()
        ShowGoBack()
        CheckNotices()
        'Update settings from the API server to see if any updates were made
        UpdateGlobalAppSettingsFromAPIServer()
        'check for updates server side and direct to a critical update required screen
        CheckForCriticalUpdate() 'if critical update is found this runs and stops 
        ' This is reached only when CheckForCriticalUpdate did not end the application.
        CheckOkToUpload()
    End Sub

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing only hides to the tray; ExitApplication is the real exit. A Windows shutdown or
        ' logoff is let through so it is not held up.
        If e.CloseReason <> CloseReason.WindowsShutDown Then
            e.Cancel = True 'do not close set to hide
            HideMainWindow()
        End If
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowContextMenuItem.Click
        ToggleMainWindow()
    End Sub

    Private Sub ExitContextMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitContextMenuItem.Click
        ExitApplication("Tray Icon")
    End Sub

    ''' <summary>
    ''' Minimizing from the title bar is treated like closing, so the window also leaves the taskbar
    ''' and is reachable only from the tray.
    ''' </summary>
    Private Sub Form1_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then
            HideMainWindow()
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ToggleMainWindow()
    End Sub

    ''' <summary>
    ''' The tray icon is hidden and disposed before End, so no stale icon stays in the notification
    ''' area. End terminates the process at once without raising FormClosing, which is why it
    ''' bypasses the hide-to-tray cancel.
    ''' </summary>
    Private Sub ExitApplication(ByVal inCalledFrom As String)
        LogWriter("Exiting Application (" & inCalledFrom & ") ---------------------------")
        NotifyIcon1.Visible = False
        NotifyIcon1.Dispose()
        End
    End Sub

    ''' <summary>
    ''' The context menu text always names the action the next click will take, so it reads "Show"
    ''' while hidden and "Hide" while shown.
    ''' </summary>
    Private Sub HideMainWindow()
        ShowContextMenuItem.Text = "Show"
        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = False
    End Sub
    Private Sub ShowMainWindow()
        ShowContextMenuItem.Text = "Hide"
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

    ''' <summary>
    ''' WindowState is the only shown/hidden flag, so any non-minimized state counts as shown and is
    ''' hidden.
    ''' </summary>
    Private Sub ToggleMainWindow()
        If Me.WindowState = FormWindowState.Minimized Then
            ShowMainWindow()
        Else
            HideMainWindow()
        End If
    End Sub

    ''' <summary>
    ''' Offers an upload when the drive at inPath holds submit.edi and its used space fits the size
    ''' limit. inPath must end with a separator, because "submit.edi" is appended directly, e.g.
    ''' "E:\" gives "E:\submit.edi". When the file is absent, nothing happens beyond the connection
    ''' recheck.
    ''' </summary>
    Private Sub USBDetected(ByVal inPath As String)
        CheckConnection() 'recheck connections
        If System.IO.Directory.Exists(inPath) = True Then
            Dim USBInfo As New DriveInfo(inPath)
            Dim dirSizeLong As Long = 0
            ' This is used space on the whole drive, not just its files. "/" is floating division
            ' and the result is rounded up, e.g. 150,000,000 bytes gives 143.05, stored as 144
            ' MB.
            dirSizeLong = Math.Ceiling((USBInfo.TotalSize - USBInfo.TotalFreeSpace) / 1024 / 1024)
            'find the file
            If System.IO.File.Exists(inPath & "submit.edi") = True Then 'found it
                ' The limit is inclusive: with a 100 MB limit, 100 MB used passes and 101 MB is
                ' rejected.
                If dirSizeLong <= GlobalAppUploadSizeMB Then
                    If MessageBox.Show("Would you Like to upload this USB drive to Alsalia for processing?", "Upload To Alsalia", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        Me.Show()
                        'start Upload
                        ProcessUploadHandler(inPath)
                    End If
                Else
                    ' The USB icon is set to yellow and the value recorded, so the support screen
                    ' reports the oversize state.
                    iconUSB.Image = My.Resources.yellow
                    LastCheckUSBValue = "yellow"
                    ToolTip1.SetToolTip(iconUSB, "USB Size Too Big")
                    MsgBox("USB Too Big" & vbCrLf & "The USB drive was found but the total file size is too great.  Please remove any data that Is Not VNG files.", vbOKOnly + vbCritical)
                End If
            End If
        Else
            LogWriter("USBDetected Error: Path Not Found: " & inPath)
        End If
    End Sub

    ''' <summary>
    ''' Empties inPath but keeps the folder itself. Top-level files are deleted first, then each
    ''' subfolder recursively. Each failure is logged and skipped, so a locked file leaves the rest
    ''' of the deletion running and can leave the drive partly emptied.
    ''' </summary>
    Private Sub DeleteFilesAndFolders(ByVal inPath As String)
        LogWriter("Starting DeleteFilesAndFolders: " & inPath)
        Dim DeleteFileEntry As String = ""
        For Each DeleteFileEntry In System.IO.Directory.GetFiles(inPath)
            Try
                System.IO.File.Delete(DeleteFileEntry)
            Catch tmpError As Exception
                LogWriter("Error Deleting File (" & DeleteFileEntry & "): " & tmpError.ToString)
            End Try
        Next

        For Each DeleteFileEntry In System.IO.Directory.GetDirectories(inPath)
            Try
                System.IO.Directory.Delete(DeleteFileEntry, True)
            Catch tmpError As Exception
                LogWriter("Error Deleting Directory (" & DeleteFileEntry & "): " & tmpError.ToString)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Re-runs the connection, version, authentication and upload checks so that AllOkToUpload
    ''' reflects the current state rather than the state at startup. With more than one account row,
    ''' the user must confirm which login is active. It then zips the drive and starts the upload.
    ''' </summary>
    Private Sub ProcessUploadHandler(ByVal inPath As String)
        Dim tmpZipFilePath As String = ""
        Dim tmpOKToUploadCreatedZip As Boolean = False

        LabelUploadingStatus.Text = "Preparing to Upload"
        ShowUploading()
        'check conn and API status, authentication and version status here.
        CheckConnection()
        CheckVersion()
        CheckAuthentication()
        CheckOkToUpload()
        If AllOkToUpload = True Then
            'if more than 1 account show you are logged in as  click ok to continue, no stop
            If DataGridViewAccounts.Rows.Count > 1 Then
                If MessageBox.Show("You have more than one login.  You are currently logged in as " & ActiveAuthenticationUser & ".  Click Yes to continue or No to stop and change login.", "Upload To Alsalia", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    tmpOKToUploadCreatedZip = True
                Else
                    tmpOKToUploadCreatedZip = False
                    ShowAccounts()
                End If
            Else
                tmpOKToUploadCreatedZip = True
            End If
            If tmpOKToUploadCreatedZip = True Then
                'create zip file here
                LabelUploadingStatus.Text = "Creating Zip File"
                tmpZipFilePath = SaveZipToUploads(inPath)
                ' An empty path means SaveZipToUploads failed and has already shown its own error.
                If tmpZipFilePath <> "" Then
                    LabelUploadingStatus.Text = "Uploading..."
                    ' The upload is asynchronous, so this returns before the server replies. The
                    ' deletion below therefore runs while the upload is still in progress. It
                    ' works on the source drive, and the upload reads the separate zip under the
                    ' uploads folder.
                    APIUploadZipFile(tmpZipFilePath)
                    If GlobalAppDeleteFilesAfterUpload = True Then
                        DeleteFilesAndFolders(inPath)
                    End If
                Else
                    ShowGoBack()
                End If
            End If
        Else
            LogWriter("ProcessUploadHandler Error: Not AllOkToUpload")
            MsgBox("Not Ready to Upload" & vbCrLf & "Please check connection, status and authentication.", vbOKOnly + vbCritical)
            ShowGoBack()
        End If
    End Sub

    ''' <summary>
    ''' Appends a tab-separated timestamp and message to a per-day file such as
    ''' logs\log_yyyyMMdd.txt. The logs folder is created on first use. The same text is also
    ''' mirrored to LabelLog. The file is opened and closed on every call.
    ''' </summary>
    Private Sub LogWriter(ByVal line As String)
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\logs\") = False Then
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\logs\")
        End If
        Dim SW As StreamWriter
        SW = File.AppendText(My.Application.Info.DirectoryPath & "\logs\" & "log_" & Now().ToString("yyyyMMdd") & ".txt")
        SW.WriteLine(Now().ToString() & vbTab & line)
        SW.Close()
        UpdateLastLogStatus(line)
    End Sub

    Private Sub UpdateLastLogStatus(ByVal line As String)
        LabelLog.Text = line
    End Sub

    ''' <summary>
    ''' Writes five tab-separated fields per line. ShowHistory loads only lines with exactly five
    ''' fields, so a tab inside any argument would keep that line off the History tab.
    ''' </summary>
    Private Sub AddToHistory(ByVal username As String, ByVal action As String, ByVal details As String, ByVal results As String)
        Dim SW As StreamWriter
        SW = File.AppendText(My.Application.Info.DirectoryPath & "\history.txt")
        SW.WriteLine(Now().ToString() & vbTab & username & vbTab & action & vbTab & details & vbTab & results)
        SW.Close()
        SW = Nothing
    End Sub

#Region "Account Functions"

    ''' <summary>
    ''' Fills the accounts grid from accounts.txt, one row per line with six tab-separated fields in
    ''' grid column order: logged-in flag, username, status, verified time, action and token. Lines
    ''' with any other field count are skipped. If the file is missing, the grid is left as it was.
    ''' </summary>
    Private Sub LoadAccounts()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\accounts.txt") = True Then
            DataGridViewAccounts.Rows.Clear()
            Dim fileReader As System.IO.StreamReader
            fileReader = My.Computer.FileSystem.OpenTextFileReader(My.Application.Info.DirectoryPath & "\accounts.txt")
            Dim stringReader As String
            stringReader = fileReader.ReadLine
            Dim tmpRow As DataGridViewRow
            While stringReader IsNot Nothing
                If stringReader.Trim <> "" Then
                    Dim tempArray As String()
                    tempArray = stringReader.Split(vbTab)
                    If tempArray.Length = 6 Then
                        ' Only the exact text "True" marks the active account. If several lines
                        ' are marked, the last one read becomes ActiveAuthenticationUser and
                        ' ActiveAuthenticationToken.
                        If tempArray(0).Trim = "True" Then
                            ActiveAuthenticationUser = tempArray(1).Trim
                            ActiveAuthenticationToken = tempArray(5).Trim
                        End If
                        DataGridViewAccounts.Rows.Add(tempArray)
                    End If
                End If
                stringReader = fileReader.ReadLine
            End While
            fileReader.Close()
            fileReader.Dispose()
            fileReader = Nothing
            ' Rows are sorted by username after loading, so the grid order does not follow the
            ' file order.
            DataGridViewAccounts.Sort(account_username, System.ComponentModel.ListSortDirection.Ascending)
        End If
        'after everything is loaded call a check on all users if connection is available.
        If LastCheckConnectValue = "green" Then
            CheckAllAccounts()
        End If
    End Sub

    ''' <summary>
    ''' Makes username the active account and marks its grid row "True" and every other row "False".
    ''' Rows are matched trimmed and case-insensitively, so "Bob " matches "bob". The grid is not
    ''' saved to file here.
    ''' </summary>
    Private Sub SetActiveAccount(ByVal username As String, ByVal authtoken As String)
        ActiveAuthenticationUser = username
        ActiveAuthenticationToken = authtoken
        Dim tmpRow As DataGridViewRow
        For Each tmpRow In DataGridViewAccounts.Rows
            'set accounts not logged in to false both before or after script edit
            If tmpRow.Cells("account_username").Value.Trim.ToLower = username.Trim.ToLower Then
                tmpRow.Cells("account_loggedin").Value = "True"
            Else
                tmpRow.Cells("account_loggedin").Value = "False"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks a matching row (same trimmed, case-insensitive comparison) as logged in, Ok, verified
    ''' now, with the new token. If no row matches, it appends a row with the values in the same
    ''' column order that LoadAccounts expects. Other rows' logged-in flags are left as they are.
    ''' </summary>
    Private Sub AddUpdateAccounts(ByVal username As String, ByVal authtoken As String)
        Dim tmpRow As DataGridViewRow
        Dim blnFound As Boolean = False
        For Each tmpRow In DataGridViewAccounts.Rows
            'set accounts not logged in to false both before or after script edit
            If tmpRow.Cells("account_username").Value.Trim.ToLower = username.Trim.ToLower Then
                blnFound = True
                tmpRow.Cells("account_loggedin").Value = "True"
                tmpRow.Cells("account_status").Value = "Ok"
                tmpRow.Cells("account_verified").Value = Now().ToString
                tmpRow.Cells("account_action").Value = "Remove"
                tmpRow.Cells("account_token").Value = authtoken
            End If
        Next
        If blnFound = False Then
            DataGridViewAccounts.Rows.Add("True", username, "Ok", Now().ToString, "Remove", authtoken)
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid row except the placeholder new row as tab-joined cell text, with null
    ''' cells written as "". The StreamWriter constructor overwrites accounts.txt, so the file
    ''' always mirrors the grid.
    ''' </summary>
    Private Sub SaveAccountsToFile()
        Dim linesAccounts = From row As DataGridViewRow In DataGridViewAccounts.Rows.Cast(Of DataGridViewRow)()
                   Where Not row.IsNewRow
                   Select Array.ConvertAll(row.Cells.Cast(Of DataGridViewCell).ToArray(),
                                           Function(c) If(c.Value IsNot Nothing, c.Value.ToString(), ""))

        Using outputFile As New StreamWriter(My.Application.Info.DirectoryPath & "\accounts.txt")
            For Each line In linesAccounts
                outputFile.WriteLine(String.Join(vbTab, line))
            Next
        End Using
    End Sub

#End Region

#Region "Zip Functions"

    ''' <summary>
    ''' Zips inPath into uploads\yyyy\MM\ under the application folder. In the date format, "\\" is
    ''' an escaped literal backslash, which produces a year folder and a month subfolder. Returns
    ''' the full zip path, or "" after any failure.
    ''' </summary>
    Private Function SaveZipToUploads(ByVal inPath As String) As String
        Dim tmpUploadDir As String = My.Application.Info.DirectoryPath & "\uploads\" & System.DateTime.Now.ToString("yyyy\\MM", CultureInfo.InvariantCulture) & "\"
        ' Dots are removed from the username and the time is added to the second, e.g. user
        ' "j.doe" gives "jdoe_" followed by 14 digits and ".zip". Two zips in the same second
        ' would share a name, and CreateFromDirectory throws if the file already exists.
        Dim tmpZipFileName As String = ActiveAuthenticationUser.Replace(".", "") & "_" & System.DateTime.Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) & ".zip"
        LogWriter("Starting SaveZipToUploads for: " & inPath)
        Try
            If System.IO.Directory.Exists(tmpUploadDir) = False Then
                System.IO.Directory.CreateDirectory(tmpUploadDir)
            End If
            LogWriter("SaveZipToUploads creating: " & tmpUploadDir & tmpZipFileName)
            ' With includeBaseDirectory False, the drive's contents sit at the root of the archive
            ' rather than inside a folder.
            System.IO.Compression.ZipFile.CreateFromDirectory(inPath, tmpUploadDir & tmpZipFileName, IO.Compression.CompressionLevel.Fastest, False)
        Catch tmpError As Exception
            LogWriter("Error Zipping: " & tmpError.ToString)
            MsgBox("Error Creating Zip File" & vbCrLf & "Please contact support or try again later.", vbOKOnly + vbCritical)
            ' Both parts are blanked so that the concatenation below yields "", the failure signal
            ' ProcessUploadHandler checks for.
            tmpUploadDir = ""
            tmpZipFileName = ""
        End Try
        SaveZipToUploads = tmpUploadDir & tmpZipFileName
    End Function

    ''' <summary>
    ''' Starts an asynchronous upload of the zip to the upload path and returns immediately. The two
    ''' handlers report progress and the outcome. Because the upload starts from the UI thread,
    ''' WebClient raises these events back on that thread, which lets the handlers update controls
    ''' directly.
    ''' </summary>
    Private Sub APIUploadZipFile(ByVal inFile As String)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        Dim wc As New WebClient

        wc.Headers.Add(GlobalAPIHeaderToken, ActiveAuthenticationToken) 'x-header-token

        AddHandler wc.UploadProgressChanged, AddressOf WebClient_UploadProgressChanged 'for progressbar
        AddHandler wc.UploadFileCompleted, AddressOf WebClient_UploadFileCompleted 'on finish
        wc.UploadFileAsync(New Uri(GlobalAPIProtocol & GlobalAPIHost & GlobalAPIUpload), inFile)  'upload file asynchronously
    End Sub

    Private Sub WebClient_UploadProgressChanged(sender As Object, e As UploadProgressChangedEventArgs)
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' A reply starting with "1:" is success, and the text after those two characters, trimmed, is
    ''' the uploaded file's server URL. A transport error is turned into "0:" plus the message, so
    ''' it fails the same test and is recorded as a failed upload in history.
    ''' </summary>
    Private Sub WebClient_UploadFileCompleted(sender As Object, e As UploadFileCompletedEventArgs)
        Dim tmpResponse As String = ""
        ProgressBar1.Visible = False
        If e.Error Is Nothing Then
            tmpResponse = System.Text.Encoding.UTF8.GetString(e.Result)
        Else
            tmpResponse = "0:" & e.Error.Message
        End If
        LogWriter("APIUploadZipFile Response: " & tmpResponse)
        If tmpResponse.StartsWith("1:") Then
            LastUploadedFileServerURL = tmpResponse.Substring(2).Trim
            TextBoxUploadCompletedURL.Text = LastUploadedFileServerURL
            AddToHistory(ActiveAuthenticationUser, "Upload", LastUploadedFileServerURL, "Success")
            ShowUploadComplete()
        Else
            AddToHistory(ActiveAuthenticationUser, "Upload", tmpResponse, "Failed")
            MsgBox("Upload Failed" & vbCrLf & "Please contact support or try again later.", vbOKOnly + vbCritical)
            ShowGoBack()
        End If
    End Sub

#End Region

#Region "API Functions"

    ''' <summary>
    ''' Every API reply is a status digit, one separator and a value, such as "1:abc". A call
    ''' that fails is logged and gives "0:" and the message, so callers can always read the digit.
    ''' </summary>
    Private Function APIRequest(ByVal inPath As String, ByVal authtoken As String, Optional ByVal inValues As Specialized.NameValueCollection = Nothing) As String
        Dim tmpResponse As String = ""
        Try
            Using wc As New WebClient
                ' The token goes in the configured header on every call. APIGetAuth passes ""
                ' because no token exists before login.
                wc.Headers.Add(GlobalAPIHeaderToken, authtoken)
                ' With no form values the request is a GET via DownloadString. With values it is a
                ' form POST via UploadValues, whose byte reply is decoded as UTF-8.
                If inValues Is Nothing Then
                    tmpResponse = wc.DownloadString(GlobalAPIProtocol & GlobalAPIHost & inPath)
                Else
                    tmpResponse = System.Text.Encoding.UTF8.GetString(wc.UploadValues(GlobalAPIProtocol & GlobalAPIHost & inPath, inValues))
                End If
            End Using
        Catch tmpError As Exception
            LogWriter("APIRequest Error (" & inPath & "): " & tmpError.Message)
            tmpResponse = "0:" & tmpError.Message
        End Try
        ' An empty body is turned into a "0:" reply, so callers that read the first character
        ' always have one.
        If tmpResponse = "" Then
            tmpResponse = "0:Empty Response"
        End If
        APIRequest = tmpResponse
    End Function

    ''' <summary>
    ''' Posts username and password as form fields with an empty token. The raw "digit:value" reply
    ''' is returned for the caller to interpret.
    ''' </summary>
    Private Function APIGetAuth(ByVal username As String, ByVal password As String) As String
        Dim tmpValues As New Specialized.NameValueCollection
        tmpValues.Add("username", username)
        tmpValues.Add("password", password)
        APIGetAuth = APIRequest(GlobalAPIAuth, "", tmpValues)
    End Function

    Private Function APIGetAuthenticationStatus(ByVal authtoken As String) As String
        APIGetAuthenticationStatus = APIRequest(GlobalAPIStatus, authtoken)
    End Function

    ''' <summary>
    ''' Checks the status of whichever account is currently active.
    ''' </summary>
    Private Function APIGetStatus() As String
        APIGetStatus = APIGetAuthenticationStatus(ActiveAuthenticationToken)
    End Function

    ''' <summary>
    ''' Asks the info endpoint for one key, which is escaped into the path, e.g. "a b" becomes
    ''' "a%20b". A reply starting with "1" yields everything after its first two characters,
    ''' untrimmed. Any other reply yields "", so callers cannot tell a failure from a blank value.
    ''' </summary>
    Private Function APIGetInfoOnlySuccessElseBlank(ByVal inKey As String) As String
        Dim tmpResponse As String = APIRequest(GlobalAPIInfo & Uri.EscapeDataString(inKey), ActiveAuthenticationToken)
        APIGetInfoOnlySuccessElseBlank = ""
        If tmpResponse.Substring(0, 1) = "1" Then
            APIGetInfoOnlySuccessElseBlank = tmpResponse.Substring(2)
        End If
    End Function

#End Region

#Region "Check Functions"

    ''' <summary>
    ''' Uses the public-IP endpoint as the reachability test. A reply starting with "1" stores the
    ''' IP and sets green; any other reply, including a failed request, sets red. LoadAccounts and
    ''' the support screen read LastCheckConnectValue.
    ''' </summary>
    Private Sub CheckConnection()
        Dim tmpResponse As String = ""
        LogWriter("Starting CheckConnection")
        tmpResponse = APIRequest(GlobalAPIPublicIP, ActiveAuthenticationToken)
        LogWriter("CheckConnection Response: " & tmpResponse)
        If tmpResponse.Substring(0, 1) = "1" Then
            LastCheckPublicIPValue = tmpResponse.Substring(2).Trim
            iconConnection.Image = My.Resources.green
            LastCheckConnectValue = "green"
            ToolTip1.SetToolTip(iconConnection, "Ok (" & LastCheckPublicIPValue & ")")
        Else
            iconConnection.Image = My.Resources.red
            LastCheckConnectValue = "red"
            ToolTip1.SetToolTip(iconConnection, "Cannot reach the Alsalia server.  Please check your internet connection.")
        End If
    End Sub

    ''' <summary>
    ''' Versions such as "1" or "0.5" are compared as numbers.
    ''' </summary>
    Private Sub CheckVersion()
        Dim tmpLatestVersion As String = ""
        LogWriter("Starting CheckVersion")
        tmpLatestVersion = APIGetInfoOnlySuccessElseBlank("LatestClientAppVersion")
        LogWriter("CheckVersion Latest: " & tmpLatestVersion & " Current: " & GlobalAppVersion)
        If tmpLatestVersion = "" Then
            iconStatus.Image = My.Resources.red
            LastCheckVersionValue = "red"
            ToolTip1.SetToolTip(iconStatus, "Status Response Error")
        ElseIf Val(GlobalAppVersion) >= Val(tmpLatestVersion) Then
            iconStatus.Image = My.Resources.green
            LastCheckVersionValue = "green"
            ToolTip1.SetToolTip(iconStatus, "Ok")
        ElseIf GlobalAppAllowUploadWithOldVersions = True Then
            iconStatus.Image = My.Resources.yellow
            LastCheckVersionValue = "yellow"
            ToolTip1.SetToolTip(iconStatus, "A new version is available at " & GlobalAppAlsaliaWebsiteURL)
        Else
            iconStatus.Image = My.Resources.red
            LastCheckVersionValue = "red"
            ToolTip1.SetToolTip(iconStatus, "This version is too old to upload.  Please update from " & GlobalAppAlsaliaWebsiteURL)
        End If
    End Sub

    ''' <summary>
    ''' A failed or blank lookup clears the notice box, because the helper returns "" in both cases.
    ''' </summary>
    Private Sub CheckNotices()
        RichTextBoxMainNotice.Text = APIGetInfoOnlySuccessElseBlank("ClientAppNotice")
    End Sub

    ''' <summary>
    ''' Ends the application when the server names a critical version numerically greater than the
    ''' current one. For example, current 1 and critical 2 exits, while critical 1 or a blank reply
    ''' lets startup continue. Because ExitApplication uses End, the remaining steps of Form1_Load
    ''' never run.
    ''' </summary>
    Private Sub CheckForCriticalUpdate()
        Dim tmpCriticalVersion As String = APIGetInfoOnlySuccessElseBlank("CriticalClientAppVersion")
        If tmpCriticalVersion <> "" And Val(tmpCriticalVersion) > Val(GlobalAppVersion) Then
            LogWriter("CheckForCriticalUpdate Required: " & tmpCriticalVersion)
            MsgBox("Critical Update Required" & vbCrLf & "This version can no longer be used.  Please download the latest version from " & GlobalAppAlsaliaWebsiteURL, vbOKOnly + vbCritical)
            ExitApplication("Critical Update")
        End If
    End Sub

#End Region

#Region "Screen Functions"

    Private Sub ShowLogin()
        TabControlBar.SelectedTab = TabPageLogin
    End Sub

    ''' <summary>
    ''' An empty token is treated as not logged in, so the header link prompts for login instead of
    ''' showing a username.
    ''' </summary>
    Private Sub ShowMain()
        If ActiveAuthenticationToken = "" Then
            LinkLabelMainLoggedIn.Text = "Please Login"
        Else
            LinkLabelMainLoggedIn.Text = ActiveAuthenticationUser
        End If
        TabControlBar.SelectedTab = TabPageMain
    End Sub

    ''' <summary>
    ''' The home screen: Login while no account is active, else Main.
    ''' </summary>
    Private Sub ShowGoBack()
        If ActiveAuthenticationToken = "" Then
            ShowLogin()
        Else
            ShowMain()
        End If
    End Sub

    Private Sub ShowAccounts()
        TabControlBar.SelectedTab = TabPageAccounts
    End Sub

    ''' <summary>
    ''' Reloads history.txt every time the tab opens, so new uploads appear. Only lines with exactly
    ''' five tab-separated fields become rows.
    ''' </summary>
    Private Sub ShowHistory()
        DataGridViewHistory.Rows.Clear()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\history.txt") = True Then
            For Each tmpLine As String In System.IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\history.txt")
                Dim tmpFields As String() = tmpLine.Split(vbTab)
                If tmpFields.Length = 5 Then
                    DataGridViewHistory.Rows.Add(tmpFields)
                End If
            Next
        End If
        TabControlBar.SelectedTab = TabPageHistory
    End Sub

    Private Sub ShowLogs()
        ' Only today's log file is shown, using the same name pattern as LogWriter; earlier days
        ' stay on disk.
        Dim tmpLogFile As String = My.Application.Info.DirectoryPath & "\logs\" & "log_" & Now().ToString("yyyyMMdd") & ".txt"
        TextBoxLogFile.Text = ""
        If System.IO.File.Exists(tmpLogFile) = True Then
            TextBoxLogFile.Text = System.IO.File.ReadAllText(tmpLogFile)
        End If
        TabControlBar.SelectedTab = TabPageLogs
    End Sub

    Private Sub ShowAbout()
        TabControlBar.SelectedTab = TabPageAbout
    End Sub

    ''' <summary>
    ''' Builds a snapshot of the machine, versions and last check results at the moment the tab
    ''' opens. It is not refreshed while the tab stays open.
    ''' </summary>
    Private Sub ShowSupport()
        TextBoxSupportComputerInfo.Text = "Machine Name: " & Environment.MachineName & vbCrLf &
            "Operating System: " & Environment.OSVersion.ToString & vbCrLf &
            "App Version: " & GlobalAppVersion & vbCrLf &
            "Settings Version: " & GlobalAppSettingsVersion & vbCrLf &
            "Active User: " & ActiveAuthenticationUser & vbCrLf &
            "Public IP: " & LastCheckPublicIPValue & vbCrLf &
            "Connection: " & LastCheckConnectValue & vbCrLf &
            "Status: " & LastCheckVersionValue & vbCrLf &
            "Authentication: " & LastCheckAuthenticationValue & vbCrLf &
            "USB: " & LastCheckUSBValue
        TabControlBar.SelectedTab = TabPageSupport
    End Sub

    Private Sub ShowUploading()
        TabControlBar.SelectedTab = TabPageUploading
    End Sub

    Private Sub ShowUploadComplete()
        TabControlBar.SelectedTab = TabPageUploadComplete
    End Sub

#End Region

End Class

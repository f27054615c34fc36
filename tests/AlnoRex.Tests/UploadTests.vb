Imports System.Runtime.InteropServices

Public Class UploadTests
    Inherits FormTestBase

    <Test>
    Public Sub UploadsFolderAndShowsItsLink()
        ' A unique temp folder shaped like an upload source, with submit.edi at its top and a data
        ' subfolder holding one file.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "vng_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "data"))
        File.WriteAllText(Path.Combine(folder, "submit.edi"), "EDI")
        File.WriteAllText(Path.Combine(folder, "data", "trace.txt"), "trace")
        SaveActiveAccount("demo", "demo123")
        StartForm()
        ' The path ends in a backslash, as a drive root such as "Q:\" would.
        CallPrivate(Form, "ProcessUploadHandler", folder & "\")
        Dim waited As Integer = 0
        ' The upload finishes asynchronously. The loop polls up to 200 times, 50 ms apart (about
        ' 10 seconds), and DoEvents lets the form switch tabs.
        Do While Form.TabControlBar.SelectedTab IsNot Form.TabPageUploadComplete And waited < 200
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            waited += 1
        Loop

        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageUploadComplete))
        ' The local zip is kept under uploads\yyyy\MM and named after the user. Max takes the last
        ' matching name.
        Dim zipName As String = Path.GetFileName(Directory.GetFiles(Path.Combine(AppDir, "uploads", Now.ToString("yyyy"), Now.ToString("MM")), "demo_*.zip").Max())
        ' The link is App_AlsaliaWebsiteURL from the stub's info.txt followed by "uploads/" and
        ' the saved name, as the stub builds it.
        Assert.That(Form.TextBoxUploadCompletedURL.Text, [Is].EqualTo("http://www.alsalia.example/uploads/" & zipName))
        Assert.That(File.ReadAllLines(Path.Combine(AppDir, "history.txt")).Last(), Does.EndWith("demo" & vbTab & "Upload" & vbTab & Form.TextBoxUploadCompletedURL.Text & vbTab & "Success"))
        ' After the upload, the source folder must be left empty.
        Assert.That(Directory.GetFileSystemEntries(folder), [Is].Empty)
        Dim stubRoot As New DirectoryInfo(AppDir)
        ' Walks up from the test output folder to the first folder that holds stubs, to find where
        ' the stub saved the upload.
        Do Until Directory.Exists(Path.Combine(stubRoot.FullName, "stubs"))
            stubRoot = stubRoot.Parent
        Loop
        ' The bytes the stub saved must match the local zip, which proves the Latin-1 multipart
        ' round trip loses nothing.
        Assert.That(File.ReadAllBytes(Path.Combine(stubRoot.FullName, "stubs", "AlsaliaApi", "bin", "Release", "net48", "uploads", zipName)),
                    [Is].EqualTo(File.ReadAllBytes(Path.Combine(AppDir, "uploads", Now.ToString("yyyy"), Now.ToString("MM"), zipName))))
    End Sub

    <Test>
    Public Sub NotReadyToUploadWhenLoggedOut()
        StartForm()
        Dim text As String = Answering(DialogResult.OK, Sub() CallPrivate(Form, "ProcessUploadHandler", Path.GetTempPath()))
        Assert.That(text, Does.StartWith("Not Ready to Upload"))
        Assert.That(Form.TabControlBar.SelectedTab, [Is].SameAs(Form.TabPageLogin))
    End Sub

    ''' <summary>
    ''' A WM_DEVICECHANGE message for drive Q:, which holds no submit.edi: arrival turns the USB
    ''' light yellow, removal grey.
    ''' </summary>
    <Test>
    Public Sub DeviceArrivalAndRemovalSetTheUsbLight()
        StartForm()
        ' A DEV_BROADCAST_VOLUME laid out by hand: size 18, device type 2 (volume), reserved 0,
        ' unit mask bit 16 (drive Q, counting A as bit 0), and flags 0.
        Dim volume As IntPtr = Marshal.AllocHGlobal(20)
        Try
            Marshal.WriteInt32(volume, 0, 18)
            Marshal.WriteInt32(volume, 4, 2)
            Marshal.WriteInt32(volume, 8, 0)
            Marshal.WriteInt32(volume, 12, 1 << 16)
            Marshal.WriteInt16(volume, 16, 0)
            ' &H8000 is a device arrival and &H8004 a completed removal. Each is sent in turn, and
            ' the USB light is checked after each.
            For Each change In {New KeyValuePair(Of Integer, String)(&H8000, "yellow"), New KeyValuePair(Of Integer, String)(&H8004, "grey")}
                Dim message As Message = Message.Create(Form.Handle, &H219, New IntPtr(change.Key), volume)
                ' WndProc is protected, so the message is delivered by reflection instead of
                ' through the window's message queue.
                CallPrivate(Form, "WndProc", message)
                Assert.That(Field("LastCheckUSBValue"), [Is].EqualTo(change.Value))
            Next
        Finally
            Marshal.FreeHGlobal(volume)
        End Try
    End Sub

End Class

' Main window form that holds session, settings and API fields and watches for removable volumes
' being added or removed. WndProc intercepts Windows device-change broadcasts, turns the volume's
' unit bitmask into a drive root such as "E:\", logs it through LogWriter, and sets the colour of
' iconUSB, mirroring that colour name in LastCheckUSBValue. On insertion, a drive whose root holds
' submit.edi turns the icon green, ShowMainWindow is called, and then the drive root is passed to
' USBDetected. Removal resets the icon to grey, and every message is finally passed on to the base
' form.
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim ActiveAuthenticationUser As String = "localuser"
    Dim ActiveAuthenticationToken As String = ""
    Dim AllOkToUpload As Boolean = False
    Dim LastUploadedFileServerURL As String = ""
    Dim LastCheckConnectValue As String = ""
    Dim LastCheckPublicIPValue As String = ""
    Dim LastCheckVersionValue As String = ""
    Dim LastCheckAuthenticationValue As String = ""
    ''' <summary>
    ''' Holds the colour name last given to iconUSB by WndProc: "green", "yellow" or "grey", or
    ''' empty before any volume event.
    ''' </summary>
    Dim LastCheckUSBValue As String = ""

    Dim GlobalAppSettings As New Dictionary(Of String, String)
    Dim GlobalAppUploadSizeMB As Long = 100
    Dim GlobalAppAllowUploadWithOldVersions As Boolean = False
    Dim GlobalAppDeleteFilesAfterUpload As Boolean = True
    Dim GlobalAppVersion As String = "1"
    Dim GlobalAppSettingsVersion As String = "1"
    Dim GlobalAppAlsaliaWebsiteURL As String = ""
    Dim GlobalAppSupportRemoteLink As String = ""

    Dim GlobalAPIHost As String = ""
    Dim GlobalAPIProtocol As String = ""
    Dim GlobalAPIHeaderToken As String = ""
    Dim GlobalAPIStatus As String = ""
    Dim GlobalAPIAuth As String = ""
    Dim GlobalAPIInfo As String = ""
    Dim GlobalAPIUpload As String = ""
    Dim GlobalAPIOk As String = ""
    Dim GlobalAPIPublicIP As String = ""

    ''' <summary>
    ''' Windows message and broadcast codes checked by WndProc; the DBT values are compared against
    ''' WParam, and DBT_DEVTYP_VOLUME against the device-type field read from LParam.
    ''' </summary>
    Const WM_DEVICECHANGE As Int32 = &H219
    Const DBT_DEVICEARRIVAL As Int32 = &H8000
    Const DBT_DEVICEREMOVECOMPLETE As Int32 = &H8004
    Const DBT_DEVTYP_VOLUME As Int32 = 2

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents panelStatus As Panel
    Friend WithEvents panelLog As Panel
    Friend WithEvents panelLink As Panel
    Friend WithEvents LinkLabelWebsite As LinkLabel
    Friend WithEvents TabControlBar As TabControl
    Friend WithEvents TabPageLogin As TabPage
    Friend WithEvents TabPageMain As TabPage
    Friend WithEvents TabPageAccounts As TabPage
    Friend WithEvents TabPageHistory As TabPage
    Friend WithEvents TabPageLogs As TabPage
    Friend WithEvents TabPageAbout As TabPage
    Friend WithEvents TabPageSupport As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents LabelLog As Label
    Friend WithEvents iconConnection As PictureBox
    Friend WithEvents LabelUSB As Label
    Friend WithEvents LabelAuthentication As Label
    Friend WithEvents LabelStatus As Label
    Friend WithEvents LabelConnection As Label
    Friend WithEvents iconUSB As PictureBox
    Friend WithEvents iconAuthentication As PictureBox
    Friend WithEvents iconStatus As PictureBox
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ShowContextMenuItem As ToolStripMenuItem
    Friend WithEvents ExitContextMenuItem As ToolStripMenuItem
    Friend WithEvents TabPageUploading As TabPage
    Friend WithEvents LabelUploadingStatus As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents TextBoxLogFile As TextBox
    Friend WithEvents ButtonLogin As Button
    Friend WithEvents TextBoxLoginPassword As TextBox
    Friend WithEvents TextBoxLoginUsername As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents SplitContainerLogs As SplitContainer
    Friend WithEvents LinkLabelLogsViewAll As LinkLabel
    Friend WithEvents LabelLogTitle As Label
    Friend WithEvents LinkLabelLogsRefresh As LinkLabel
    Friend WithEvents LinkLabelLogsBack As LinkLabel
    Friend WithEvents SplitContainerAccounts As SplitContainer
    Friend WithEvents LinkLabelAccountsBack As LinkLabel
    Friend WithEvents DataGridViewAccounts As DataGridView
    Friend WithEvents SplitContainerHistory As SplitContainer

    ''' <summary>
    ''' The WithEvents controls are only set up by InitializeComponent, so it has to run before any
    ''' handler touches them, such as iconUSB in WndProc.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs for every window message; only WM_DEVICECHANGE with an arrival or remove-complete event
    ''' for a volume is acted on, and all messages still reach MyBase.WndProc at the end.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef M As System.Windows.Forms.Message)
        If M.Msg = WM_DEVICECHANGE Then
            Dim cn As IntPtr = M.WParam 'Check the type of message, DBT_DEVICEARRIVAL = 0x8000
            If (cn = CType(DBT_DEVICEARRIVAL, IntPtr)) Then 'Something was inserted
                ' Offset 4 skips the 32-bit size field of the broadcast header to reach its device
                ' type, so LParam is read as a volume record only after this check passes.
                If (System.Runtime.InteropServices.Marshal.ReadInt32(M.LParam, 4) = DBT_DEVTYP_VOLUME) Then 'Check its a volume
                    Dim db As New DEV_BROADCAST_VOLUME
                    ' Copies the unmanaged broadcast into the managed structure; the instance
                    ' created on the line above is replaced here.
                    db = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(M.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                    If db.Dbcv_Flags = 0 Then 'Its a physical volume
                        Dim u As Int32 = 0
                        Do 'Get the drive letter from bit array, go no higher than 20
                            ' Only a mask with exactly one bit set matches; for example, a mask of
                            ' 16 equals 2^4, so u is 4 and Chr(65 + 4) gives "E:\".
                            If (2 ^ u = db.Dbcv_Unitmask) Then
                                Dim letter As String = Microsoft.VisualBasic.Chr(65 + u) & ":\" 'Convert the bit array to a drive letter
                                LogWriter("USB Insertion Detected: " & letter.ToString)
                                ' Shows yellow as soon as a volume is recognised; the File.Exists
                                ' check then either keeps yellow or replaces it with green.
                                iconUSB.Image = My.Resources.yellow
                                ' The letter already ends in ":\", so this checks for submit.edi
                                ' at the drive root, such as "E:\submit.edi".
                                If File.Exists(letter & "submit.edi") Then
                                    iconUSB.Image = My.Resources.green
                                    LastCheckUSBValue = "green"
                                    ' The window is shown before USBDetected receives the drive
                                    ' root, so whatever USBDetected does happens with the form
                                    ' already brought up.
                                    ShowMainWindow()
                                    USBDetected(letter.ToString)
                                Else
                                    iconUSB.Image = My.Resources.yellow
                                    ' Records yellow for a volume without submit.edi, so
                                    ' LastCheckUSBValue stays in step with the icon.
                                    LastCheckUSBValue = "yellow"
                                End If
                                Exit Do
                            End If
                            u = u + 1
                        Loop While (u <= 20)
                    End If
                End If
            ElseIf (cn = CType(DBT_DEVICEREMOVECOMPLETE, IntPtr)) Then 'Something was removed
                ' The same header check as on insertion keeps non-volume removals, which carry
                ' other record layouts, from being read as volumes.
                If (System.Runtime.InteropServices.Marshal.ReadInt32(M.LParam, 4) = DBT_DEVTYP_VOLUME) Then 'Check its a volume
                    Dim db As New DEV_BROADCAST_VOLUME
                    db = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(M.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                    If db.Dbcv_Flags = 0 Then 'Its a physical volume
                        Dim u As Int32 = 0
                        Do 'Get the drive letter from bit array, go no higher than 20
                            ' Uses the same single-bit mask to letter mapping as the insertion
                            ' branch, so the removal log names the same drive root.
                            If (2 ^ u = db.Dbcv_Unitmask) Then
                                Dim letter As String = Chr(65 + u) & ":\" 'Convert the bit array to a drive letter
                                LogWriter("USB Removal Detected: " & letter.ToString)
                                ' Removal always returns the icon to grey, whether or not the
                                ' drive had held submit.edi.
                                iconUSB.Image = My.Resources.grey '(grey)
                                LastCheckUSBValue = "grey"
                                Exit Do
                            End If
                            u = u + 1
                        Loop While (u <= 20)
                    End If
                End If
            End If
        End If
        ' Reached for every message, including handled device changes, so the form keeps its
        ' default processing; returning early here would leave all other messages unhandled.
        MyBase.WndProc(M)
    End Sub

End Class

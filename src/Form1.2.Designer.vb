Partial Class Form1
Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabelHistoryBack As System.Windows.Forms.LinkLabel
    Friend WithEvents DataGridViewHistory As System.Windows.Forms.DataGridView
    Friend WithEvents historywhen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents histusername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents histaction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents histdetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents histresults As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelAboutVersion As System.Windows.Forms.Label
    Friend WithEvents LabelAboutTitle As System.Windows.Forms.Label
    Friend WithEvents LabelSupportTitle As System.Windows.Forms.Label
    Friend WithEvents LabelSupportVersion As System.Windows.Forms.Label
    Friend WithEvents LabelSupportComputerInfo As System.Windows.Forms.Label
    Friend WithEvents TextBoxSupportComputerInfo As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSupportCopy As System.Windows.Forms.Button
    Friend WithEvents LinkLabelRemoteSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelSupportInfo1 As System.Windows.Forms.Label
    Friend WithEvents LabelSupportPhone As System.Windows.Forms.Label
    Friend WithEvents TextBoxAboutLegal As System.Windows.Forms.TextBox
    Friend WithEvents LabelAboutDesc As System.Windows.Forms.Label
    Friend WithEvents LabelAboutAlnoRex As System.Windows.Forms.Label
    Friend WithEvents LinkLabelMainLoggedIn As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelYouAreLoggedIn As System.Windows.Forms.Label
    Friend WithEvents LabelMainInstructions As System.Windows.Forms.Label
    Friend WithEvents UploadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMainOrStart As System.Windows.Forms.Label
    Friend WithEvents ButtonMainManualUpload As System.Windows.Forms.Button
    Friend WithEvents account_loggedin As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents account_username As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_verified As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_action As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents account_token As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabelSupportEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelMainScan As System.Windows.Forms.LinkLabel
    Friend WithEvents RichTextBoxMainNotice As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelMainOkToUpload As System.Windows.Forms.Label
    Friend WithEvents TabPageUploadComplete As System.Windows.Forms.TabPage
    Friend WithEvents LabelUploadCompleteInstructions As System.Windows.Forms.Label
    Friend WithEvents ButtonUploadComplete As System.Windows.Forms.Button
    Friend WithEvents TextBoxUploadCompletedURL As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelUploadCompleteCopyLink As System.Windows.Forms.LinkLabel

    Private Structure DEV_BROADCAST_VOLUME
        Public Dbcv_Size As Integer
        Public Dbcv_Devicetype As Integer
        Public Dbcv_Reserved As Integer
        Public Dbcv_Unitmask As Integer
        Public Dbcv_Flags As Short
    End Structure
End Class

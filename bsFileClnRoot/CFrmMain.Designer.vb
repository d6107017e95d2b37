Partial Class CFrmMain
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CFrmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.helper = New System.Windows.Forms.Button
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.FileCln = New AxBSFileClientSDK.AxBSFileClnX
        Me.lvFiles = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnRename = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUpload = New System.Windows.Forms.Button
        Me.btnDownload = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnIn = New System.Windows.Forms.Button
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.btnList = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.txtDownload = New System.Windows.Forms.TextBox
        Me.btnAbortDnld = New System.Windows.Forms.Button
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.btnAbortUpld = New System.Windows.Forms.Button
        Me.txtUpload = New System.Windows.Forms.TextBox
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.FileCln, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        'helper
        '
        Me.helper.BackColor = System.Drawing.SystemColors.Control
        Me.helper.Cursor = System.Windows.Forms.Cursors.Default
        Me.helper.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.helper.Location = New System.Drawing.Point(-159, 451)
        Me.helper.Name = "helper"
        Me.helper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.helper.Size = New System.Drawing.Size(135, 21)
        Me.helper.TabIndex = 8
        Me.helper.Text = "Command1"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 481)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(690, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 23
        Me.StatusBar.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Width = 150
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Width = 150
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Width = 1500
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.btnExit)
        Me.Frame2.Controls.Add(Me.btnDisconnect)
        Me.Frame2.Controls.Add(Me.btnCancel)
        Me.Frame2.Controls.Add(Me.btnConnect)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(7, -3)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(671, 49)
        Me.Frame2.TabIndex = 25
        Me.Frame2.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExit.Location = New System.Drawing.Point(295, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnExit.Size = New System.Drawing.Size(88, 26)
        Me.btnExit.TabIndex = 16
        Me.btnExit.Text = "Exit"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.BackColor = System.Drawing.SystemColors.Control
        Me.btnDisconnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDisconnect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisconnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDisconnect.Location = New System.Drawing.Point(200, 16)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDisconnect.Size = New System.Drawing.Size(88, 26)
        Me.btnDisconnect.TabIndex = 15
        Me.btnDisconnect.Text = "Disconnect"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.Enabled = False
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(106, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(88, 26)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnConnect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnConnect.Location = New System.Drawing.Point(12, 16)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnConnect.Size = New System.Drawing.Size(88, 26)
        Me.btnConnect.TabIndex = 13
        Me.btnConnect.Text = "Connect"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.FileCln)
        Me.Frame1.Controls.Add(Me.lvFiles)
        Me.Frame1.Controls.Add(Me.btnRename)
        Me.Frame1.Controls.Add(Me.btnDelete)
        Me.Frame1.Controls.Add(Me.btnUpload)
        Me.Frame1.Controls.Add(Me.btnDownload)
        Me.Frame1.Controls.Add(Me.btnNew)
        Me.Frame1.Controls.Add(Me.btnUp)
        Me.Frame1.Controls.Add(Me.btnIn)
        Me.Frame1.Controls.Add(Me.txtFolder)
        Me.Frame1.Controls.Add(Me.btnList)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 56)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(671, 278)
        Me.Frame1.TabIndex = 26
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Remote Files"
        '
        'FileCln
        '
        Me.FileCln.ContainingControl = Me
        Me.FileCln.Location = New System.Drawing.Point(128, 208)
        Me.FileCln.Name = "FileCln"
        Me.FileCln.OcxState = CType(resources.GetObject("FileCln.OcxState"), AxBSFileClientSDK.AxBSFileClnX.State)
        Me.FileCln.Size = New System.Drawing.Size(287, 24)
        Me.FileCln.TabIndex = 26
        '
        'lvFiles
        '
        Me.lvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvFiles.Enabled = False
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.HideSelection = False
        Me.lvFiles.Location = New System.Drawing.Point(112, 56)
        Me.lvFiles.MultiSelect = False
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.Size = New System.Drawing.Size(552, 200)
        Me.lvFiles.SmallImageList = Me.ImageList1
        Me.lvFiles.TabIndex = 25
        Me.lvFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 199
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Size"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 149
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Time"
        Me.ColumnHeader3.Width = 149
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.SystemColors.Control
        Me.btnRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRename.Enabled = False
        Me.btnRename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRename.Location = New System.Drawing.Point(11, 203)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRename.Size = New System.Drawing.Size(88, 26)
        Me.btnRename.TabIndex = 24
        Me.btnRename.Text = "Rename"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.Enabled = False
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(11, 232)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(88, 26)
        Me.btnDelete.TabIndex = 23
        Me.btnDelete.Text = "Delete"
        '
        'btnUpload
        '
        Me.btnUpload.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpload.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpload.Enabled = False
        Me.btnUpload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpload.Location = New System.Drawing.Point(11, 173)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpload.Size = New System.Drawing.Size(88, 26)
        Me.btnUpload.TabIndex = 22
        Me.btnUpload.Text = "Upload"
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.SystemColors.Control
        Me.btnDownload.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDownload.Enabled = False
        Me.btnDownload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDownload.Location = New System.Drawing.Point(11, 144)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDownload.Size = New System.Drawing.Size(88, 26)
        Me.btnDownload.TabIndex = 21
        Me.btnDownload.Text = "Download"
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNew.Enabled = False
        Me.btnNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNew.Location = New System.Drawing.Point(11, 108)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNew.Size = New System.Drawing.Size(88, 26)
        Me.btnNew.TabIndex = 20
        Me.btnNew.Text = "New Folder"
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUp.Enabled = False
        Me.btnUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUp.Location = New System.Drawing.Point(11, 79)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUp.Size = New System.Drawing.Size(88, 26)
        Me.btnUp.TabIndex = 19
        Me.btnUp.Text = "Go Up"
        '
        'btnIn
        '
        Me.btnIn.BackColor = System.Drawing.SystemColors.Control
        Me.btnIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnIn.Enabled = False
        Me.btnIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIn.Location = New System.Drawing.Point(11, 50)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnIn.Size = New System.Drawing.Size(88, 26)
        Me.btnIn.TabIndex = 18
        Me.btnIn.Text = "Go In"
        '
        'txtFolder
        '
        Me.txtFolder.AcceptsReturn = True
        Me.txtFolder.AutoSize = False
        Me.txtFolder.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFolder.Enabled = False
        Me.txtFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFolder.Location = New System.Drawing.Point(112, 22)
        Me.txtFolder.MaxLength = 0
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFolder.Size = New System.Drawing.Size(552, 23)
        Me.txtFolder.TabIndex = 17
        Me.txtFolder.Text = ""
        '
        'btnList
        '
        Me.btnList.BackColor = System.Drawing.SystemColors.Control
        Me.btnList.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnList.Enabled = False
        Me.btnList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnList.Location = New System.Drawing.Point(11, 21)
        Me.btnList.Name = "btnList"
        Me.btnList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnList.Size = New System.Drawing.Size(88, 26)
        Me.btnList.TabIndex = 1
        Me.btnList.Text = "Refresh"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.txtDownload)
        Me.Frame6.Controls.Add(Me.btnAbortDnld)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 352)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(672, 49)
        Me.Frame6.TabIndex = 27
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Download"
        '
        'txtDownload
        '
        Me.txtDownload.AcceptsReturn = True
        Me.txtDownload.AutoSize = False
        Me.txtDownload.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtDownload.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDownload.Enabled = False
        Me.txtDownload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDownload.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDownload.Location = New System.Drawing.Point(10, 18)
        Me.txtDownload.MaxLength = 0
        Me.txtDownload.Name = "txtDownload"
        Me.txtDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDownload.Size = New System.Drawing.Size(565, 23)
        Me.txtDownload.TabIndex = 10
        Me.txtDownload.Text = ""
        '
        'btnAbortDnld
        '
        Me.btnAbortDnld.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbortDnld.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAbortDnld.Enabled = False
        Me.btnAbortDnld.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbortDnld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbortDnld.Location = New System.Drawing.Point(584, 16)
        Me.btnAbortDnld.Name = "btnAbortDnld"
        Me.btnAbortDnld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAbortDnld.Size = New System.Drawing.Size(78, 26)
        Me.btnAbortDnld.TabIndex = 9
        Me.btnAbortDnld.Text = "Abort"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.btnAbortUpld)
        Me.Frame5.Controls.Add(Me.txtUpload)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 416)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(671, 49)
        Me.Frame5.TabIndex = 28
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Upload"
        '
        'btnAbortUpld
        '
        Me.btnAbortUpld.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbortUpld.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAbortUpld.Enabled = False
        Me.btnAbortUpld.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbortUpld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbortUpld.Location = New System.Drawing.Point(583, 16)
        Me.btnAbortUpld.Name = "btnAbortUpld"
        Me.btnAbortUpld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAbortUpld.Size = New System.Drawing.Size(78, 26)
        Me.btnAbortUpld.TabIndex = 7
        Me.btnAbortUpld.Text = "Abort"
        '
        'txtUpload
        '
        Me.txtUpload.AcceptsReturn = True
        Me.txtUpload.AutoSize = False
        Me.txtUpload.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtUpload.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUpload.Enabled = False
        Me.txtUpload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpload.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUpload.Location = New System.Drawing.Point(9, 18)
        Me.txtUpload.MaxLength = 0
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUpload.Size = New System.Drawing.Size(566, 23)
        Me.txtUpload.TabIndex = 6
        Me.txtUpload.Text = ""
        '
        'CFrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(690, 503)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.helper)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CFrmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Secure File Sharing Client"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.FileCln, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents helper As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents btnDisconnect As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnConnect As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents btnRename As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents btnUpload As System.Windows.Forms.Button
    Public WithEvents btnDownload As System.Windows.Forms.Button
    Public WithEvents btnNew As System.Windows.Forms.Button
    Public WithEvents btnUp As System.Windows.Forms.Button
    Public WithEvents btnIn As System.Windows.Forms.Button
    Public WithEvents txtFolder As System.Windows.Forms.TextBox
    Public WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents txtDownload As System.Windows.Forms.TextBox
    Public WithEvents btnAbortDnld As System.Windows.Forms.Button
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents btnAbortUpld As System.Windows.Forms.Button
    Public WithEvents txtUpload As System.Windows.Forms.TextBox
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FileCln As AxBSFileClientSDK.AxBSFileClnX
#End Region
End Class

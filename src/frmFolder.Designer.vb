Partial Class frmFolder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents sbProcess As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.sbProcess = New System.Windows.Forms.StatusBar()
        Me.sbpDemo = New System.Windows.Forms.StatusBarPanel()
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel()
        Me.sbpFile = New System.Windows.Forms.StatusBarPanel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cboExtensions = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbCancel = New System.Windows.Forms.Button()
        Me.txtImageFolder = New System.Windows.Forms.TextBox()
        Me.cbProcessFiles = New System.Windows.Forms.Button()
        Me.cbGetImageFolder = New System.Windows.Forms.Button()
        Me.pnlPage = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.tsResults = New System.Windows.Forms.DataGridTableStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lvFiles = New System.Windows.Forms.ListView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.pnlLog = New System.Windows.Forms.Panel()
        Me.txtLog = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fbImageFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.pnlLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbProcess
        '
        Me.sbProcess.Location = New System.Drawing.Point(0, 546)
        Me.sbProcess.Name = "sbProcess"
        Me.sbProcess.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpDemo, Me.sbpStatus, Me.sbpFile})
        Me.sbProcess.ShowPanels = True
        Me.sbProcess.Size = New System.Drawing.Size(758, 22)
        Me.sbProcess.TabIndex = 0
        Me.sbProcess.Text = "StatusBar1"
        '
        'sbpDemo
        '
        Me.sbpDemo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpDemo.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.sbpDemo.Text = "Demo"
        Me.sbpDemo.Width = 44
        '
        'sbpStatus
        '
        Me.sbpStatus.Width = 200
        '
        'sbpFile
        '
        Me.sbpFile.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpFile.Width = 498
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.ProgressBar1)
        Me.pnlTop.Controls.Add(Me.cboExtensions)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.cbCancel)
        Me.pnlTop.Controls.Add(Me.txtImageFolder)
        Me.pnlTop.Controls.Add(Me.cbProcessFiles)
        Me.pnlTop.Controls.Add(Me.cbGetImageFolder)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(758, 120)
        Me.pnlTop.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 88)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(48, 23)
        Me.ProgressBar1.TabIndex = 16
        '
        'cboExtensions
        '
        Me.cboExtensions.Location = New System.Drawing.Point(132, 60)
        Me.cboExtensions.Name = "cboExtensions"
        Me.cboExtensions.Size = New System.Drawing.Size(64, 21)
        Me.cboExtensions.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = " Select File Extension"
        '
        'cbCancel
        '
        Me.cbCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cbCancel.Enabled = False
        Me.cbCancel.Location = New System.Drawing.Point(132, 8)
        Me.cbCancel.Name = "cbCancel"
        Me.cbCancel.Size = New System.Drawing.Size(120, 23)
        Me.cbCancel.TabIndex = 9
        Me.cbCancel.Text = "Cancel"
        '
        'txtImageFolder
        '
        Me.txtImageFolder.Location = New System.Drawing.Point(132, 36)
        Me.txtImageFolder.Name = "txtImageFolder"
        Me.txtImageFolder.ReadOnly = True
        Me.txtImageFolder.Size = New System.Drawing.Size(256, 20)
        Me.txtImageFolder.TabIndex = 3
        Me.txtImageFolder.Text = ""
        '
        'cbProcessFiles
        '
        Me.cbProcessFiles.BackColor = System.Drawing.SystemColors.Control
        Me.cbProcessFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProcessFiles.Location = New System.Drawing.Point(8, 8)
        Me.cbProcessFiles.Name = "cbProcessFiles"
        Me.cbProcessFiles.Size = New System.Drawing.Size(120, 23)
        Me.cbProcessFiles.TabIndex = 2
        Me.cbProcessFiles.Text = "Process Files"
        '
        'cbGetImageFolder
        '
        Me.cbGetImageFolder.BackColor = System.Drawing.SystemColors.Control
        Me.cbGetImageFolder.Location = New System.Drawing.Point(8, 36)
        Me.cbGetImageFolder.Name = "cbGetImageFolder"
        Me.cbGetImageFolder.Size = New System.Drawing.Size(120, 23)
        Me.cbGetImageFolder.TabIndex = 3
        Me.cbGetImageFolder.Text = "Get Image Folder"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.pnlRight)
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlLeft)
        Me.pnlPage.Controls.Add(Me.Splitter2)
        Me.pnlPage.Controls.Add(Me.pnlBottom)
        Me.pnlPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPage.Location = New System.Drawing.Point(0, 120)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(758, 426)
        Me.pnlPage.TabIndex = 4
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.DataGrid1)
        Me.pnlRight.Controls.Add(Me.Label4)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(320, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(438, 354)
        Me.pnlRight.TabIndex = 5
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(0, 20)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(438, 334)
        Me.DataGrid1.TabIndex = 1
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.tsResults})
        '
        'tsResults
        '
        Me.tsResults.DataGrid = Me.DataGrid1
        Me.tsResults.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tsResults.MappingName = ""
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(438, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Text Results"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Location = New System.Drawing.Point(312, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 354)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.lvFiles)
        Me.pnlLeft.Controls.Add(Me.Label3)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(312, 354)
        Me.pnlLeft.TabIndex = 4
        '
        'lvFiles
        '
        Me.lvFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFiles.Location = New System.Drawing.Point(0, 20)
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.Size = New System.Drawing.Size(312, 334)
        Me.lvFiles.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(312, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Image Files"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Silver
        Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 354)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(758, 8)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.pnlStatus)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 362)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(758, 64)
        Me.pnlBottom.TabIndex = 0
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.pnlLog)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStatus.Location = New System.Drawing.Point(0, 0)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(758, 64)
        Me.pnlStatus.TabIndex = 0
        '
        'pnlLog
        '
        Me.pnlLog.Controls.Add(Me.txtLog)
        Me.pnlLog.Controls.Add(Me.Label8)
        Me.pnlLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Size = New System.Drawing.Size(758, 64)
        Me.pnlLog.TabIndex = 2
        '
        'txtLog
        '
        Me.txtLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLog.Location = New System.Drawing.Point(0, 20)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(758, 44)
        Me.txtLog.TabIndex = 3
        Me.txtLog.Text = ""
        Me.txtLog.WordWrap = False
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(758, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Log"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fbImageFolder
        '
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(456, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 24)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Step 2: Process Image files in Folder ..."
        '
        'frmFolder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(758, 568)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPage)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.sbProcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFolder"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Process Multiple Files"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlLog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlPage As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents fbImageFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbGetImageFolder As System.Windows.Forms.Button
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents txtLog As System.Windows.Forms.RichTextBox
    Friend WithEvents cbCancel As System.Windows.Forms.Button
    Friend WithEvents cbProcessFiles As System.Windows.Forms.Button
    Friend WithEvents txtImageFolder As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents tsResults As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents cboExtensions As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sbpDemo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpFile As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class

Partial Class frmAudit
#Region "Windows Form Designer generated code "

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

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents cbSave As System.Windows.Forms.Button
    Friend WithEvents sbProcess As System.Windows.Forms.StatusBar
    Friend WithEvents pnlDocument As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDocumentTop As System.Windows.Forms.Panel
    Friend WithEvents cbZoomOut As System.Windows.Forms.LinkLabel
    Friend WithEvents cbZoomIn As System.Windows.Forms.LinkLabel
    Friend WithEvents cbOriginal As System.Windows.Forms.LinkLabel
    Friend WithEvents cbGetSampleImage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents cbGetResults As System.Windows.Forms.Button
    Friend WithEvents cbRefresh As System.Windows.Forms.Button
    Friend WithEvents cbAutoSize As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents sbpDemo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpFile As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbGetResults = New System.Windows.Forms.Button
        Me.cbRefresh = New System.Windows.Forms.Button
        Me.cbSave = New System.Windows.Forms.Button
        Me.sbProcess = New System.Windows.Forms.StatusBar
        Me.sbpDemo = New System.Windows.Forms.StatusBarPanel
        Me.sbpFile = New System.Windows.Forms.StatusBarPanel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlDocument = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlDocumentTop = New System.Windows.Forms.Panel
        Me.cbZoomOut = New System.Windows.Forms.LinkLabel
        Me.cbZoomIn = New System.Windows.Forms.LinkLabel
        Me.cbOriginal = New System.Windows.Forms.LinkLabel
        Me.cbAutoSize = New System.Windows.Forms.LinkLabel
        Me.cbGetSampleImage = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.pnlTop.SuspendLayout()
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlDocument.SuspendLayout()
        Me.pnlDocumentTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.cbGetResults)
        Me.pnlTop.Controls.Add(Me.cbRefresh)
        Me.pnlTop.Controls.Add(Me.cbSave)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(756, 40)
        Me.pnlTop.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(456, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 24)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Step 3: ProofRead and Audit Results ..."
        '
        'cbGetResults
        '
        Me.cbGetResults.BackColor = System.Drawing.SystemColors.Control
        Me.cbGetResults.Location = New System.Drawing.Point(144, 8)
        Me.cbGetResults.Name = "cbGetResults"
        Me.cbGetResults.Size = New System.Drawing.Size(120, 23)
        Me.cbGetResults.TabIndex = 15
        Me.cbGetResults.Text = "Get Saved Results"
        '
        'cbRefresh
        '
        Me.cbRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cbRefresh.Location = New System.Drawing.Point(8, 8)
        Me.cbRefresh.Name = "cbRefresh"
        Me.cbRefresh.Size = New System.Drawing.Size(132, 23)
        Me.cbRefresh.TabIndex = 14
        Me.cbRefresh.Text = "Get Processed Results"
        '
        'cbSave
        '
        Me.cbSave.BackColor = System.Drawing.SystemColors.Control
        Me.cbSave.Location = New System.Drawing.Point(268, 8)
        Me.cbSave.Name = "cbSave"
        Me.cbSave.Size = New System.Drawing.Size(120, 23)
        Me.cbSave.TabIndex = 10
        Me.cbSave.Text = "Save Results"
        '
        'sbProcess
        '
        Me.sbProcess.Location = New System.Drawing.Point(0, 544)
        Me.sbProcess.Name = "sbProcess"
        Me.sbProcess.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpDemo, Me.sbpFile})
        Me.sbProcess.ShowPanels = True
        Me.sbProcess.Size = New System.Drawing.Size(756, 22)
        Me.sbProcess.TabIndex = 3
        Me.sbProcess.Text = "StatusBar1"
        '
        'sbpDemo
        '
        Me.sbpDemo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpDemo.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.sbpDemo.Text = "Demo"
        Me.sbpDemo.Width = 44
        '
        'sbpFile
        '
        Me.sbpFile.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpFile.Width = 696
        '
        'pnlRight
        '
        Me.pnlRight.AutoScroll = True
        Me.pnlRight.Controls.Add(Me.pnlDocument)
        Me.pnlRight.Controls.Add(Me.pnlDocumentTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(248, 40)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(508, 504)
        Me.pnlRight.TabIndex = 7
        '
        'pnlDocument
        '
        Me.pnlDocument.AutoScroll = True
        Me.pnlDocument.Controls.Add(Me.PictureBox1)
        Me.pnlDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDocument.Location = New System.Drawing.Point(0, 44)
        Me.pnlDocument.Name = "pnlDocument"
        Me.pnlDocument.Size = New System.Drawing.Size(508, 460)
        Me.pnlDocument.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'pnlDocumentTop
        '
        Me.pnlDocumentTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocumentTop.Controls.Add(Me.cbZoomOut)
        Me.pnlDocumentTop.Controls.Add(Me.cbZoomIn)
        Me.pnlDocumentTop.Controls.Add(Me.cbOriginal)
        Me.pnlDocumentTop.Controls.Add(Me.cbAutoSize)
        Me.pnlDocumentTop.Controls.Add(Me.cbGetSampleImage)
        Me.pnlDocumentTop.Controls.Add(Me.Label4)
        Me.pnlDocumentTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDocumentTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlDocumentTop.Name = "pnlDocumentTop"
        Me.pnlDocumentTop.Size = New System.Drawing.Size(508, 44)
        Me.pnlDocumentTop.TabIndex = 3
        '
        'cbZoomOut
        '
        Me.cbZoomOut.Location = New System.Drawing.Point(268, 24)
        Me.cbZoomOut.Name = "cbZoomOut"
        Me.cbZoomOut.Size = New System.Drawing.Size(60, 16)
        Me.cbZoomOut.TabIndex = 12
        Me.cbZoomOut.TabStop = True
        Me.cbZoomOut.Text = "Zoom Out"
        '
        'cbZoomIn
        '
        Me.cbZoomIn.Location = New System.Drawing.Point(216, 24)
        Me.cbZoomIn.Name = "cbZoomIn"
        Me.cbZoomIn.Size = New System.Drawing.Size(52, 16)
        Me.cbZoomIn.TabIndex = 11
        Me.cbZoomIn.TabStop = True
        Me.cbZoomIn.Text = "Zoom In"
        '
        'cbOriginal
        '
        Me.cbOriginal.Location = New System.Drawing.Point(164, 24)
        Me.cbOriginal.Name = "cbOriginal"
        Me.cbOriginal.Size = New System.Drawing.Size(65, 16)
        Me.cbOriginal.TabIndex = 10
        Me.cbOriginal.TabStop = True
        Me.cbOriginal.Text = "Original"
        '
        'cbAutoSize
        '
        Me.cbAutoSize.Location = New System.Drawing.Point(96, 24)
        Me.cbAutoSize.Name = "cbAutoSize"
        Me.cbAutoSize.Size = New System.Drawing.Size(52, 16)
        Me.cbAutoSize.TabIndex = 9
        Me.cbAutoSize.TabStop = True
        Me.cbAutoSize.Text = "AutoSize"
        '
        'cbGetSampleImage
        '
        Me.cbGetSampleImage.Location = New System.Drawing.Point(8, 24)
        Me.cbGetSampleImage.Name = "cbGetSampleImage"
        Me.cbGetSampleImage.Size = New System.Drawing.Size(100, 16)
        Me.cbGetSampleImage.TabIndex = 8
        Me.cbGetSampleImage.TabStop = True
        Me.cbGetSampleImage.Text = "Get Image File"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(506, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Image"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.DataGrid1)
        Me.pnlLeft.Controls.Add(Me.Label1)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 40)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(240, 504)
        Me.pnlLeft.TabIndex = 8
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
        Me.DataGrid1.Size = New System.Drawing.Size(240, 484)
        Me.DataGrid1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Results"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Location = New System.Drawing.Point(240, 40)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 504)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.InitialDirectory = "."
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.InitialDirectory = "."
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'frmAudit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(756, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.sbProcess)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAudit"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Audit Results"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlDocument.ResumeLayout(False)
        Me.pnlDocumentTop.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class

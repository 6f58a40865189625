Partial Public Class frmExport
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents sbProcess As System.Windows.Forms.StatusBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbXML As System.Windows.Forms.RadioButton
    Friend WithEvents rbText As System.Windows.Forms.RadioButton
    Friend WithEvents rbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents cbExport As System.Windows.Forms.Button
    Friend WithEvents txtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents cboDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents cbSave As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents txtXML As System.Windows.Forms.RichTextBox
    Friend WithEvents dgCSV As System.Windows.Forms.DataGrid
    Friend WithEvents sbpDemo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpText As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.txtDelimiter = New System.Windows.Forms.TextBox()
        Me.cboDelimiter = New System.Windows.Forms.ComboBox()
        Me.rbCSV = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbXML = New System.Windows.Forms.RadioButton()
        Me.cbSave = New System.Windows.Forms.Button()
        Me.cbExport = New System.Windows.Forms.Button()
        Me.rbText = New System.Windows.Forms.RadioButton()
        Me.sbProcess = New System.Windows.Forms.StatusBar()
        Me.sbpDemo = New System.Windows.Forms.StatusBarPanel()
        Me.sbpText = New System.Windows.Forms.StatusBarPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.txtXML = New System.Windows.Forms.RichTextBox()
        Me.dgCSV = New System.Windows.Forms.DataGrid()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCSV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.txtDelimiter)
        Me.pnlTop.Controls.Add(Me.cboDelimiter)
        Me.pnlTop.Controls.Add(Me.rbCSV)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.rbXML)
        Me.pnlTop.Controls.Add(Me.cbSave)
        Me.pnlTop.Controls.Add(Me.cbExport)
        Me.pnlTop.Controls.Add(Me.rbText)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(756, 104)
        Me.pnlTop.TabIndex = 2
        '
        'txtDelimiter
        '
        Me.txtDelimiter.Location = New System.Drawing.Point(268, 68)
        Me.txtDelimiter.Name = "txtDelimiter"
        Me.txtDelimiter.Size = New System.Drawing.Size(68, 20)
        Me.txtDelimiter.TabIndex = 17
        Me.txtDelimiter.Text = "^"
        '
        'cboDelimiter
        '
        Me.cboDelimiter.Location = New System.Drawing.Point(144, 68)
        Me.cboDelimiter.Name = "cboDelimiter"
        Me.cboDelimiter.Size = New System.Drawing.Size(121, 21)
        Me.cboDelimiter.TabIndex = 16
        '
        'rbCSV
        '
        Me.rbCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCSV.Location = New System.Drawing.Point(228, 36)
        Me.rbCSV.Name = "rbCSV"
        Me.rbCSV.TabIndex = 14
        Me.rbCSV.Text = "Excel File (xls)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Select a Column Separator"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbXML
        '
        Me.rbXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbXML.Location = New System.Drawing.Point(116, 36)
        Me.rbXML.Name = "rbXML"
        Me.rbXML.TabIndex = 3
        Me.rbXML.Text = "XML File (xml)"
        '
        'cbSave
        '
        Me.cbSave.BackColor = System.Drawing.SystemColors.Control
        Me.cbSave.Location = New System.Drawing.Point(132, 8)
        Me.cbSave.Name = "cbSave"
        Me.cbSave.Size = New System.Drawing.Size(120, 23)
        Me.cbSave.TabIndex = 11
        Me.cbSave.Text = "Save to File"
        '
        'cbExport
        '
        Me.cbExport.BackColor = System.Drawing.SystemColors.Control
        Me.cbExport.Location = New System.Drawing.Point(8, 8)
        Me.cbExport.Name = "cbExport"
        Me.cbExport.Size = New System.Drawing.Size(120, 23)
        Me.cbExport.TabIndex = 10
        Me.cbExport.Text = "Run Export"
        '
        'rbText
        '
        Me.rbText.Checked = True
        Me.rbText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbText.Location = New System.Drawing.Point(12, 36)
        Me.rbText.Name = "rbText"
        Me.rbText.TabIndex = 0
        Me.rbText.TabStop = True
        Me.rbText.Text = "Text File (txt)"
        '
        'sbProcess
        '
        Me.sbProcess.Location = New System.Drawing.Point(0, 544)
        Me.sbProcess.Name = "sbProcess"
        Me.sbProcess.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpDemo, Me.sbpText})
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
        'sbpText
        '
        Me.sbpText.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpText.Width = 696
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(756, 20)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Export "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.InitialDirectory = "."
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'txtText
        '
        Me.txtText.BackColor = System.Drawing.Color.White
        Me.txtText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtText.Location = New System.Drawing.Point(12, 132)
        Me.txtText.MaxLength = 64767
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ReadOnly = True
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtText.Size = New System.Drawing.Size(100, 100)
        Me.txtText.TabIndex = 13
        Me.txtText.Text = ""
        Me.txtText.WordWrap = False
        '
        'txtXML
        '
        Me.txtXML.AcceptsTab = True
        Me.txtXML.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtXML.Location = New System.Drawing.Point(120, 132)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.ReadOnly = True
        Me.txtXML.Size = New System.Drawing.Size(100, 100)
        Me.txtXML.TabIndex = 14
        Me.txtXML.Text = ""
        Me.txtXML.WordWrap = False
        '
        'dgCSV
        '
        Me.dgCSV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgCSV.DataMember = ""
        Me.dgCSV.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgCSV.Location = New System.Drawing.Point(228, 132)
        Me.dgCSV.Name = "dgCSV"
        Me.dgCSV.Size = New System.Drawing.Size(128, 100)
        Me.dgCSV.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(456, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 24)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Step 4: Save Audit Results to File ..."
        '
        'frmExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(756, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgCSV)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.sbProcess)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Export Results"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.sbpDemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCSV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

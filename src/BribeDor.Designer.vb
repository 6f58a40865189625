Partial Class BribeDor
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
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenRegions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveRegions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSampleImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSteps As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProcess As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAudit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlRegions As System.Windows.Forms.Panel
    Friend WithEvents pnlRegionButtons As System.Windows.Forms.Panel
    Friend WithEvents cbAddRegion As System.Windows.Forms.Button
    Friend WithEvents cbDeleteRegion As System.Windows.Forms.Button
    Friend WithEvents cbMoveUp As System.Windows.Forms.Button
    Friend WithEvents cbMoveDown As System.Windows.Forms.Button
    Friend WithEvents pnlFields As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboRegionType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkUpperCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkLowerCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumeric As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecialCharacters As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBarcode As System.Windows.Forms.ComboBox
    Friend WithEvents chkCheckSum As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCustomText As System.Windows.Forms.TextBox
    Friend WithEvents cbUpdateRegion As System.Windows.Forms.Button
    Friend WithEvents pnlPicture As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuOpenRegions = New System.Windows.Forms.MenuItem()
        Me.mnuSaveRegions = New System.Windows.Forms.MenuItem()
        Me.mnuSampleImage = New System.Windows.Forms.MenuItem()
        Me.mnuFileSeparator = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuSteps = New System.Windows.Forms.MenuItem()
        Me.mnuProcess = New System.Windows.Forms.MenuItem()
        Me.mnuAudit = New System.Windows.Forms.MenuItem()
        Me.mnuExport = New System.Windows.Forms.MenuItem()
        Me.mnuTools = New System.Windows.Forms.MenuItem()
        Me.mnuOptions = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuRegister = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlRegions = New System.Windows.Forms.Panel()
        Me.pnlRegionButtons = New System.Windows.Forms.Panel()
        Me.cbAddRegion = New System.Windows.Forms.Button()
        Me.cbDeleteRegion = New System.Windows.Forms.Button()
        Me.cbMoveUp = New System.Windows.Forms.Button()
        Me.cbMoveDown = New System.Windows.Forms.Button()
        Me.pnlFields = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboRegionType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.NumericUpDown()
        Me.chkUpperCase = New System.Windows.Forms.CheckBox()
        Me.chkLowerCase = New System.Windows.Forms.CheckBox()
        Me.chkNumeric = New System.Windows.Forms.CheckBox()
        Me.chkSpecialCharacters = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboBarcode = New System.Windows.Forms.ComboBox()
        Me.chkCheckSum = New System.Windows.Forms.CheckBox()
        Me.chkOrientation = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCustomText = New System.Windows.Forms.TextBox()
        Me.cbUpdateRegion = New System.Windows.Forms.Button()
        Me.pnlPicture = New System.Windows.Forms.Panel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pnlLeft.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuSteps, Me.mnuTools, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenRegions, Me.mnuSaveRegions, Me.mnuSampleImage, Me.mnuFileSeparator, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuOpenRegions
        '
        Me.mnuOpenRegions.Index = 0
        Me.mnuOpenRegions.Text = "&Open Region File"
        '
        'mnuSaveRegions
        '
        Me.mnuSaveRegions.Index = 1
        Me.mnuSaveRegions.Text = "&Save Region File"
        '
        'mnuSampleImage
        '
        Me.mnuSampleImage.Index = 2
        Me.mnuSampleImage.Text = "Get Sample &Image"
        '
        'mnuFileSeparator
        '
        Me.mnuFileSeparator.Index = 3
        Me.mnuFileSeparator.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 4
        Me.mnuExit.Text = "E&xit"
        '
        'mnuSteps
        '
        Me.mnuSteps.Index = 1
        Me.mnuSteps.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProcess, Me.mnuAudit, Me.mnuExport})
        Me.mnuSteps.Text = "&Steps"
        '
        'mnuProcess
        '
        Me.mnuProcess.Index = 0
        Me.mnuProcess.Text = "Process Multiple Files"
        '
        'mnuAudit
        '
        Me.mnuAudit.Index = 1
        Me.mnuAudit.Text = "Audit Results"
        '
        'mnuExport
        '
        Me.mnuExport.Index = 2
        Me.mnuExport.Text = "Export Results"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 2
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 0
        Me.mnuOptions.Text = "Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegister, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuRegister
        '
        Me.mnuRegister.Index = 0
        Me.mnuRegister.Text = "Register"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 1
        Me.mnuAbout.Text = "About"
        '
        'pnlLeft
        '
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLeft.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlPicture, Me.pnlFields, Me.pnlRegions, Me.Label10})
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(320, 641)
        Me.pnlLeft.TabIndex = 1
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 0
        Me.PictureBox10.TabStop = False
        '
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Size = New System.Drawing.Size(318, 24)
        Me.Label10.Text = "Step 1: Define Regions ..."
        Me.Label10.Name = "Label10"
        '
        'pnlRegions
        '
        Me.pnlRegions.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlRegionButtons})
        Me.pnlRegions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRegions.Location = New System.Drawing.Point(0, 24)
        Me.pnlRegions.Size = New System.Drawing.Size(318, 160)
        Me.pnlRegions.Name = "pnlRegions"
        '
        'pnlRegionButtons
        '
        Me.pnlRegionButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbMoveDown, Me.cbMoveUp, Me.cbDeleteRegion, Me.cbAddRegion})
        Me.pnlRegionButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRegionButtons.Location = New System.Drawing.Point(0, 130)
        Me.pnlRegionButtons.Size = New System.Drawing.Size(318, 30)
        Me.pnlRegionButtons.Name = "pnlRegionButtons"
        '
        'cbAddRegion
        '
        Me.cbAddRegion.Location = New System.Drawing.Point(4, 4)
        Me.cbAddRegion.Size = New System.Drawing.Size(74, 23)
        Me.cbAddRegion.Text = "Add Region"
        Me.cbAddRegion.Name = "cbAddRegion"
        '
        'cbDeleteRegion
        '
        Me.cbDeleteRegion.Location = New System.Drawing.Point(82, 4)
        Me.cbDeleteRegion.Size = New System.Drawing.Size(74, 23)
        Me.cbDeleteRegion.Text = "Delete Region"
        Me.cbDeleteRegion.Name = "cbDeleteRegion"
        '
        'cbMoveUp
        '
        Me.cbMoveUp.Location = New System.Drawing.Point(160, 4)
        Me.cbMoveUp.Size = New System.Drawing.Size(74, 23)
        Me.cbMoveUp.Text = "Move Up"
        Me.cbMoveUp.Name = "cbMoveUp"
        '
        'cbMoveDown
        '
        Me.cbMoveDown.Location = New System.Drawing.Point(238, 4)
        Me.cbMoveDown.Size = New System.Drawing.Size(74, 23)
        Me.cbMoveDown.Text = "Move Down"
        Me.cbMoveDown.Name = "cbMoveDown"
        '
        'pnlFields
        '
        Me.pnlFields.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbUpdateRegion, Me.txtCustomText, Me.Label9, Me.chkOrientation, Me.chkCheckSum, Me.cboBarcode, Me.Label8, Me.chkSpecialCharacters, Me.chkNumeric, Me.chkLowerCase, Me.chkUpperCase, Me.txtHeight, Me.Label7, Me.txtWidth, Me.Label6, Me.txtY, Me.Label5, Me.txtX, Me.Label4, Me.txtDescription, Me.Label3, Me.cboRegionType, Me.Label2, Me.txtName, Me.Label1})
        Me.pnlFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFields.Location = New System.Drawing.Point(0, 184)
        Me.pnlFields.Size = New System.Drawing.Size(318, 272)
        Me.pnlFields.Name = "pnlFields"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.Text = "Name"
        Me.Label1.Name = "Label1"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(96, 4)
        Me.txtName.Size = New System.Drawing.Size(210, 20)
        Me.txtName.Name = "txtName"
        Me.txtName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 31)
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.Text = "Type"
        Me.Label2.Name = "Label2"
        '
        'cboRegionType
        '
        Me.cboRegionType.Location = New System.Drawing.Point(96, 28)
        Me.cboRegionType.Size = New System.Drawing.Size(210, 20)
        Me.cboRegionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegionType.Name = "cboRegionType"
        Me.cboRegionType.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 55)
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.Text = "Description"
        Me.Label3.Name = "Label3"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(96, 52)
        Me.txtDescription.Size = New System.Drawing.Size(210, 20)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 79)
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.Text = "X"
        Me.Label4.Name = "Label4"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(96, 76)
        Me.txtX.Size = New System.Drawing.Size(70, 20)
        Me.txtX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtX.Name = "txtX"
        Me.txtX.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(172, 79)
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "Y"
        Me.Label5.Name = "Label5"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(214, 76)
        Me.txtY.Size = New System.Drawing.Size(70, 20)
        Me.txtY.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtY.Name = "txtY"
        Me.txtY.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 103)
        Me.Label6.Size = New System.Drawing.Size(90, 16)
        Me.Label6.Text = "Width"
        Me.Label6.Name = "Label6"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(96, 100)
        Me.txtWidth.Size = New System.Drawing.Size(70, 20)
        Me.txtWidth.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(172, 103)
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.Text = "Height"
        Me.Label7.Name = "Label7"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(214, 100)
        Me.txtHeight.Size = New System.Drawing.Size(70, 20)
        Me.txtHeight.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.TabIndex = 6
        '
        'chkUpperCase
        '
        Me.chkUpperCase.Location = New System.Drawing.Point(4, 124)
        Me.chkUpperCase.Size = New System.Drawing.Size(120, 20)
        Me.chkUpperCase.Text = "Upper Case"
        Me.chkUpperCase.Name = "chkUpperCase"
        Me.chkUpperCase.TabIndex = 7
        '
        'chkLowerCase
        '
        Me.chkLowerCase.Location = New System.Drawing.Point(160, 124)
        Me.chkLowerCase.Size = New System.Drawing.Size(120, 20)
        Me.chkLowerCase.Text = "Lower Case"
        Me.chkLowerCase.Name = "chkLowerCase"
        Me.chkLowerCase.TabIndex = 8
        '
        'chkNumeric
        '
        Me.chkNumeric.Location = New System.Drawing.Point(4, 146)
        Me.chkNumeric.Size = New System.Drawing.Size(120, 20)
        Me.chkNumeric.Text = "Numeric"
        Me.chkNumeric.Name = "chkNumeric"
        Me.chkNumeric.TabIndex = 9
        '
        'chkSpecialCharacters
        '
        Me.chkSpecialCharacters.Location = New System.Drawing.Point(160, 146)
        Me.chkSpecialCharacters.Size = New System.Drawing.Size(120, 20)
        Me.chkSpecialCharacters.Text = "Special Characters"
        Me.chkSpecialCharacters.Name = "chkSpecialCharacters"
        Me.chkSpecialCharacters.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 173)
        Me.Label8.Size = New System.Drawing.Size(90, 16)
        Me.Label8.Text = "Barcode Type"
        Me.Label8.Name = "Label8"
        '
        'cboBarcode
        '
        Me.cboBarcode.Location = New System.Drawing.Point(96, 170)
        Me.cboBarcode.Size = New System.Drawing.Size(210, 20)
        Me.cboBarcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcode.Name = "cboBarcode"
        Me.cboBarcode.TabIndex = 11
        '
        'chkCheckSum
        '
        Me.chkCheckSum.Location = New System.Drawing.Point(4, 194)
        Me.chkCheckSum.Size = New System.Drawing.Size(120, 20)
        Me.chkCheckSum.Text = "CheckSum"
        Me.chkCheckSum.Name = "chkCheckSum"
        Me.chkCheckSum.TabIndex = 12
        '
        'chkOrientation
        '
        Me.chkOrientation.Location = New System.Drawing.Point(160, 194)
        Me.chkOrientation.Size = New System.Drawing.Size(120, 20)
        Me.chkOrientation.Text = "Orientation"
        Me.chkOrientation.Name = "chkOrientation"
        Me.chkOrientation.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 221)
        Me.Label9.Size = New System.Drawing.Size(90, 16)
        Me.Label9.Text = "Custom Text"
        Me.Label9.Name = "Label9"
        '
        'txtCustomText
        '
        Me.txtCustomText.Location = New System.Drawing.Point(96, 218)
        Me.txtCustomText.Size = New System.Drawing.Size(210, 20)
        Me.txtCustomText.Name = "txtCustomText"
        Me.txtCustomText.TabIndex = 14
        '
        'cbUpdateRegion
        '
        Me.cbUpdateRegion.Location = New System.Drawing.Point(96, 242)
        Me.cbUpdateRegion.Size = New System.Drawing.Size(120, 23)
        Me.cbUpdateRegion.Text = "Update Region"
        Me.cbUpdateRegion.Name = "cbUpdateRegion"
        Me.cbUpdateRegion.TabIndex = 15
        '
        'pnlPicture
        '
        Me.pnlPicture.AutoScroll = True
        Me.pnlPicture.Controls.Add(Me.PictureBox10)
        Me.pnlPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPicture.Location = New System.Drawing.Point(0, 456)
        Me.pnlPicture.Size = New System.Drawing.Size(318, 183)
        Me.pnlPicture.Name = "pnlPicture"
        '
        'BribeDor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 641)
        Me.Controls.Add(Me.pnlLeft)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "BribeDor"
        Me.Text = "OCR Folder"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtFilterSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCharacterWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCharacterHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBrightness As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDespeckle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbCancel As System.Windows.Forms.Button
    Friend WithEvents cbApply As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFilterSize = New System.Windows.Forms.NumericUpDown
        Me.txtCharacterWidth = New System.Windows.Forms.NumericUpDown
        Me.txtCharacterHeight = New System.Windows.Forms.NumericUpDown
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBrightness = New System.Windows.Forms.NumericUpDown
        Me.txtDespeckle = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbCancel = New System.Windows.Forms.Button
        Me.cbApply = New System.Windows.Forms.Button
        CType(Me.txtFilterSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCharacterWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCharacterHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDespeckle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFilterSize
        '
        Me.txtFilterSize.Location = New System.Drawing.Point(184, 132)
        Me.txtFilterSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFilterSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFilterSize.Name = "txtFilterSize"
        Me.txtFilterSize.Size = New System.Drawing.Size(72, 20)
        Me.txtFilterSize.TabIndex = 27
        Me.txtFilterSize.Tag = "Maximum Character Size: Ignores any processed characters that are larger than th" & _
            "is value in pixels. This will eliminate long lines and pictures."
        Me.txtFilterSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCharacterWidth
        '
        Me.txtCharacterWidth.Location = New System.Drawing.Point(184, 104)
        Me.txtCharacterWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtCharacterWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtCharacterWidth.Name = "txtCharacterWidth"
        Me.txtCharacterWidth.Size = New System.Drawing.Size(72, 20)
        Me.txtCharacterWidth.TabIndex = 26
        Me.txtCharacterWidth.Tag = "Maximum Character Width: Ignores any processed characters wider than this value." & _
            " This will eliminate long lines and pictures."
        Me.txtCharacterWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCharacterHeight
        '
        Me.txtCharacterHeight.Location = New System.Drawing.Point(184, 76)
        Me.txtCharacterHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtCharacterHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtCharacterHeight.Name = "txtCharacterHeight"
        Me.txtCharacterHeight.Size = New System.Drawing.Size(72, 20)
        Me.txtCharacterHeight.TabIndex = 25
        Me.txtCharacterHeight.Tag = "Maximum Character Height: Ignores any processed characters longer than this value" & _
            " in pixels. This will eliminate long lines and pictures."
        Me.txtCharacterHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHelp
        '
        Me.txtHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHelp.Location = New System.Drawing.Point(60, 172)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.Size = New System.Drawing.Size(308, 56)
        Me.txtHelp.TabIndex = 22
        Me.txtHelp.TabStop = False
        Me.txtHelp.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(36, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 23)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Maximum Character Width"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(28, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 23)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Maximum Character Height"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(44, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 23)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Maximum Character Size"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(76, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Despeckle"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBrightness
        '
        Me.txtBrightness.Location = New System.Drawing.Point(184, 48)
        Me.txtBrightness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtBrightness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtBrightness.Name = "txtBrightness"
        Me.txtBrightness.Size = New System.Drawing.Size(72, 20)
        Me.txtBrightness.TabIndex = 24
        Me.txtBrightness.Tag = "Brightness: Brightens or darkens the image prior to processing. Values are 1 to 10" & _
            ", 1 being the darkest and 10 being the lightest."
        Me.txtBrightness.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtDespeckle
        '
        Me.txtDespeckle.Location = New System.Drawing.Point(184, 20)
        Me.txtDespeckle.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtDespeckle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDespeckle.Name = "txtDespeckle"
        Me.txtDespeckle.Size = New System.Drawing.Size(72, 20)
        Me.txtDespeckle.TabIndex = 23
        Me.txtDespeckle.Tag = "Despeckle: Filters out groups of pixels. Any contiguous group of pixels smaller t" & _
            "han the Despeckle Number will be ignored. This eliminates noise from poorly sca" & _
            "nned documents."
        Me.txtDespeckle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(76, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Brightness"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbCancel
        '
        Me.cbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbCancel.Location = New System.Drawing.Point(204, 260)
        Me.cbCancel.Name = "cbCancel"
        Me.cbCancel.TabIndex = 29
        Me.cbCancel.Text = "Cancel"
        '
        'cbApply
        '
        Me.cbApply.Location = New System.Drawing.Point(124, 260)
        Me.cbApply.Name = "cbApply"
        Me.cbApply.TabIndex = 28
        Me.cbApply.Text = "Apply"
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(420, 302)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFilterSize)
        Me.Controls.Add(Me.txtCharacterWidth)
        Me.Controls.Add(Me.txtCharacterHeight)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBrightness)
        Me.Controls.Add(Me.txtDespeckle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbCancel)
        Me.Controls.Add(Me.cbApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.txtFilterSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCharacterWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCharacterHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDespeckle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

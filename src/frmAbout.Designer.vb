Partial Class frmAbout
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

    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtAbout As System.Windows.Forms.RichTextBox
    Friend WithEvents cbClose As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblBuild = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.txtAbout = New System.Windows.Forms.RichTextBox
        Me.cbClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblBuild
        '
        Me.lblBuild.Location = New System.Drawing.Point(28, 36)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(188, 16)
        Me.lblBuild.TabIndex = 7
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(28, 16)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(188, 16)
        Me.lblVersion.TabIndex = 6
        '
        'txtAbout
        '
        Me.txtAbout.BackColor = System.Drawing.SystemColors.Control
        Me.txtAbout.Location = New System.Drawing.Point(20, 60)
        Me.txtAbout.Name = "txtAbout"
        Me.txtAbout.Size = New System.Drawing.Size(308, 216)
        Me.txtAbout.TabIndex = 5
        Me.txtAbout.Text = ""
        '
        'cbClose
        '
        Me.cbClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbClose.Location = New System.Drawing.Point(124, 304)
        Me.cbClose.Name = "cbClose"
        Me.cbClose.Size = New System.Drawing.Size(80, 23)
        Me.cbClose.TabIndex = 4
        Me.cbClose.Text = "Close"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cbClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cbClose
        Me.ClientSize = New System.Drawing.Size(346, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBuild)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtAbout)
        Me.Controls.Add(Me.cbClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About [OCR Folder]"
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cbRegister As System.Windows.Forms.Button
    Friend WithEvents lblStatusMessage As System.Windows.Forms.Label
	Friend WithEvents txtRegistrationCodes As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistrationCodes2 As System.Windows.Forms.TextBox
    Friend WithEvents cbCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.cbCancel = New System.Windows.Forms.Button
		Me.lblStatusMessage = New System.Windows.Forms.Label
		Me.cbRegister = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtRegistrationCodes = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtRegistrationCodes2 = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'cbCancel
		'
		Me.cbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cbCancel.Location = New System.Drawing.Point(172, 124)
		Me.cbCancel.Name = "cbCancel"
		Me.cbCancel.TabIndex = 3
		Me.cbCancel.Text = "Cancel"
		'
		'lblStatusMessage
		'
		Me.lblStatusMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatusMessage.Location = New System.Drawing.Point(20, 20)
		Me.lblStatusMessage.Name = "lblStatusMessage"
		Me.lblStatusMessage.Size = New System.Drawing.Size(316, 16)
		Me.lblStatusMessage.TabIndex = 9
		Me.lblStatusMessage.Text = "This is  a Demo Version of the OCR Folder Application"
		Me.lblStatusMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cbRegister
		'
		Me.cbRegister.Location = New System.Drawing.Point(92, 124)
		Me.cbRegister.Name = "cbRegister"
		Me.cbRegister.TabIndex = 2
		Me.cbRegister.Text = "Register"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(12, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(140, 20)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "OCR Registration Code"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtRegistrationCodes
		'
		Me.txtRegistrationCodes.Location = New System.Drawing.Point(160, 48)
		Me.txtRegistrationCodes.MaxLength = 32
		Me.txtRegistrationCodes.Name = "txtRegistrationCodes"
		Me.txtRegistrationCodes.Size = New System.Drawing.Size(164, 20)
		Me.txtRegistrationCodes.TabIndex = 0
		Me.txtRegistrationCodes.Text = ""
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(12, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(140, 20)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Barcode Registration Code"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtRegistrationCodes2
		'
		Me.txtRegistrationCodes2.Location = New System.Drawing.Point(160, 72)
		Me.txtRegistrationCodes2.MaxLength = 32
		Me.txtRegistrationCodes2.Name = "txtRegistrationCodes2"
		Me.txtRegistrationCodes2.Size = New System.Drawing.Size(164, 20)
		Me.txtRegistrationCodes2.TabIndex = 1
		Me.txtRegistrationCodes2.Text = ""
		'
		'frmRegister
		'
		Me.AcceptButton = Me.cbRegister
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.cbCancel
		Me.ClientSize = New System.Drawing.Size(360, 170)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtRegistrationCodes2)
		Me.Controls.Add(Me.cbCancel)
		Me.Controls.Add(Me.lblStatusMessage)
		Me.Controls.Add(Me.cbRegister)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtRegistrationCodes)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRegister"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Register"
		Me.ResumeLayout(False)

	End Sub

End Class

''' <summary>
''' Registration dialog that shows whether the owning BribeDor instance is registered, fills in its
''' two stored code strings, and closes with OK only when Register is pressed.
''' </summary>
Public Class frmRegister
    Inherits System.Windows.Forms.Form
    Public mParent As BribeDor
    Private CM As Common
    '--------------------------------------------------------------
    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mParent must be assigned before the form is shown, since Load reads CM from it.
        CM = mParent.CM

        If mParent.Registered Then
			lblStatusMessage.Text = "This is a registered version of the OCR Folder Application"
        End If
        txtRegistrationCodes.Text = CM.Config.RegistrationCodes
        txtRegistrationCodes2.Text = CM.Config.RegistrationCodes2

    End Sub
    '-------------------------------------------------------
    Private Sub cbRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRegister.Click
        ' Setting OK first lets the caller tell Register apart from Cancel, which closes without
        ' it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub cbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCancel.Click
        Me.Close()
    End Sub
    '----------------------------------------------------
End Class

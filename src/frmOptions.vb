''' <summary>
''' Works as a modal settings dialog: the Apply and Cancel buttons only set DialogResult, which
''' closes the form when it is shown with ShowDialog and passes the choice back to the caller. Each
''' settings text box, on gaining focus, copies its own Tag into txtHelp, so the help text comes
''' from the Tag values set on the controls.
''' </summary>
Public Class frmOptions

    Private Sub cbApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbApply.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub txtBrightness_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrightness.GotFocus
        ' Tag is typed as Object, so this assignment depends on an implicit conversion to String,
        ' as do the matching handlers below.
        txtHelp.Text = txtBrightness.Tag
    End Sub

    Private Sub txtDespeckle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDespeckle.GotFocus
        txtHelp.Text = txtDespeckle.Tag
    End Sub

    Private Sub txtCharacterHeight_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCharacterHeight.GotFocus
        txtHelp.Text = txtCharacterHeight.Tag
    End Sub

    Private Sub txtCharacterWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCharacterWidth.GotFocus
        txtHelp.Text = txtCharacterWidth.Tag
    End Sub

    Private Sub txtFilterSize_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilterSize.GotFocus
        txtHelp.Text = txtFilterSize.Tag
    End Sub

End Class

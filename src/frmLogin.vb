Public Class frmLogin
    ' Password dialog of modLotus.Initialize, which reads txtPass and cbxAlwaysUse after OK.

    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Shown again after a wrong password, the dialog takes the keyboard back into the box.
        Me.Activate()
        Me.txtPass.Focus()

    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A password not confirmed with OK is not kept: modLotus.Initialize tries a non-empty
        ' txtPass without showing the dialog again.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.txtPass.Text = Nothing
        End If

    End Sub
End Class

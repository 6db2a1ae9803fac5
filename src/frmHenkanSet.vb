Public Class frmHenkanSet

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        g_MultiLine = Check_MultiLine.Checked

        Me.Close()

    End Sub

    Private Sub CanselButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanselButton.Click

        ' Leaves g_MultiLine unchanged; FormClosing puts it back into MySettings, which clicks have
        ' already reached through the binding.
        Me.Close()

    End Sub

    Private Sub frmHenkanSet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        My.Settings.MultiLineCheck = g_MultiLine

    End Sub

    Private Sub frmHenkanSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The data binding copies this into MySettings.MultiLineCheck, so the session value
        ' replaces the settings value on opening.
        Check_MultiLine.Checked = g_MultiLine

    End Sub
End Class

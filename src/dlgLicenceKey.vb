Public Class dlgLicenceKey

    ''' <summary>
    ''' The typed pair is put into Settings only for KeyCheck; a refused key is taken back, so
    ''' UserKey stays as it was and the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If (txtUserID.Text = "" Or txtLicenceKey.Text = "") Then
            MessageBox.Show("入力されていません。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If txtUserID.Text = "" Then txtUserID.Select() Else txtLicenceKey.Select()
            Return
        End If

        Dim strOldID As String = Settings.Instance.UserID
        Dim strOldKey As String = Settings.Instance.UserKey
        Settings.Instance.UserID = txtUserID.Text
        Settings.Instance.UserKey = txtLicenceKey.Text
        If Not KeyCheck("U") Then
            Settings.Instance.UserID = strOldID
            Settings.Instance.UserKey = strOldKey
            MessageBox.Show("ライセンスキーが正しくありません。", "認証エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLicenceKey.Select()
            Return
        End If

        Settings.SaveToBinaryFile()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class

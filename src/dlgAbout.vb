Public NotInheritable Class dlgAbout

    Private Sub dlgAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '製品名
        lblProductName.Text = My.Application.Info.ProductName
        'バージョン
        lblVersion.Text = String.Format( _
          lblVersion.Text, _
          My.Application.Info.Version.Major, _
          My.Application.Info.Version.Minor _
        )
        ' Places the version label 10 pixels right of the product name label, so its position
        ' follows the name's width.
        lblVersion.Left = lblProductName.Left + lblProductName.Width + 10
        '著作権
        lblCopyright.Text = My.Application.Info.Copyright
        '会社名
        lblCompanyName.Text = My.Application.Info.CompanyName
        'URL
        txtURL.Text = Settings.Instance.URL
        'ユーザーID
        txtUserID.Text = Settings.Instance.UserID
        btnUserEntry.Enabled = (Settings.Instance.UserKey = "")
        'アイコン
        pbIcon.Image = My.Resources.AboutIcon

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.Enter, txtURL.Enter
        Dim txtBox As TextBox = CType(sender, TextBox)

        ' Selects the whole text whenever either box receives focus.
        txtBox.Select(0, txtBox.Text.Length)
    End Sub

    Private Sub btnUserEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserEntry.Click

        Dim dlg As New dlgLicenceKey
        dlg.ShowDialog()
        dlg.Dispose()

        btnUserEntry.Enabled = (Settings.Instance.UserKey = "")

    End Sub

    Private Sub btnExpandedEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dlg As New dlgLicenceKey
        dlg.ShowDialog()

        btnUserEntry.Enabled = (Settings.Instance.UserKey = "")

    End Sub

End Class

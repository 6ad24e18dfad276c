' Edits a time value in a modal dialog that starts with the text given to the constructor. Leaving
' the box trims whitespace. OK accepts only non-empty text that parses as hours and minutes,
' rewrites it as HH:mm and returns DialogResult OK. Any rejected input shows an error and puts
' focus back in the box.
Imports System.ComponentModel

Public Class dlgInput

    Public Sub New(ByVal buf As String)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' Windows フォーム デザイナーでの InitializeComponent() 呼び出しの後で初期化を追加します。
        txtInput.Text = buf

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If (txtInput.Text = "") Then
            MessageBox.Show("入力されていません。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtInput.Select()
            Return
        End If

        'HH:mmかチェック
        Try
            ' H:m accepts one or two digits per field, so 9:5 becomes 09:05; out-of-range values
            ' such as 25:00 throw and land in the Catch.
            Dim tme As Date = Date.ParseExact(txtInput.Text, "H:m", Nothing)
            txtInput.Text = tme.ToString("HH:mm")
        Catch ex As Exception
            MessageBox.Show("入力した形式が正しくありません。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtInput.Select()
            Return
        End Try

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtInput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.Enter

        txtInput.Select(0, txtInput.Text.Length)

    End Sub

    Private Sub txtInput_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInput.Validating

        txtInput.Text = txtInput.Text.Trim()

    End Sub

End Class

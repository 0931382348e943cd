''' <summary>
''' 保存ファイル名の入力画面。frmMenu は OK のとき txtFileName に ".csv" を付けて保存する。
''' </summary>
Public Class frmSaveFile

    ''' <summary>
    ''' A name of only spaces counts as empty: the box gets focus again and DialogResult is left
    ''' unset, so the modal dialog stays open for another try.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtFileName.Text.Trim = String.Empty Then
            MessageBox.Show("ファイル名を入力してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.ActiveControl = txtFileName
            Exit Sub
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class

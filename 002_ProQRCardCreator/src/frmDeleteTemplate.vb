''' <summary>
''' 保存ファイルの削除画面。保存ファイルを開く画面と同じ一覧から選んだファイルを、確認の上で削除し、OK を返す。
''' </summary>
Public Class frmDeleteTemplate
    Inherits frmOpenTemplate

    Protected Overrides Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgResult As DialogResult
        msgResult = MessageBox.Show("保存ファイル「" & cmbFileName.Text & "」を削除します。よろしいですか？", "確認メッセージ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' No is the default button, so pressing Enter keeps the file, and the dialog stays open
        ' for another choice.
        If msgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        IO.File.Delete(cmbFileName.SelectedValue)
        ' Setting DialogResult closes the modal dialog and returns OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class

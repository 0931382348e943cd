''' <summary>
''' 保存ファイルの削除画面。選んだファイルを確認の上で削除し、OK を返す。
''' </summary>
Public Class frmDeleteTemplate

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' The same folder and search as frmMenu, which opens this form only when a CSV exists.
        Dim diDirectory As New IO.DirectoryInfo(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder"))
        Dim ayFileList As New ArrayList
        For Each aryFile As IO.FileInfo In diDirectory.GetFiles("*.csv", IO.SearchOption.AllDirectories)
            Call ayFileList.Add(New DictionaryEntry(aryFile.FullName, IO.Path.GetFileNameWithoutExtension(aryFile.Name)))
        Next

        cmbFileName.DataSource = ayFileList
        cmbFileName.ValueMember = "Key"
        cmbFileName.DisplayMember = "Value"
        Me.ActiveControl = cmbFileName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim msgResult As DialogResult
        msgResult = MessageBox.Show("保存ファイル「" & cmbFileName.Text & "」を削除します。よろしいですか？", "確認メッセージ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        IO.File.Delete(cmbFileName.SelectedValue)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
